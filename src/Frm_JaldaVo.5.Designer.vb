Partial Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnu_ExExt As ToolStripMenuItem
    Friend WithEvents mnu_ExExtProg1 As ToolStripMenuItem
    Friend WithEvents mnu_ExExtProg2 As ToolStripMenuItem
    Friend WithEvents mnu_ExExtProg3 As ToolStripMenuItem
    Friend WithEvents mnu_ScrZ0750 As ToolStripMenuItem
    Friend WithEvents mnu_ScrZ1000 As ToolStripMenuItem
    Friend WithEvents cnm_Reg As ContextMenuStrip
    Friend WithEvents cnm_Neu As ToolStripMenuItem
    Friend WithEvents cnm_DelReg As ToolStripMenuItem
    Friend WithEvents cnm_DelGraf As ToolStripMenuItem
    Friend WithEvents mnu_ScrMag As ToolStripMenuItem
    Friend WithEvents mnu_ScrMagRand As ToolStripMenuItem
    Friend WithEvents mnu_ScrMagEcke As ToolStripMenuItem
    Friend WithEvents mnu_GrafInfo As ToolStripMenuItem
    Friend WithEvents tb_GrafInfo As ToolStripButton
    Friend WithEvents cnm_Sep1 As ToolStripSeparator
    Friend WithEvents cnm_Sep2 As ToolStripSeparator
    Friend WithEvents cnm_BearbAussch As ToolStripMenuItem
    Friend WithEvents cnm_BearbKopie As ToolStripMenuItem
    Friend WithEvents cnm_BearbEinf As ToolStripMenuItem
    Friend WithEvents cnm_Sep3 As ToolStripSeparator
    Friend WithEvents cnm_Rhm As ToolStripMenuItem
    Friend WithEvents cnm_RhmAnz As ToolStripMenuItem
    Friend WithEvents cnm_RhmAusschn As ToolStripMenuItem
    Friend WithEvents cnm_RhmTab As ToolStripMenuItem
    Friend WithEvents cnm_RhmHori As ToolStripMenuItem
    Friend WithEvents cnm_RhmVert As ToolStripMenuItem
    Friend WithEvents cnm_Mag As ToolStripMenuItem
    Friend WithEvents cnm_MagRand As ToolStripMenuItem
    Friend WithEvents cnm_MagEcke As ToolStripMenuItem
    Friend WithEvents cnm_Wechsel As ToolStripMenuItem
    Friend WithEvents mnu_ScrZoomEinpAuto As ToolStripMenuItem
    Friend WithEvents cnm_Zoom As ToolStripMenuItem
    Friend WithEvents cnm_Z0025 As ToolStripMenuItem
    Friend WithEvents cnm_Z0050 As ToolStripMenuItem
    Friend WithEvents cnm_Z0075 As ToolStripMenuItem
    Friend WithEvents cnm_Z0100 As ToolStripMenuItem
    Friend WithEvents cnm_Z0150 As ToolStripMenuItem
    Friend WithEvents cnm_Z0200 As ToolStripMenuItem
    Friend WithEvents cnm_Z0300 As ToolStripMenuItem
    Friend WithEvents cnm_Z0500 As ToolStripMenuItem
    Friend WithEvents cnm_Z0750 As ToolStripMenuItem
    Friend WithEvents cnm_Z1000 As ToolStripMenuItem
    Friend WithEvents cnm_Sep4 As ToolStripSeparator
End Class
