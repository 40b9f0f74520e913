Partial Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    Friend WithEvents stb_AutoReg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stb_AutoKopie As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnu_DatLoeschGraf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_DatNeuReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnm_ZEinpAkt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrZEinpAkt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_AnsCursorHand As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_AnsCursorHand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnm_CursorHannd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnm_Sep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cnm_SpUnter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnm_SpRhm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_BearbUndo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cnm_Undo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tb_BearbRedo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cnm_Redo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tb_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_BearbRueckgaengig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BearbWiederholen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BearbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents grp_Lupe As System.Windows.Forms.GroupBox
    Friend WithEvents mnu_AnsLupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts_SysTray As System.Windows.Forms.ToolStrip
    Friend WithEvents tb_SystemTray As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_HilfeTasten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_HilfeVorgehen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_HilfeOnlineUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnm_MarkReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_DatMarkAlle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnm_MarkEntf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_DatSpeichAlle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_DatSpeichAlle As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_ExWarmstart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrRbRiss As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tb_ScrTbRiss_LinieZacke As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrTbRiss_LinieStri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrTbRiss_LinieLinear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrTbRiss_LinieKeine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrTbRiss_LinieWelle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrTbRissOhneBereich As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrTbRiss_Einst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLinie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLinieEinst As System.Windows.Forms.ToolStripMenuItem

End Class
