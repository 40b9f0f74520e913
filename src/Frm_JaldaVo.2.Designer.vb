Partial Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_copyscreen As System.Windows.Forms.Button
	Friend WithEvents grp_EinstScreenshot As System.Windows.Forms.GroupBox
    Friend WithEvents nup_CountDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents tsc_Scr As System.Windows.Forms.ToolStripContainer
    Friend WithEvents mnu__Std As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_Datei As ToolStripMenuItem
	Friend WithEvents mnu_DatOeff As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu_DatSpeich As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_DatSpeichUnt As ToolStripMenuItem
    Friend WithEvents mnu_Bearbeiten As ToolStripMenuItem
    Friend WithEvents mnu_Screenshot As ToolStripMenuItem
    Friend WithEvents mnu_Extras As ToolStripMenuItem
    Friend WithEvents mnu_Hilfe As ToolStripMenuItem
    Friend WithEvents ts_Std As ToolStrip
	Friend WithEvents tb_DatOeff As ToolStripButton
	Friend WithEvents tb_DatSpeich As ToolStripButton
    Friend WithEvents tb_DatSpeichUnt As ToolStripButton
    Friend WithEvents mnu_DatBeenden As ToolStripMenuItem
    Friend WithEvents mnu_BearbAusschn As ToolStripMenuItem
    Friend WithEvents mnu_BearbKopie As ToolStripMenuItem
    Friend WithEvents mnu_BearbEinf As ToolStripMenuItem
    Friend WithEvents tb_Sep1 As ToolStripSeparator
    Friend WithEvents tb_BearbAusschn As ToolStripButton
    Friend WithEvents tb_BearbKopie As ToolStripButton
    Friend WithEvents tb_BearbEinf As ToolStripButton
    Friend WithEvents mnu_DatSep1 As ToolStripSeparator
    Friend WithEvents stb_Std As StatusStrip
    Friend WithEvents stb_Allg As ToolStripStatusLabel
    Friend WithEvents stb_InfoGr As ToolStripStatusLabel
    Friend WithEvents stb_InfoRe As ToolStripStatusLabel
    Friend WithEvents mnu_DatLoeschReg As ToolStripMenuItem
    Friend WithEvents tmClp As System.Windows.Forms.Timer
    Friend WithEvents mnu_DatSep2 As ToolStripSeparator
    Friend WithEvents mnu_DatDruck As ToolStripMenuItem
    Friend WithEvents mnu_DatSeiteEinr As ToolStripMenuItem
    Friend WithEvents mnu_DatSeiteVorsch As ToolStripMenuItem
    Friend WithEvents tb_DatDruck As ToolStripButton
    Friend WithEvents tb_DatSeiteVorsch As ToolStripButton
    Friend WithEvents prDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents prDia As PrintDialog
    Friend WithEvents prVor As PrintPreviewDialog
    Friend WithEvents pgDia As PageSetupDialog
    Friend WithEvents mini As NotifyIcon
    Friend WithEvents mnu_HilfeHilfe As ToolStripMenuItem
    Friend WithEvents mnu_HilfeInfo As ToolStripMenuItem
    Friend WithEvents mnu_ExOptionen As ToolStripMenuItem

    Friend WithEvents lbl_scrScreenHK As Label
    Friend WithEvents lbl_scrWindowHK As Label
    Friend WithEvents lbl_scrElemHK As Label
    Friend WithEvents lbl_scrAreaHK As Label
    Friend WithEvents ts_graf As ToolStrip
End Class
