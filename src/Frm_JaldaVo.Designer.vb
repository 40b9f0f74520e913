Partial Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_JaldaVo))
        Me.btn_copyscreen = New System.Windows.Forms.Button
        Me.grp_EinstScreenshot = New System.Windows.Forms.GroupBox
        Me.lbl_SekInfo = New System.Windows.Forms.Label
        Me.chk_CountDAnzeige = New System.Windows.Forms.CheckBox
        Me.chk_CountDown = New System.Windows.Forms.CheckBox
        Me.chk_Cursor = New System.Windows.Forms.CheckBox
        Me.nup_CountDown = New System.Windows.Forms.NumericUpDown
        Me.lbl_InfoElemAusgeblendet = New System.Windows.Forms.Label
        Me.lbl_scrScreenHK = New System.Windows.Forms.Label
        Me.lbl_scrWindowHK = New System.Windows.Forms.Label
        Me.lbl_scrElemHK = New System.Windows.Forms.Label
        Me.lbl_scrAreaHK = New System.Windows.Forms.Label
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.opt_ScrScreen = New System.Windows.Forms.RadioButton
        Me.opt_ScrWindow = New System.Windows.Forms.RadioButton
        Me.opt_ScrArea = New System.Windows.Forms.RadioButton
        Me.opt_ScrElem = New System.Windows.Forms.RadioButton
        Me.tsc_Scr = New System.Windows.Forms.ToolStripContainer
        Me.ts_graf = New System.Windows.Forms.ToolStrip
        Me.tb_GrafSkal = New System.Windows.Forms.ToolStripButton
        Me.tb_GrafRot = New System.Windows.Forms.ToolStripButton
        Me.tb_ExtProg = New System.Windows.Forms.ToolStripDropDownButton
        Me.tb_ExtProg1 = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ExtProg2 = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ExtProg3 = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_GrafInfo = New System.Windows.Forms.ToolStripButton
        Me.ts_obj = New System.Windows.Forms.ToolStrip
        Me.tb_ScrRbRhm = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrRbAusschn = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrRbTab = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrRbHori = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrRbVert = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrRbRiss = New System.Windows.Forms.ToolStripDropDownButton
        Me.tb_ScrTbRiss_LinieWelle = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrTbRiss_LinieZacke = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrTbRiss_LinieStriPu = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrTbRiss_LiniePunkt = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrTbRiss_LinieStri = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrTbRiss_LinieLinear = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrTbRiss_LinieKeine = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrTbRissOhneBereich = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrTbRiss_Einst = New System.Windows.Forms.ToolStripMenuItem
        Me.tb_ScrRbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tb_ScrMagR = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrMagE = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrMagSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tb_ScrBorder = New System.Windows.Forms.ToolStripButton
        Me.ts_SysTray = New System.Windows.Forms.ToolStrip
        Me.tb_SystemTray = New System.Windows.Forms.ToolStripButton
        Me.stb_Std = New System.Windows.Forms.StatusStrip
        Me.stb_Allg = New System.Windows.Forms.ToolStripStatusLabel
        Me.stb_AutoKopie = New System.Windows.Forms.ToolStripStatusLabel
        Me.stb_AutoReg = New System.Windows.Forms.ToolStripStatusLabel
        Me.stb_ScrCur = New System.Windows.Forms.ToolStripStatusLabel
        Me.stb_ScrCD = New System.Windows.Forms.ToolStripStatusLabel
        Me.stb_ScrCDSek = New System.Windows.Forms.ToolStripStatusLabel
        Me.stb_ScrCDAnz = New System.Windows.Forms.ToolStripStatusLabel
        Me.stb_InfoGr = New System.Windows.Forms.ToolStripStatusLabel
        Me.stb_InfoRe = New System.Windows.Forms.ToolStripStatusLabel
        Me.grp_Lupe = New System.Windows.Forms.GroupBox
        Me.grp_ScreenshotMake = New System.Windows.Forms.GroupBox
        Me.grp_ScreenshotDef = New System.Windows.Forms.GroupBox
        Me.tab_scr = New System.Windows.Forms.TabControl
        Me.cnm_Reg = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cnm_Neu = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_DelReg = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Wechsel = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_MarkEntf = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_MarkReg = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.cnm_DelGraf = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.cnm_BearbAussch = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_BearbKopie = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_BearbEinf = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.cnm_ZEinpAkt = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_CursorHannd = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0025 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0050 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0075 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0100 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0150 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0200 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0300 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0500 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z0750 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Z1000 = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Sep4 = New System.Windows.Forms.ToolStripSeparator
        Me.cnm_Rhm = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_RhmAnz = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_RhmAusschn = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_RhmTab = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_RhmHori = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_RhmVert = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Mag = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_MagRand = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_MagEcke = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_Sep5 = New System.Windows.Forms.ToolStripSeparator
        Me.cnm_SpUnter = New System.Windows.Forms.ToolStripMenuItem
        Me.cnm_SpRhm = New System.Windows.Forms.ToolStripMenuItem
        Me.tab_1 = New System.Windows.Forms.TabPage
        Me.pnl_pic = New System.Windows.Forms.Panel
        Me.tab_Neu = New System.Windows.Forms.TabPage
        Me.imgL = New System.Windows.Forms.ImageList(Me.components)
        Me.mnu__Std = New System.Windows.Forms.MenuStrip
        Me.mnu_Datei = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatOeff = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSpeich = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSpeichUnt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSpeichAlle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSpeichRhm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_DatLoeschReg = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatLoeschGraf = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatLoeschAlle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatNeuReg = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatMarkAlle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_DatDruck = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSeiteEinr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSeiteVorsch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_DatSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_DatBeenden = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Bearbeiten = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BearbRueckgaengig = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BearbWiederholen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BearbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_BearbAusschn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BearbKopie = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BearbEinf = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BearbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ScrRb = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrRbRhm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrRbAusschn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrRbTab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrRbHori = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrRbVert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrMag = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrMagRand = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrMagEcke = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinie = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinieEinst = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinieOhneBer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinieKeine = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinieLinear = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinieStri = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLiniePunkt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinieStriPu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinieZacke = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrBereichLinieWelle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Screenshot = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrAusfuehren = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrArt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrOpt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Ansicht = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsSymb = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsSymbStd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsSymbAns = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsSymbGraf = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsSymbRhm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsMini = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ScrZEinpAkt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZoom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0025 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0050 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0075 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0100 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0150 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0200 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0300 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0500 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ0750 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZ1000 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ScrZoomEinpAuto = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsGitter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsLupe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_AnsInfobereich = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsCursorHand = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AnsAkt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Grafik = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_GrafSkal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_GrafRot = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_GrafInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Objekt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ObjUmrahmung = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Extras = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExExt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExExtProg1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExExtProg2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExExtProg3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExWarmstart = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExScreens = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExOptionen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Hilfe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_HilfeHilfe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_HilfeVorgehen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_HilfeTasten = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_HilfeOnlineUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_HilfeKurzinfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_HilfeInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_Std = New System.Windows.Forms.ToolStrip
        Me.tb_DatOeff = New System.Windows.Forms.ToolStripButton
        Me.tb_DatSpeich = New System.Windows.Forms.ToolStripButton
        Me.tb_DatSpeichUnt = New System.Windows.Forms.ToolStripButton
        Me.tb_DatSpeichAlle = New System.Windows.Forms.ToolStripButton
        Me.tb_DatDruck = New System.Windows.Forms.ToolStripButton
        Me.tb_DatSeiteVorsch = New System.Windows.Forms.ToolStripButton
        Me.tb_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tb_BearbUndo = New System.Windows.Forms.ToolStripDropDownButton
        Me.cnm_Undo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tb_BearbRedo = New System.Windows.Forms.ToolStripDropDownButton
        Me.cnm_Redo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tb_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tb_BearbAusschn = New System.Windows.Forms.ToolStripButton
        Me.tb_BearbKopie = New System.Windows.Forms.ToolStripButton
        Me.tb_BearbEinf = New System.Windows.Forms.ToolStripButton
        Me.ts_Scr = New System.Windows.Forms.ToolStrip
        Me.tb_ScrStart = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrScreen = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrWindow = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrArea = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrElem = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tb_ScrProp = New System.Windows.Forms.ToolStripButton
        Me.ts_Ansicht = New System.Windows.Forms.ToolStrip
        Me.tb_ScrZoomMinus = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrZoomWert = New System.Windows.Forms.ToolStripComboBox
        Me.tb_ScrZoomPlus = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrZoomOptAkt = New System.Windows.Forms.ToolStripButton
        Me.tb_Sep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tb_AnsCursorHand = New System.Windows.Forms.ToolStripButton
        Me.tb_ScrZoomOptAuto = New System.Windows.Forms.ToolStripButton
        Me.tb_AnsGitter = New System.Windows.Forms.ToolStripButton
        Me.tmClp = New System.Windows.Forms.Timer(Me.components)
        Me.prDoc = New System.Drawing.Printing.PrintDocument
        Me.prDia = New System.Windows.Forms.PrintDialog
        Me.prVor = New System.Windows.Forms.PrintPreviewDialog
        Me.pgDia = New System.Windows.Forms.PageSetupDialog
        Me.mini = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.grp_EinstScreenshot.SuspendLayout()
        CType(Me.nup_CountDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsc_Scr.BottomToolStripPanel.SuspendLayout()
        Me.tsc_Scr.ContentPanel.SuspendLayout()
        Me.tsc_Scr.TopToolStripPanel.SuspendLayout()
        Me.tsc_Scr.SuspendLayout()
        Me.ts_graf.SuspendLayout()
        Me.ts_obj.SuspendLayout()
        Me.ts_SysTray.SuspendLayout()
        Me.stb_Std.SuspendLayout()
        Me.grp_ScreenshotMake.SuspendLayout()
        Me.grp_ScreenshotDef.SuspendLayout()
        Me.tab_scr.SuspendLayout()
        Me.cnm_Reg.SuspendLayout()
        Me.tab_1.SuspendLayout()
        Me.mnu__Std.SuspendLayout()
        Me.ts_Std.SuspendLayout()
        Me.ts_Scr.SuspendLayout()
        Me.ts_Ansicht.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_copyscreen
        '
        Me.btn_copyscreen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_copyscreen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_copyscreen.Image = CType(resources.GetObject("btn_copyscreen.Image"), System.Drawing.Image)
        Me.btn_copyscreen.Location = New System.Drawing.Point(3, 16)
        Me.btn_copyscreen.Name = "btn_copyscreen"
        Me.btn_copyscreen.Size = New System.Drawing.Size(104, 89)
        Me.btn_copyscreen.TabIndex = 0
        Me.tt.SetToolTip(Me.btn_copyscreen, "Screenshot entsprechend der gewählten Screenshot-Art ausführen")
        Me.btn_copyscreen.UseVisualStyleBackColor = False
        '
        'grp_EinstScreenshot
        '
        Me.grp_EinstScreenshot.Controls.Add(Me.lbl_SekInfo)
        Me.grp_EinstScreenshot.Controls.Add(Me.chk_CountDAnzeige)
        Me.grp_EinstScreenshot.Controls.Add(Me.chk_CountDown)
        Me.grp_EinstScreenshot.Controls.Add(Me.chk_Cursor)
        Me.grp_EinstScreenshot.Controls.Add(Me.nup_CountDown)
        Me.grp_EinstScreenshot.Location = New System.Drawing.Point(329, 3)
        Me.grp_EinstScreenshot.Name = "grp_EinstScreenshot"
        Me.grp_EinstScreenshot.Size = New System.Drawing.Size(210, 108)
        Me.grp_EinstScreenshot.TabIndex = 2
        Me.grp_EinstScreenshot.TabStop = False
        Me.grp_EinstScreenshot.Text = "Screenshot-Optionen"
        '
        'lbl_SekInfo
        '
        Me.lbl_SekInfo.AutoSize = True
        Me.lbl_SekInfo.Location = New System.Drawing.Point(70, 66)
        Me.lbl_SekInfo.Name = "lbl_SekInfo"
        Me.lbl_SekInfo.Size = New System.Drawing.Size(97, 13)
        Me.lbl_SekInfo.TabIndex = 3
        Me.lbl_SekInfo.Text = "Sekunden bis Start"
        '
        'chk_CountDAnzeige
        '
        Me.chk_CountDAnzeige.Image = CType(resources.GetObject("chk_CountDAnzeige.Image"), System.Drawing.Image)
        Me.chk_CountDAnzeige.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_CountDAnzeige.Location = New System.Drawing.Point(24, 82)
        Me.chk_CountDAnzeige.Name = "chk_CountDAnzeige"
        Me.chk_CountDAnzeige.Size = New System.Drawing.Size(182, 25)
        Me.chk_CountDAnzeige.TabIndex = 4
        Me.chk_CountDAnzeige.Text = "      Countdown-Fenster anzeigen"
        Me.tt.SetToolTip(Me.chk_CountDAnzeige, "Countdown-Fensteranzeige aktivieren/deaktivieren")
        Me.chk_CountDAnzeige.UseVisualStyleBackColor = True
        '
        'chk_CountDown
        '
        Me.chk_CountDown.Image = CType(resources.GetObject("chk_CountDown.Image"), System.Drawing.Image)
        Me.chk_CountDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_CountDown.Location = New System.Drawing.Point(6, 37)
        Me.chk_CountDown.Name = "chk_CountDown"
        Me.chk_CountDown.Size = New System.Drawing.Size(200, 25)
        Me.chk_CountDown.TabIndex = 1
        Me.chk_CountDown.Text = "     Countdown bis Start Screenshot"
        Me.tt.SetToolTip(Me.chk_CountDown, "Countdown bis zum Screenshot aktivieren/deaktivieren")
        Me.chk_CountDown.UseVisualStyleBackColor = True
        '
        'chk_Cursor
        '
        Me.chk_Cursor.Image = CType(resources.GetObject("chk_Cursor.Image"), System.Drawing.Image)
        Me.chk_Cursor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_Cursor.Location = New System.Drawing.Point(6, 16)
        Me.chk_Cursor.Name = "chk_Cursor"
        Me.chk_Cursor.Size = New System.Drawing.Size(164, 25)
        Me.chk_Cursor.TabIndex = 0
        Me.chk_Cursor.Text = "     Mauscursor einbeziehen"
        Me.tt.SetToolTip(Me.chk_Cursor, "Mauscursor in Screenshot einbeziehen")
        Me.chk_Cursor.UseVisualStyleBackColor = True
        '
        'nup_CountDown
        '
        Me.nup_CountDown.Location = New System.Drawing.Point(24, 62)
        Me.nup_CountDown.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nup_CountDown.Name = "nup_CountDown"
        Me.nup_CountDown.Size = New System.Drawing.Size(40, 20)
        Me.nup_CountDown.TabIndex = 2
        Me.tt.SetToolTip(Me.nup_CountDown, "Sekunden, bevor Screenshotfunktionalität möglich ist")
        '
        'lbl_InfoElemAusgeblendet
        '
        Me.lbl_InfoElemAusgeblendet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_InfoElemAusgeblendet.ForeColor = System.Drawing.Color.Green
        Me.lbl_InfoElemAusgeblendet.Location = New System.Drawing.Point(330, 11)
        Me.lbl_InfoElemAusgeblendet.Name = "lbl_InfoElemAusgeblendet"
        Me.lbl_InfoElemAusgeblendet.Size = New System.Drawing.Size(210, 98)
        Me.lbl_InfoElemAusgeblendet.TabIndex = 3
        Me.lbl_InfoElemAusgeblendet.Text = "Bei der Screenshot-Art ""Element"" können keine Optionen zur Verfügung gestellt wer" & _
            "den"
        Me.lbl_InfoElemAusgeblendet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_InfoElemAusgeblendet.Visible = False
        '
        'lbl_scrScreenHK
        '
        Me.lbl_scrScreenHK.ForeColor = System.Drawing.Color.Brown
        Me.lbl_scrScreenHK.Location = New System.Drawing.Point(90, 21)
        Me.lbl_scrScreenHK.Name = "lbl_scrScreenHK"
        Me.lbl_scrScreenHK.Size = New System.Drawing.Size(100, 18)
        Me.lbl_scrScreenHK.TabIndex = 1
        Me.lbl_scrScreenHK.Text = "Keine Tastenkomb."
        '
        'lbl_scrWindowHK
        '
        Me.lbl_scrWindowHK.ForeColor = System.Drawing.Color.Brown
        Me.lbl_scrWindowHK.Location = New System.Drawing.Point(90, 43)
        Me.lbl_scrWindowHK.Name = "lbl_scrWindowHK"
        Me.lbl_scrWindowHK.Size = New System.Drawing.Size(100, 18)
        Me.lbl_scrWindowHK.TabIndex = 3
        Me.lbl_scrWindowHK.Text = "Keine Tastenkomb."
        '
        'lbl_scrElemHK
        '
        Me.lbl_scrElemHK.ForeColor = System.Drawing.Color.Brown
        Me.lbl_scrElemHK.Location = New System.Drawing.Point(90, 87)
        Me.lbl_scrElemHK.Name = "lbl_scrElemHK"
        Me.lbl_scrElemHK.Size = New System.Drawing.Size(100, 18)
        Me.lbl_scrElemHK.TabIndex = 7
        Me.lbl_scrElemHK.Text = "Keine Tastenkomb."
        '
        'lbl_scrAreaHK
        '
        Me.lbl_scrAreaHK.ForeColor = System.Drawing.Color.Brown
        Me.lbl_scrAreaHK.Location = New System.Drawing.Point(90, 65)
        Me.lbl_scrAreaHK.Name = "lbl_scrAreaHK"
        Me.lbl_scrAreaHK.Size = New System.Drawing.Size(100, 18)
        Me.lbl_scrAreaHK.TabIndex = 5
        Me.lbl_scrAreaHK.Text = "Keine Tastenkomb."
        '
        'opt_ScrScreen
        '
        Me.opt_ScrScreen.Checked = True
        Me.opt_ScrScreen.Image = CType(resources.GetObject("opt_ScrScreen.Image"), System.Drawing.Image)
        Me.opt_ScrScreen.Location = New System.Drawing.Point(6, 15)
        Me.opt_ScrScreen.Name = "opt_ScrScreen"
        Me.opt_ScrScreen.Size = New System.Drawing.Size(88, 25)
        Me.opt_ScrScreen.TabIndex = 0
        Me.opt_ScrScreen.TabStop = True
        Me.opt_ScrScreen.Text = "Bildschirm"
        Me.opt_ScrScreen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tt.SetToolTip(Me.opt_ScrScreen, "Komplette(n) Bildschirminhalt(e) als Screenshot")
        Me.opt_ScrScreen.UseVisualStyleBackColor = True
        '
        'opt_ScrWindow
        '
        Me.opt_ScrWindow.Image = CType(resources.GetObject("opt_ScrWindow.Image"), System.Drawing.Image)
        Me.opt_ScrWindow.Location = New System.Drawing.Point(6, 37)
        Me.opt_ScrWindow.Name = "opt_ScrWindow"
        Me.opt_ScrWindow.Size = New System.Drawing.Size(88, 25)
        Me.opt_ScrWindow.TabIndex = 2
        Me.opt_ScrWindow.Text = "Fenster"
        Me.opt_ScrWindow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tt.SetToolTip(Me.opt_ScrWindow, "Aktives Fenster (im Vordergrund) als Screenshot")
        Me.opt_ScrWindow.UseVisualStyleBackColor = True
        '
        'opt_ScrArea
        '
        Me.opt_ScrArea.Image = CType(resources.GetObject("opt_ScrArea.Image"), System.Drawing.Image)
        Me.opt_ScrArea.Location = New System.Drawing.Point(6, 59)
        Me.opt_ScrArea.Name = "opt_ScrArea"
        Me.opt_ScrArea.Size = New System.Drawing.Size(88, 25)
        Me.opt_ScrArea.TabIndex = 4
        Me.opt_ScrArea.Text = "Bereich"
        Me.opt_ScrArea.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tt.SetToolTip(Me.opt_ScrArea, "Zu übernehmenden  Bereich als Rechteck für Screenshot")
        Me.opt_ScrArea.UseVisualStyleBackColor = True
        '
        'opt_ScrElem
        '
        Me.opt_ScrElem.Image = CType(resources.GetObject("opt_ScrElem.Image"), System.Drawing.Image)
        Me.opt_ScrElem.Location = New System.Drawing.Point(6, 81)
        Me.opt_ScrElem.Name = "opt_ScrElem"
        Me.opt_ScrElem.Size = New System.Drawing.Size(88, 25)
        Me.opt_ScrElem.TabIndex = 6
        Me.opt_ScrElem.Text = "Element"
        Me.opt_ScrElem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tt.SetToolTip(Me.opt_ScrElem, "Auszuwählendes Element als Screenshot (mit [Umsch] bei Umrahmung auslösen)")
        Me.opt_ScrElem.UseVisualStyleBackColor = True
        '
        'tsc_Scr
        '
        '
        'tsc_Scr.BottomToolStripPanel
        '
        Me.tsc_Scr.BottomToolStripPanel.Controls.Add(Me.ts_graf)
        Me.tsc_Scr.BottomToolStripPanel.Controls.Add(Me.ts_obj)
        Me.tsc_Scr.BottomToolStripPanel.Controls.Add(Me.ts_SysTray)
        Me.tsc_Scr.BottomToolStripPanel.Controls.Add(Me.stb_Std)
        '
        'tsc_Scr.ContentPanel
        '
        Me.tsc_Scr.ContentPanel.Controls.Add(Me.grp_Lupe)
        Me.tsc_Scr.ContentPanel.Controls.Add(Me.grp_ScreenshotMake)
        Me.tsc_Scr.ContentPanel.Controls.Add(Me.grp_ScreenshotDef)
        Me.tsc_Scr.ContentPanel.Controls.Add(Me.tab_scr)
        Me.tsc_Scr.ContentPanel.Controls.Add(Me.grp_EinstScreenshot)
        Me.tsc_Scr.ContentPanel.Controls.Add(Me.lbl_InfoElemAusgeblendet)
        Me.tsc_Scr.ContentPanel.Size = New System.Drawing.Size(844, 358)
        Me.tsc_Scr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsc_Scr.Location = New System.Drawing.Point(0, 0)
        Me.tsc_Scr.Name = "tsc_Scr"
        Me.tsc_Scr.Size = New System.Drawing.Size(844, 506)
        Me.tsc_Scr.TabIndex = 15
        Me.tsc_Scr.Text = "ToolStripContainer1"
        '
        'tsc_Scr.TopToolStripPanel
        '
        Me.tsc_Scr.TopToolStripPanel.Controls.Add(Me.mnu__Std)
        Me.tsc_Scr.TopToolStripPanel.Controls.Add(Me.ts_Std)
        Me.tsc_Scr.TopToolStripPanel.Controls.Add(Me.ts_Scr)
        Me.tsc_Scr.TopToolStripPanel.Controls.Add(Me.ts_Ansicht)
        '
        'ts_graf
        '
        Me.ts_graf.Dock = System.Windows.Forms.DockStyle.None
        Me.ts_graf.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_GrafSkal, Me.tb_GrafRot, Me.tb_ExtProg, Me.tb_GrafInfo})
        Me.ts_graf.Location = New System.Drawing.Point(3, 0)
        Me.ts_graf.Name = "ts_graf"
        Me.ts_graf.Size = New System.Drawing.Size(110, 25)
        Me.ts_graf.TabIndex = 0
        '
        'tb_GrafSkal
        '
        Me.tb_GrafSkal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_GrafSkal.Image = CType(resources.GetObject("tb_GrafSkal.Image"), System.Drawing.Image)
        Me.tb_GrafSkal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_GrafSkal.Name = "tb_GrafSkal"
        Me.tb_GrafSkal.Size = New System.Drawing.Size(23, 22)
        Me.tb_GrafSkal.Text = "Grafik in der Größe verändern (skalieren)"
        Me.tb_GrafSkal.ToolTipText = "Grafik in eigenem Dialogfenster in der Größe verändern (skalieren)"
        '
        'tb_GrafRot
        '
        Me.tb_GrafRot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_GrafRot.Image = CType(resources.GetObject("tb_GrafRot.Image"), System.Drawing.Image)
        Me.tb_GrafRot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_GrafRot.Name = "tb_GrafRot"
        Me.tb_GrafRot.Size = New System.Drawing.Size(23, 22)
        Me.tb_GrafRot.Text = "Rotation und Kippen der aktuellen Grafik in einem eigenen Dialogfenster"
        '
        'tb_ExtProg
        '
        Me.tb_ExtProg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ExtProg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_ExtProg1, Me.tb_ExtProg2, Me.tb_ExtProg3})
        Me.tb_ExtProg.Image = CType(resources.GetObject("tb_ExtProg.Image"), System.Drawing.Image)
        Me.tb_ExtProg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ExtProg.Name = "tb_ExtProg"
        Me.tb_ExtProg.Size = New System.Drawing.Size(29, 22)
        Me.tb_ExtProg.ToolTipText = "Externes Programm (in Optionen festgelegt) aufrufen"
        '
        'tb_ExtProg1
        '
        Me.tb_ExtProg1.Image = CType(resources.GetObject("tb_ExtProg1.Image"), System.Drawing.Image)
        Me.tb_ExtProg1.Name = "tb_ExtProg1"
        Me.tb_ExtProg1.Size = New System.Drawing.Size(67, 22)
        Me.tb_ExtProg1.ToolTipText = "Interaktiv festgelegtes Programm zur externen Grafikbearbeitung"
        '
        'tb_ExtProg2
        '
        Me.tb_ExtProg2.Image = CType(resources.GetObject("tb_ExtProg2.Image"), System.Drawing.Image)
        Me.tb_ExtProg2.Name = "tb_ExtProg2"
        Me.tb_ExtProg2.Size = New System.Drawing.Size(67, 22)
        Me.tb_ExtProg2.ToolTipText = "Interaktiv festgelegtes Programm zur externen Grafikbearbeitung"
        '
        'tb_ExtProg3
        '
        Me.tb_ExtProg3.Image = CType(resources.GetObject("tb_ExtProg3.Image"), System.Drawing.Image)
        Me.tb_ExtProg3.Name = "tb_ExtProg3"
        Me.tb_ExtProg3.Size = New System.Drawing.Size(67, 22)
        Me.tb_ExtProg3.ToolTipText = "Interaktiv festgelegtes Programm zur externen Grafikbearbeitung"
        '
        'tb_GrafInfo
        '
        Me.tb_GrafInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_GrafInfo.Image = CType(resources.GetObject("tb_GrafInfo.Image"), System.Drawing.Image)
        Me.tb_GrafInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_GrafInfo.Name = "tb_GrafInfo"
        Me.tb_GrafInfo.Size = New System.Drawing.Size(23, 22)
        Me.tb_GrafInfo.Text = "Informationen zur aktuellen Grafik anzeigen [I]"
        '
        'ts_obj
        '
        Me.ts_obj.Dock = System.Windows.Forms.DockStyle.None
        Me.ts_obj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_ScrRbRhm, Me.tb_ScrRbAusschn, Me.tb_ScrRbTab, Me.tb_ScrRbHori, Me.tb_ScrRbVert, Me.tb_ScrRbRiss, Me.tb_ScrRbSep1, Me.tb_ScrMagR, Me.tb_ScrMagE, Me.tb_ScrMagSep1, Me.tb_ScrBorder})
        Me.ts_obj.Location = New System.Drawing.Point(113, 0)
        Me.ts_obj.Name = "ts_obj"
        Me.ts_obj.Size = New System.Drawing.Size(237, 25)
        Me.ts_obj.TabIndex = 1
        '
        'tb_ScrRbRhm
        '
        Me.tb_ScrRbRhm.CheckOnClick = True
        Me.tb_ScrRbRhm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrRbRhm.Image = CType(resources.GetObject("tb_ScrRbRhm.Image"), System.Drawing.Image)
        Me.tb_ScrRbRhm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrRbRhm.Name = "tb_ScrRbRhm"
        Me.tb_ScrRbRhm.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrRbRhm.Text = "Erstellung Auswahl aktivieren/deaktivieren [A]"
        Me.tb_ScrRbRhm.ToolTipText = "Erstellung Auswahl aktivieren/deaktivieren [A]"
        '
        'tb_ScrRbAusschn
        '
        Me.tb_ScrRbAusschn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrRbAusschn.Image = CType(resources.GetObject("tb_ScrRbAusschn.Image"), System.Drawing.Image)
        Me.tb_ScrRbAusschn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrRbAusschn.Name = "tb_ScrRbAusschn"
        Me.tb_ScrRbAusschn.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrRbAusschn.Text = "ToolStripButton2"
        Me.tb_ScrRbAusschn.ToolTipText = "Inhalt der Auswahl als neue Grafik definieren [C]"
        '
        'tb_ScrRbTab
        '
        Me.tb_ScrRbTab.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrRbTab.Image = CType(resources.GetObject("tb_ScrRbTab.Image"), System.Drawing.Image)
        Me.tb_ScrRbTab.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrRbTab.Name = "tb_ScrRbTab"
        Me.tb_ScrRbTab.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrRbTab.Text = "Inhalt der Auswahl in neues Register  übernehmen"
        '
        'tb_ScrRbHori
        '
        Me.tb_ScrRbHori.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrRbHori.Image = CType(resources.GetObject("tb_ScrRbHori.Image"), System.Drawing.Image)
        Me.tb_ScrRbHori.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrRbHori.Name = "tb_ScrRbHori"
        Me.tb_ScrRbHori.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrRbHori.Text = "Horizontalen Bereich ausschneiden und Rest zusammenführen"
        Me.tb_ScrRbHori.ToolTipText = "Horizontalen Bereich entsprechend Auswahlrahmenhöhe ausschneiden und Rest zusammen" & _
            "führen [H]"
        '
        'tb_ScrRbVert
        '
        Me.tb_ScrRbVert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrRbVert.Image = CType(resources.GetObject("tb_ScrRbVert.Image"), System.Drawing.Image)
        Me.tb_ScrRbVert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrRbVert.Name = "tb_ScrRbVert"
        Me.tb_ScrRbVert.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrRbVert.Text = "Vertikalen Bereich entsprechend Auswahlrahmenbreite ausschneiden und Rest zusammen" & _
            "führen"
        Me.tb_ScrRbVert.ToolTipText = "Vertikalen Bereich entsprechend Auswahlrahmenbreite ausschneiden und Rest zusamme" & _
            "nführen [V]"
        '
        'tb_ScrRbRiss
        '
        Me.tb_ScrRbRiss.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_ScrTbRiss_LinieWelle, Me.tb_ScrTbRiss_LinieZacke, Me.tb_ScrTbRiss_LinieStriPu, Me.tb_ScrTbRiss_LiniePunkt, Me.tb_ScrTbRiss_LinieStri, Me.tb_ScrTbRiss_LinieLinear, Me.tb_ScrTbRiss_LinieKeine, Me.tb_ScrTbRissOhneBereich, Me.tb_ScrTbRiss_Einst})
        Me.tb_ScrRbRiss.Image = CType(resources.GetObject("tb_ScrRbRiss.Image"), System.Drawing.Image)
        Me.tb_ScrRbRiss.Name = "tb_ScrRbRiss"
        Me.tb_ScrRbRiss.Size = New System.Drawing.Size(29, 22)
        Me.tb_ScrRbRiss.Tag = "&Ohne Bereich und Linie"
        Me.tb_ScrRbRiss.ToolTipText = "Bei vertikalem oder horizontalem Bereich eine Bruchkante an den Ausschnittsenden " & _
            "hinzufügen"
        '
        'tb_ScrTbRiss_LinieWelle
        '
        Me.tb_ScrTbRiss_LinieWelle.Image = CType(resources.GetObject("tb_ScrTbRiss_LinieWelle.Image"), System.Drawing.Image)
        Me.tb_ScrTbRiss_LinieWelle.Name = "tb_ScrTbRiss_LinieWelle"
        Me.tb_ScrTbRiss_LinieWelle.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRiss_LinieWelle.Text = "Ge&wellte Linie"
        Me.tb_ScrTbRiss_LinieWelle.ToolTipText = "Ausschnittsenden mit Unterbrechung und gewellter Bruchkante zusammenführen"
        '
        'tb_ScrTbRiss_LinieZacke
        '
        Me.tb_ScrTbRiss_LinieZacke.Image = CType(resources.GetObject("tb_ScrTbRiss_LinieZacke.Image"), System.Drawing.Image)
        Me.tb_ScrTbRiss_LinieZacke.Name = "tb_ScrTbRiss_LinieZacke"
        Me.tb_ScrTbRiss_LinieZacke.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRiss_LinieZacke.Text = "Ge&zackte Linie"
        Me.tb_ScrTbRiss_LinieZacke.ToolTipText = "Ausschnittsenden mit Unterbrechung und gezackter Bruchkante zusammenführen"
        '
        'tb_ScrTbRiss_LinieStriPu
        '
        Me.tb_ScrTbRiss_LinieStriPu.Image = CType(resources.GetObject("tb_ScrTbRiss_LinieStriPu.Image"), System.Drawing.Image)
        Me.tb_ScrTbRiss_LinieStriPu.Name = "tb_ScrTbRiss_LinieStriPu"
        Me.tb_ScrTbRiss_LinieStriPu.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRiss_LinieStriPu.Text = "St&richpunktierte Linie"
        Me.tb_ScrTbRiss_LinieStriPu.ToolTipText = "Ausschnittsenden mit Unterbrechung und strichpunktierter Bruchkante zusammenführe" & _
            "n"
        '
        'tb_ScrTbRiss_LiniePunkt
        '
        Me.tb_ScrTbRiss_LiniePunkt.Image = CType(resources.GetObject("tb_ScrTbRiss_LiniePunkt.Image"), System.Drawing.Image)
        Me.tb_ScrTbRiss_LiniePunkt.Name = "tb_ScrTbRiss_LiniePunkt"
        Me.tb_ScrTbRiss_LiniePunkt.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRiss_LiniePunkt.Text = "Ge&punktete Linie"
        Me.tb_ScrTbRiss_LiniePunkt.ToolTipText = "Ausschnittsenden mit Unterbrechung und gepunkteter Bruchkante zusammenführen"
        '
        'tb_ScrTbRiss_LinieStri
        '
        Me.tb_ScrTbRiss_LinieStri.Image = CType(resources.GetObject("tb_ScrTbRiss_LinieStri.Image"), System.Drawing.Image)
        Me.tb_ScrTbRiss_LinieStri.Name = "tb_ScrTbRiss_LinieStri"
        Me.tb_ScrTbRiss_LinieStri.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRiss_LinieStri.Text = "Ge&strichelte Linie"
        Me.tb_ScrTbRiss_LinieStri.ToolTipText = "Ausschnittsenden mit Unterbrechung und gestrichelter Bruchkante zusammenführen"
        '
        'tb_ScrTbRiss_LinieLinear
        '
        Me.tb_ScrTbRiss_LinieLinear.Image = CType(resources.GetObject("tb_ScrTbRiss_LinieLinear.Image"), System.Drawing.Image)
        Me.tb_ScrTbRiss_LinieLinear.Name = "tb_ScrTbRiss_LinieLinear"
        Me.tb_ScrTbRiss_LinieLinear.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRiss_LinieLinear.Text = "&Durchgehende Linie"
        Me.tb_ScrTbRiss_LinieLinear.ToolTipText = "Ausschnittsenden mit Unterbrechung und durchgehender Bruchkante zusammenführen"
        '
        'tb_ScrTbRiss_LinieKeine
        '
        Me.tb_ScrTbRiss_LinieKeine.Image = CType(resources.GetObject("tb_ScrTbRiss_LinieKeine.Image"), System.Drawing.Image)
        Me.tb_ScrTbRiss_LinieKeine.Name = "tb_ScrTbRiss_LinieKeine"
        Me.tb_ScrTbRiss_LinieKeine.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRiss_LinieKeine.Text = "&Keine Linie"
        Me.tb_ScrTbRiss_LinieKeine.ToolTipText = "Ausschnittsenden mit Unterbrechung aber ohne Bruchkante zusammenführen"
        '
        'tb_ScrTbRissOhneBereich
        '
        Me.tb_ScrTbRissOhneBereich.Image = CType(resources.GetObject("tb_ScrTbRissOhneBereich.Image"), System.Drawing.Image)
        Me.tb_ScrTbRissOhneBereich.Name = "tb_ScrTbRissOhneBereich"
        Me.tb_ScrTbRissOhneBereich.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRissOhneBereich.Text = "&Ohne Bereich und Linie"
        Me.tb_ScrTbRissOhneBereich.ToolTipText = "Ausschnittsenden ohne Unterbrechung und Linie zusammenführen"
        '
        'tb_ScrTbRiss_Einst
        '
        Me.tb_ScrTbRiss_Einst.Name = "tb_ScrTbRiss_Einst"
        Me.tb_ScrTbRiss_Einst.Size = New System.Drawing.Size(197, 22)
        Me.tb_ScrTbRiss_Einst.Text = "&Einstellungen..."
        Me.tb_ScrTbRiss_Einst.ToolTipText = "Einstellungen für die Bruchkante definieren"
        '
        'tb_ScrRbSep1
        '
        Me.tb_ScrRbSep1.Name = "tb_ScrRbSep1"
        Me.tb_ScrRbSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tb_ScrMagR
        '
        Me.tb_ScrMagR.CheckOnClick = True
        Me.tb_ScrMagR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrMagR.Image = CType(resources.GetObject("tb_ScrMagR.Image"), System.Drawing.Image)
        Me.tb_ScrMagR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrMagR.Name = "tb_ScrMagR"
        Me.tb_ScrMagR.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrMagR.Text = "Randmagnet aktiv/inaktiv zur Fixierung auf Grafikrand [R]"
        '
        'tb_ScrMagE
        '
        Me.tb_ScrMagE.CheckOnClick = True
        Me.tb_ScrMagE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrMagE.Image = CType(resources.GetObject("tb_ScrMagE.Image"), System.Drawing.Image)
        Me.tb_ScrMagE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrMagE.Name = "tb_ScrMagE"
        Me.tb_ScrMagE.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrMagE.Text = "Eckenmagnet aktiv/inaktiv zur Fixierung auf Grafikecke [E]"
        '
        'tb_ScrMagSep1
        '
        Me.tb_ScrMagSep1.Name = "tb_ScrMagSep1"
        Me.tb_ScrMagSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tb_ScrBorder
        '
        Me.tb_ScrBorder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrBorder.Image = CType(resources.GetObject("tb_ScrBorder.Image"), System.Drawing.Image)
        Me.tb_ScrBorder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrBorder.Name = "tb_ScrBorder"
        Me.tb_ScrBorder.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrBorder.Text = "Erstellung Umrahmung aktivieren/deaktivieren [B]"
        '
        'ts_SysTray
        '
        Me.ts_SysTray.Dock = System.Windows.Forms.DockStyle.None
        Me.ts_SysTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_SystemTray})
        Me.ts_SysTray.Location = New System.Drawing.Point(113, 0)
        Me.ts_SysTray.Name = "ts_SysTray"
        Me.ts_SysTray.Size = New System.Drawing.Size(207, 25)
        Me.ts_SysTray.TabIndex = 3
        Me.ts_SysTray.Visible = False
        '
        'tb_SystemTray
        '
        Me.tb_SystemTray.Image = CType(resources.GetObject("tb_SystemTray.Image"), System.Drawing.Image)
        Me.tb_SystemTray.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_SystemTray.Name = "tb_SystemTray"
        Me.tb_SystemTray.Size = New System.Drawing.Size(195, 22)
        Me.tb_SystemTray.Text = "Zurück in System-Tray [Strg+M]"
        Me.tb_SystemTray.ToolTipText = "Programm wieder in System-Tray verschieben"
        '
        'stb_Std
        '
        Me.stb_Std.Dock = System.Windows.Forms.DockStyle.None
        Me.stb_Std.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stb_Allg, Me.stb_AutoKopie, Me.stb_AutoReg, Me.stb_ScrCur, Me.stb_ScrCD, Me.stb_ScrCDSek, Me.stb_ScrCDAnz, Me.stb_InfoGr, Me.stb_InfoRe})
        Me.stb_Std.Location = New System.Drawing.Point(0, 25)
        Me.stb_Std.Name = "stb_Std"
        Me.stb_Std.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.stb_Std.ShowItemToolTips = True
        Me.stb_Std.Size = New System.Drawing.Size(844, 24)
        Me.stb_Std.TabIndex = 2
        Me.stb_Std.Text = "StatusStrip1"
        '
        'stb_Allg
        '
        Me.stb_Allg.Name = "stb_Allg"
        Me.stb_Allg.Size = New System.Drawing.Size(368, 19)
        Me.stb_Allg.Spring = True
        Me.stb_Allg.Text = "-"
        Me.stb_Allg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stb_Allg.ToolTipText = "Allgemeine Info"
        '
        'stb_AutoKopie
        '
        Me.stb_AutoKopie.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.stb_AutoKopie.DoubleClickEnabled = True
        Me.stb_AutoKopie.Name = "stb_AutoKopie"
        Me.stb_AutoKopie.Size = New System.Drawing.Size(67, 19)
        Me.stb_AutoKopie.Text = "AutoKopie"
        Me.stb_AutoKopie.ToolTipText = "Ergebnis automatisch in Zwischenablage kopieren"
        '
        'stb_AutoReg
        '
        Me.stb_AutoReg.BorderSides = CType(((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right)), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stb_AutoReg.DoubleClickEnabled = True
        Me.stb_AutoReg.Name = "stb_AutoReg"
        Me.stb_AutoReg.Size = New System.Drawing.Size(57, 19)
        Me.stb_AutoReg.Text = "AutoReg"
        Me.stb_AutoReg.ToolTipText = "Ergebnis automatisch in neues Register überführen"
        '
        'stb_ScrCur
        '
        Me.stb_ScrCur.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.stb_ScrCur.DoubleClickEnabled = True
        Me.stb_ScrCur.Name = "stb_ScrCur"
        Me.stb_ScrCur.Size = New System.Drawing.Size(30, 19)
        Me.stb_ScrCur.Text = "Cur"
        Me.stb_ScrCur.ToolTipText = "Mauscursor bei Screenshot einbeziehen/nicht einbeziehen"
        '
        'stb_ScrCD
        '
        Me.stb_ScrCD.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.stb_ScrCD.DoubleClickEnabled = True
        Me.stb_ScrCD.Name = "stb_ScrCD"
        Me.stb_ScrCD.Size = New System.Drawing.Size(30, 19)
        Me.stb_ScrCD.Text = "Ctd"
        Me.stb_ScrCD.ToolTipText = "Countdown bis Start Screenshot aktivieren/deaktivieren"
        '
        'stb_ScrCDSek
        '
        Me.stb_ScrCDSek.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.stb_ScrCDSek.DoubleClickEnabled = True
        Me.stb_ScrCDSek.Name = "stb_ScrCDSek"
        Me.stb_ScrCDSek.Size = New System.Drawing.Size(47, 19)
        Me.stb_ScrCDSek.Text = "00 Sek."
        Me.stb_ScrCDSek.ToolTipText = "Anzahl Sekunden bis Start Screenshot"
        '
        'stb_ScrCDAnz
        '
        Me.stb_ScrCDAnz.BorderSides = CType(((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right)), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stb_ScrCDAnz.DoubleClickEnabled = True
        Me.stb_ScrCDAnz.Name = "stb_ScrCDAnz"
        Me.stb_ScrCDAnz.Size = New System.Drawing.Size(50, 19)
        Me.stb_ScrCDAnz.Text = "CtdAnz"
        Me.stb_ScrCDAnz.ToolTipText = "Countdown-Fensteranzeige aktivieren/deaktivieren"
        '
        'stb_InfoGr
        '
        Me.stb_InfoGr.AutoSize = False
        Me.stb_InfoGr.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.stb_InfoGr.Name = "stb_InfoGr"
        Me.stb_InfoGr.Size = New System.Drawing.Size(100, 19)
        Me.stb_InfoGr.Text = "(-/-)"
        Me.stb_InfoGr.ToolTipText = "Größe der aktuell angezeigten Grafik"
        '
        'stb_InfoRe
        '
        Me.stb_InfoRe.AutoSize = False
        Me.stb_InfoRe.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.stb_InfoRe.Name = "stb_InfoRe"
        Me.stb_InfoRe.Size = New System.Drawing.Size(80, 19)
        Me.stb_InfoRe.Text = "[-/-]"
        Me.stb_InfoRe.ToolTipText = "Größe des aktuell aufgezogenen Auswahlrahmens"
        '
        'grp_Lupe
        '
        Me.grp_Lupe.Location = New System.Drawing.Point(546, 3)
        Me.grp_Lupe.Name = "grp_Lupe"
        Me.grp_Lupe.Size = New System.Drawing.Size(156, 108)
        Me.grp_Lupe.TabIndex = 4
        Me.grp_Lupe.TabStop = False
        Me.grp_Lupe.Text = "Lupe (5x)"
        '
        'grp_ScreenshotMake
        '
        Me.grp_ScreenshotMake.Controls.Add(Me.btn_copyscreen)
        Me.grp_ScreenshotMake.Location = New System.Drawing.Point(12, 3)
        Me.grp_ScreenshotMake.Name = "grp_ScreenshotMake"
        Me.grp_ScreenshotMake.Size = New System.Drawing.Size(110, 108)
        Me.grp_ScreenshotMake.TabIndex = 0
        Me.grp_ScreenshotMake.TabStop = False
        Me.grp_ScreenshotMake.Text = "Screenshot starten"
        '
        'grp_ScreenshotDef
        '
        Me.grp_ScreenshotDef.Controls.Add(Me.lbl_scrScreenHK)
        Me.grp_ScreenshotDef.Controls.Add(Me.lbl_scrAreaHK)
        Me.grp_ScreenshotDef.Controls.Add(Me.lbl_scrElemHK)
        Me.grp_ScreenshotDef.Controls.Add(Me.lbl_scrWindowHK)
        Me.grp_ScreenshotDef.Controls.Add(Me.opt_ScrElem)
        Me.grp_ScreenshotDef.Controls.Add(Me.opt_ScrArea)
        Me.grp_ScreenshotDef.Controls.Add(Me.opt_ScrWindow)
        Me.grp_ScreenshotDef.Controls.Add(Me.opt_ScrScreen)
        Me.grp_ScreenshotDef.Location = New System.Drawing.Point(128, 3)
        Me.grp_ScreenshotDef.Name = "grp_ScreenshotDef"
        Me.grp_ScreenshotDef.Size = New System.Drawing.Size(195, 108)
        Me.grp_ScreenshotDef.TabIndex = 1
        Me.grp_ScreenshotDef.TabStop = False
        Me.grp_ScreenshotDef.Text = "Screenshot-Art festlegen"
        '
        'tab_scr
        '
        Me.tab_scr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tab_scr.ContextMenuStrip = Me.cnm_Reg
        Me.tab_scr.Controls.Add(Me.tab_1)
        Me.tab_scr.Controls.Add(Me.tab_Neu)
        Me.tab_scr.HotTrack = True
        Me.tab_scr.ImageList = Me.imgL
        Me.tab_scr.ItemSize = New System.Drawing.Size(75, 19)
        Me.tab_scr.Location = New System.Drawing.Point(12, 123)
        Me.tab_scr.Name = "tab_scr"
        Me.tab_scr.SelectedIndex = 0
        Me.tab_scr.ShowToolTips = True
        Me.tab_scr.Size = New System.Drawing.Size(820, 232)
        Me.tab_scr.TabIndex = 5
        Me.tab_scr.Tag = ""
        '
        'cnm_Reg
        '
        Me.cnm_Reg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cnm_Neu, Me.cnm_DelReg, Me.cnm_Wechsel, Me.cnm_MarkEntf, Me.cnm_MarkReg, Me.cnm_Sep1, Me.cnm_DelGraf, Me.cnm_Sep2, Me.cnm_BearbAussch, Me.cnm_BearbKopie, Me.cnm_BearbEinf, Me.cnm_Sep3, Me.cnm_ZEinpAkt, Me.cnm_CursorHannd, Me.cnm_Zoom, Me.cnm_Sep4, Me.cnm_Rhm, Me.cnm_Mag, Me.cnm_Sep5, Me.cnm_SpUnter, Me.cnm_SpRhm})
        Me.cnm_Reg.Name = "cnm_Reg"
        Me.cnm_Reg.Size = New System.Drawing.Size(240, 386)
        Me.cnm_Reg.Text = "Optionen Register"
        '
        'cnm_Neu
        '
        Me.cnm_Neu.Image = CType(resources.GetObject("cnm_Neu.Image"), System.Drawing.Image)
        Me.cnm_Neu.Name = "cnm_Neu"
        Me.cnm_Neu.Size = New System.Drawing.Size(239, 22)
        Me.cnm_Neu.Text = "&Neues Register"
        '
        'cnm_DelReg
        '
        Me.cnm_DelReg.Name = "cnm_DelReg"
        Me.cnm_DelReg.Size = New System.Drawing.Size(239, 22)
        Me.cnm_DelReg.Text = "&Register löschen"
        '
        'cnm_Wechsel
        '
        Me.cnm_Wechsel.Name = "cnm_Wechsel"
        Me.cnm_Wechsel.Size = New System.Drawing.Size(239, 22)
        Me.cnm_Wechsel.Text = "Register in &Vordergrund"
        Me.cnm_Wechsel.ToolTipText = "Register in den Vordergrund bringen, über dem das Kontextmenü aufgerufen wurde"
        '
        'cnm_MarkEntf
        '
        Me.cnm_MarkEntf.Name = "cnm_MarkEntf"
        Me.cnm_MarkEntf.Size = New System.Drawing.Size(239, 22)
        Me.cnm_MarkEntf.Text = "Mar&kierung Register entfernen"
        Me.cnm_MarkEntf.ToolTipText = "Markierung dieses Registers entfernen"
        '
        'cnm_MarkReg
        '
        Me.cnm_MarkReg.Name = "cnm_MarkReg"
        Me.cnm_MarkReg.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.cnm_MarkReg.Size = New System.Drawing.Size(239, 22)
        Me.cnm_MarkReg.Text = "Alle Register &markieren"
        '
        'cnm_Sep1
        '
        Me.cnm_Sep1.Name = "cnm_Sep1"
        Me.cnm_Sep1.Size = New System.Drawing.Size(236, 6)
        '
        'cnm_DelGraf
        '
        Me.cnm_DelGraf.Name = "cnm_DelGraf"
        Me.cnm_DelGraf.Size = New System.Drawing.Size(239, 22)
        Me.cnm_DelGraf.Text = "&Grafik löschen"
        '
        'cnm_Sep2
        '
        Me.cnm_Sep2.Name = "cnm_Sep2"
        Me.cnm_Sep2.Size = New System.Drawing.Size(236, 6)
        '
        'cnm_BearbAussch
        '
        Me.cnm_BearbAussch.Image = CType(resources.GetObject("cnm_BearbAussch.Image"), System.Drawing.Image)
        Me.cnm_BearbAussch.Name = "cnm_BearbAussch"
        Me.cnm_BearbAussch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cnm_BearbAussch.Size = New System.Drawing.Size(239, 22)
        Me.cnm_BearbAussch.Text = "Ausschneiden"
        Me.cnm_BearbAussch.ToolTipText = "Aktuelle Grafik ausschneiden, d.h. löschen und in Zwischenablage kopieren"
        '
        'cnm_BearbKopie
        '
        Me.cnm_BearbKopie.Image = CType(resources.GetObject("cnm_BearbKopie.Image"), System.Drawing.Image)
        Me.cnm_BearbKopie.Name = "cnm_BearbKopie"
        Me.cnm_BearbKopie.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.cnm_BearbKopie.Size = New System.Drawing.Size(239, 22)
        Me.cnm_BearbKopie.Text = "Kopieren"
        Me.cnm_BearbKopie.ToolTipText = "Aktuelle Grafik/Rahmeninhalt in Zwischenablage kopieren"
        '
        'cnm_BearbEinf
        '
        Me.cnm_BearbEinf.Image = CType(resources.GetObject("cnm_BearbEinf.Image"), System.Drawing.Image)
        Me.cnm_BearbEinf.Name = "cnm_BearbEinf"
        Me.cnm_BearbEinf.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.cnm_BearbEinf.Size = New System.Drawing.Size(239, 22)
        Me.cnm_BearbEinf.Text = "Einfügen"
        Me.cnm_BearbEinf.ToolTipText = "Grafik aus Zwischenablage einfügen"
        '
        'cnm_Sep3
        '
        Me.cnm_Sep3.Name = "cnm_Sep3"
        Me.cnm_Sep3.Size = New System.Drawing.Size(236, 6)
        '
        'cnm_ZEinpAkt
        '
        Me.cnm_ZEinpAkt.Image = CType(resources.GetObject("cnm_ZEinpAkt.Image"), System.Drawing.Image)
        Me.cnm_ZEinpAkt.Name = "cnm_ZEinpAkt"
        Me.cnm_ZEinpAkt.Size = New System.Drawing.Size(239, 22)
        Me.cnm_ZEinpAkt.Text = "&Einpassen in akt. Fenster"
        Me.cnm_ZEinpAkt.ToolTipText = "Grafik optimal in aktuelle Fenstergröße einpassen"
        '
        'cnm_CursorHannd
        '
        Me.cnm_CursorHannd.CheckOnClick = True
        Me.cnm_CursorHannd.Image = CType(resources.GetObject("cnm_CursorHannd.Image"), System.Drawing.Image)
        Me.cnm_CursorHannd.Name = "cnm_CursorHannd"
        Me.cnm_CursorHannd.Size = New System.Drawing.Size(239, 22)
        Me.cnm_CursorHannd.Text = "Grafik verschieben"
        Me.cnm_CursorHannd.ToolTipText = "Grafik mit linker Maustaste verschieben (falls aktiviert; Taste 'M')"
        '
        'cnm_Zoom
        '
        Me.cnm_Zoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cnm_Z0025, Me.cnm_Z0050, Me.cnm_Z0075, Me.cnm_Z0100, Me.cnm_Z0150, Me.cnm_Z0200, Me.cnm_Z0300, Me.cnm_Z0500, Me.cnm_Z0750, Me.cnm_Z1000})
        Me.cnm_Zoom.Name = "cnm_Zoom"
        Me.cnm_Zoom.Size = New System.Drawing.Size(239, 22)
        Me.cnm_Zoom.Text = "&Zoom"
        '
        'cnm_Z0025
        '
        Me.cnm_Z0025.Name = "cnm_Z0025"
        Me.cnm_Z0025.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0025.Text = "25%"
        '
        'cnm_Z0050
        '
        Me.cnm_Z0050.Name = "cnm_Z0050"
        Me.cnm_Z0050.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0050.Text = "50%"
        '
        'cnm_Z0075
        '
        Me.cnm_Z0075.Name = "cnm_Z0075"
        Me.cnm_Z0075.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0075.Text = "75%"
        '
        'cnm_Z0100
        '
        Me.cnm_Z0100.Name = "cnm_Z0100"
        Me.cnm_Z0100.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0100.Text = "100%"
        '
        'cnm_Z0150
        '
        Me.cnm_Z0150.Name = "cnm_Z0150"
        Me.cnm_Z0150.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0150.Text = "150%"
        '
        'cnm_Z0200
        '
        Me.cnm_Z0200.Name = "cnm_Z0200"
        Me.cnm_Z0200.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0200.Text = "200%"
        '
        'cnm_Z0300
        '
        Me.cnm_Z0300.Name = "cnm_Z0300"
        Me.cnm_Z0300.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0300.Text = "300%"
        '
        'cnm_Z0500
        '
        Me.cnm_Z0500.Name = "cnm_Z0500"
        Me.cnm_Z0500.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0500.Text = "500%"
        '
        'cnm_Z0750
        '
        Me.cnm_Z0750.Name = "cnm_Z0750"
        Me.cnm_Z0750.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z0750.Text = "750%"
        '
        'cnm_Z1000
        '
        Me.cnm_Z1000.Name = "cnm_Z1000"
        Me.cnm_Z1000.Size = New System.Drawing.Size(108, 22)
        Me.cnm_Z1000.Text = "1000%"
        '
        'cnm_Sep4
        '
        Me.cnm_Sep4.Name = "cnm_Sep4"
        Me.cnm_Sep4.Size = New System.Drawing.Size(236, 6)
        '
        'cnm_Rhm
        '
        Me.cnm_Rhm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cnm_RhmAnz, Me.cnm_RhmAusschn, Me.cnm_RhmTab, Me.cnm_RhmHori, Me.cnm_RhmVert})
        Me.cnm_Rhm.Name = "cnm_Rhm"
        Me.cnm_Rhm.Size = New System.Drawing.Size(239, 22)
        Me.cnm_Rhm.Text = "Auswahl"
        '
        'cnm_RhmAnz
        '
        Me.cnm_RhmAnz.CheckOnClick = True
        Me.cnm_RhmAnz.Image = CType(resources.GetObject("cnm_RhmAnz.Image"), System.Drawing.Image)
        Me.cnm_RhmAnz.Name = "cnm_RhmAnz"
        Me.cnm_RhmAnz.Size = New System.Drawing.Size(281, 22)
        Me.cnm_RhmAnz.Text = "Rahmenanzeige aktivieren/deaktivieren"
        Me.cnm_RhmAnz.ToolTipText = "Erstellung Auswahl aktivieren/deaktivieen"
        '
        'cnm_RhmAusschn
        '
        Me.cnm_RhmAusschn.Image = CType(resources.GetObject("cnm_RhmAusschn.Image"), System.Drawing.Image)
        Me.cnm_RhmAusschn.Name = "cnm_RhmAusschn"
        Me.cnm_RhmAusschn.Size = New System.Drawing.Size(281, 22)
        Me.cnm_RhmAusschn.Text = "Grafik zuschneiden"
        Me.cnm_RhmAusschn.ToolTipText = "Inhalt der Auswahl als neue Grafik definieren"
        '
        'cnm_RhmTab
        '
        Me.cnm_RhmTab.Image = CType(resources.GetObject("cnm_RhmTab.Image"), System.Drawing.Image)
        Me.cnm_RhmTab.Name = "cnm_RhmTab"
        Me.cnm_RhmTab.Size = New System.Drawing.Size(281, 22)
        Me.cnm_RhmTab.Text = "In neues Register kopieren"
        Me.cnm_RhmTab.ToolTipText = "Inhalt der Auswahl in neues Register  übernehmen"
        '
        'cnm_RhmHori
        '
        Me.cnm_RhmHori.Image = CType(resources.GetObject("cnm_RhmHori.Image"), System.Drawing.Image)
        Me.cnm_RhmHori.Name = "cnm_RhmHori"
        Me.cnm_RhmHori.Size = New System.Drawing.Size(281, 22)
        Me.cnm_RhmHori.Text = "Horizontalen Bereich zuschneiden"
        Me.cnm_RhmHori.ToolTipText = "Horizontalen Bereich entsprechend Auswahlrahmenhöhe ausschneiden und Rest zusamme" & _
            "nführen"
        '
        'cnm_RhmVert
        '
        Me.cnm_RhmVert.Image = CType(resources.GetObject("cnm_RhmVert.Image"), System.Drawing.Image)
        Me.cnm_RhmVert.Name = "cnm_RhmVert"
        Me.cnm_RhmVert.Size = New System.Drawing.Size(281, 22)
        Me.cnm_RhmVert.Text = "Vertikalen Bereich zuschneiden"
        Me.cnm_RhmVert.ToolTipText = "Vertikalen Bereich entsprechend Auswahlrahmenbreite ausschneiden und Rest zusamme" & _
            "nführen"
        '
        'cnm_Mag
        '
        Me.cnm_Mag.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cnm_MagRand, Me.cnm_MagEcke})
        Me.cnm_Mag.Name = "cnm_Mag"
        Me.cnm_Mag.Size = New System.Drawing.Size(239, 22)
        Me.cnm_Mag.Text = "Magnete"
        '
        'cnm_MagRand
        '
        Me.cnm_MagRand.CheckOnClick = True
        Me.cnm_MagRand.Image = CType(resources.GetObject("cnm_MagRand.Image"), System.Drawing.Image)
        Me.cnm_MagRand.Name = "cnm_MagRand"
        Me.cnm_MagRand.Size = New System.Drawing.Size(269, 22)
        Me.cnm_MagRand.Text = "Randmagnet aktivieren/deaktivieren"
        Me.cnm_MagRand.ToolTipText = "Randmagnet aktiv/inaktiv zur Fixierung auf Grafikrand (Taste 'R')"
        '
        'cnm_MagEcke
        '
        Me.cnm_MagEcke.CheckOnClick = True
        Me.cnm_MagEcke.Image = CType(resources.GetObject("cnm_MagEcke.Image"), System.Drawing.Image)
        Me.cnm_MagEcke.Name = "cnm_MagEcke"
        Me.cnm_MagEcke.Size = New System.Drawing.Size(269, 22)
        Me.cnm_MagEcke.Text = "Eckenmagnet aktivieren/deaktivieren"
        Me.cnm_MagEcke.ToolTipText = "Eckenmagnet aktiv/inaktiv zur Fixierung auf Grafikecke (Taste 'E')"
        '
        'cnm_Sep5
        '
        Me.cnm_Sep5.Name = "cnm_Sep5"
        Me.cnm_Sep5.Size = New System.Drawing.Size(236, 6)
        '
        'cnm_SpUnter
        '
        Me.cnm_SpUnter.Image = CType(resources.GetObject("cnm_SpUnter.Image"), System.Drawing.Image)
        Me.cnm_SpUnter.Name = "cnm_SpUnter"
        Me.cnm_SpUnter.Size = New System.Drawing.Size(239, 22)
        Me.cnm_SpUnter.Text = "Speichern &unter..."
        Me.cnm_SpUnter.ToolTipText = "Aktuelle Grafik unter neuem Namen, in anderem Verzeichnis oder in anderem Grafikf" & _
            "ormat speichern"
        '
        'cnm_SpRhm
        '
        Me.cnm_SpRhm.Image = CType(resources.GetObject("cnm_SpRhm.Image"), System.Drawing.Image)
        Me.cnm_SpRhm.Name = "cnm_SpRhm"
        Me.cnm_SpRhm.Size = New System.Drawing.Size(239, 22)
        Me.cnm_SpRhm.Text = "&Auswahl speichern..."
        Me.cnm_SpRhm.ToolTipText = "Inhalt des Auswahlrahmens speichern"
        '
        'tab_1
        '
        Me.tab_1.Controls.Add(Me.pnl_pic)
        Me.tab_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tab_1.Location = New System.Drawing.Point(4, 23)
        Me.tab_1.Name = "tab_1"
        Me.tab_1.Size = New System.Drawing.Size(812, 205)
        Me.tab_1.TabIndex = 2
        Me.tab_1.Text = "000"
        Me.tab_1.UseVisualStyleBackColor = True
        '
        'pnl_pic
        '
        Me.pnl_pic.AutoScroll = True
        Me.pnl_pic.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_pic.Location = New System.Drawing.Point(0, 0)
        Me.pnl_pic.Name = "pnl_pic"
        Me.pnl_pic.Size = New System.Drawing.Size(812, 205)
        Me.pnl_pic.TabIndex = 0
        '
        'tab_Neu
        '
        Me.tab_Neu.ImageIndex = 0
        Me.tab_Neu.Location = New System.Drawing.Point(4, 23)
        Me.tab_Neu.Name = "tab_Neu"
        Me.tab_Neu.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_Neu.Size = New System.Drawing.Size(812, 205)
        Me.tab_Neu.TabIndex = 1
        Me.tab_Neu.Tag = "NEU"
        Me.tab_Neu.ToolTipText = "Neues Register für neue Grafik erstellen [Strg]+[T]"
        Me.tab_Neu.UseVisualStyleBackColor = True
        '
        'imgL
        '
        Me.imgL.ImageStream = CType(resources.GetObject("imgL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgL.TransparentColor = System.Drawing.Color.Transparent
        Me.imgL.Images.SetKeyName(0, "tab_Neu.png")
        Me.imgL.Images.SetKeyName(1, "tab_Loesch.png")
        '
        'mnu__Std
        '
        Me.mnu__Std.Dock = System.Windows.Forms.DockStyle.None
        Me.mnu__Std.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Datei, Me.mnu_Bearbeiten, Me.mnu_Screenshot, Me.mnu_Ansicht, Me.mnu_Grafik, Me.mnu_Objekt, Me.mnu_Extras, Me.mnu_Hilfe})
        Me.mnu__Std.Location = New System.Drawing.Point(0, 0)
        Me.mnu__Std.Name = "mnu__Std"
        Me.mnu__Std.Size = New System.Drawing.Size(844, 24)
        Me.mnu__Std.TabIndex = 0
        Me.mnu__Std.Text = "MenuStrip1"
        '
        'mnu_Datei
        '
        Me.mnu_Datei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_DatOeff, Me.mnu_DatSpeich, Me.mnu_DatSpeichUnt, Me.mnu_DatSpeichAlle, Me.mnu_DatSpeichRhm, Me.mnu_DatSep1, Me.mnu_DatLoeschReg, Me.mnu_DatLoeschGraf, Me.mnu_DatLoeschAlle, Me.mnu_DatNeuReg, Me.mnu_DatMarkAlle, Me.mnu_DatSep2, Me.mnu_DatDruck, Me.mnu_DatSeiteEinr, Me.mnu_DatSeiteVorsch, Me.mnu_DatSep3, Me.mnu_DatBeenden})
        Me.mnu_Datei.Name = "mnu_Datei"
        Me.mnu_Datei.Size = New System.Drawing.Size(46, 20)
        Me.mnu_Datei.Text = "&Datei"
        '
        'mnu_DatOeff
        '
        Me.mnu_DatOeff.Image = CType(resources.GetObject("mnu_DatOeff.Image"), System.Drawing.Image)
        Me.mnu_DatOeff.Name = "mnu_DatOeff"
        Me.mnu_DatOeff.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnu_DatOeff.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatOeff.Text = "Ö&ffnen..."
        Me.mnu_DatOeff.ToolTipText = "Vorhandene Grafikatei öffnen und darstellen"
        '
        'mnu_DatSpeich
        '
        Me.mnu_DatSpeich.Image = CType(resources.GetObject("mnu_DatSpeich.Image"), System.Drawing.Image)
        Me.mnu_DatSpeich.Name = "mnu_DatSpeich"
        Me.mnu_DatSpeich.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnu_DatSpeich.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatSpeich.Text = "&Speichern..."
        Me.mnu_DatSpeich.ToolTipText = "Aktuelle Grafik speichern"
        '
        'mnu_DatSpeichUnt
        '
        Me.mnu_DatSpeichUnt.Image = CType(resources.GetObject("mnu_DatSpeichUnt.Image"), System.Drawing.Image)
        Me.mnu_DatSpeichUnt.Name = "mnu_DatSpeichUnt"
        Me.mnu_DatSpeichUnt.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnu_DatSpeichUnt.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatSpeichUnt.Text = "Speichern &unter..."
        Me.mnu_DatSpeichUnt.ToolTipText = "Aktuelle Grafik unter neuem Namen, in anderem Verzeichnis oder in anderem Grafikf" & _
            "ormat speichern"
        '
        'mnu_DatSpeichAlle
        '
        Me.mnu_DatSpeichAlle.Image = CType(resources.GetObject("mnu_DatSpeichAlle.Image"), System.Drawing.Image)
        Me.mnu_DatSpeichAlle.Name = "mnu_DatSpeichAlle"
        Me.mnu_DatSpeichAlle.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatSpeichAlle.Text = "Alle Spei&chern unter..."
        Me.mnu_DatSpeichAlle.ToolTipText = "Alle Grafiken unter neuem Namen, in anderem Verzeichnis oder in anderem Grafikfor" & _
            "mat speichern"
        '
        'mnu_DatSpeichRhm
        '
        Me.mnu_DatSpeichRhm.Image = CType(resources.GetObject("mnu_DatSpeichRhm.Image"), System.Drawing.Image)
        Me.mnu_DatSpeichRhm.Name = "mnu_DatSpeichRhm"
        Me.mnu_DatSpeichRhm.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatSpeichRhm.Text = "&Auswahl speichern..."
        Me.mnu_DatSpeichRhm.ToolTipText = "Inhalt des Auswahlrahmens speichern"
        '
        'mnu_DatSep1
        '
        Me.mnu_DatSep1.Name = "mnu_DatSep1"
        Me.mnu_DatSep1.Size = New System.Drawing.Size(288, 6)
        '
        'mnu_DatLoeschReg
        '
        Me.mnu_DatLoeschReg.Name = "mnu_DatLoeschReg"
        Me.mnu_DatLoeschReg.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatLoeschReg.Text = "Aktuelles &Register inkl. Grafik löschen"
        Me.mnu_DatLoeschReg.ToolTipText = "Aktuelles Register (bis auf '000') mit Grafik aus Anzeige entfernen"
        '
        'mnu_DatLoeschGraf
        '
        Me.mnu_DatLoeschGraf.Name = "mnu_DatLoeschGraf"
        Me.mnu_DatLoeschGraf.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatLoeschGraf.Text = "Aktuelle &Grafik löschen"
        Me.mnu_DatLoeschGraf.ToolTipText = "Grafik im aktuellen Register löschen"
        '
        'mnu_DatLoeschAlle
        '
        Me.mnu_DatLoeschAlle.Name = "mnu_DatLoeschAlle"
        Me.mnu_DatLoeschAlle.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatLoeschAlle.Text = "Alle Regi&ster inkl. Grafiken löschen"
        Me.mnu_DatLoeschAlle.ToolTipText = "Alle angezeigten Register (bis auf '000') inkl. Grafiken aus Anzeigen entfernen"
        '
        'mnu_DatNeuReg
        '
        Me.mnu_DatNeuReg.Image = CType(resources.GetObject("mnu_DatNeuReg.Image"), System.Drawing.Image)
        Me.mnu_DatNeuReg.Name = "mnu_DatNeuReg"
        Me.mnu_DatNeuReg.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnu_DatNeuReg.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatNeuReg.Text = "&Neues leeres Register erstellen"
        Me.mnu_DatNeuReg.ToolTipText = "Neue Registerkarte für neue Grafik erstellen"
        '
        'mnu_DatMarkAlle
        '
        Me.mnu_DatMarkAlle.Name = "mnu_DatMarkAlle"
        Me.mnu_DatMarkAlle.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnu_DatMarkAlle.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatMarkAlle.Text = "Alle Register &markieren"
        '
        'mnu_DatSep2
        '
        Me.mnu_DatSep2.Name = "mnu_DatSep2"
        Me.mnu_DatSep2.Size = New System.Drawing.Size(288, 6)
        '
        'mnu_DatDruck
        '
        Me.mnu_DatDruck.Image = CType(resources.GetObject("mnu_DatDruck.Image"), System.Drawing.Image)
        Me.mnu_DatDruck.Name = "mnu_DatDruck"
        Me.mnu_DatDruck.ShortcutKeyDisplayString = ""
        Me.mnu_DatDruck.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnu_DatDruck.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatDruck.Text = "&Drucken..."
        Me.mnu_DatDruck.ToolTipText = "Aktuelle Grafik drucken"
        '
        'mnu_DatSeiteEinr
        '
        Me.mnu_DatSeiteEinr.Image = CType(resources.GetObject("mnu_DatSeiteEinr.Image"), System.Drawing.Image)
        Me.mnu_DatSeiteEinr.Name = "mnu_DatSeiteEinr"
        Me.mnu_DatSeiteEinr.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatSeiteEinr.Text = "S&eite einrichten..."
        Me.mnu_DatSeiteEinr.ToolTipText = "Seite für Druck einrichten (Format, Ränder)"
        '
        'mnu_DatSeiteVorsch
        '
        Me.mnu_DatSeiteVorsch.Image = CType(resources.GetObject("mnu_DatSeiteVorsch.Image"), System.Drawing.Image)
        Me.mnu_DatSeiteVorsch.Name = "mnu_DatSeiteVorsch"
        Me.mnu_DatSeiteVorsch.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatSeiteVorsch.Text = "Seiten&vorschau..."
        Me.mnu_DatSeiteVorsch.ToolTipText = "Seitenvorschau (Druckeinstellungen berücksichtigt)"
        '
        'mnu_DatSep3
        '
        Me.mnu_DatSep3.Name = "mnu_DatSep3"
        Me.mnu_DatSep3.Size = New System.Drawing.Size(288, 6)
        '
        'mnu_DatBeenden
        '
        Me.mnu_DatBeenden.Name = "mnu_DatBeenden"
        Me.mnu_DatBeenden.Size = New System.Drawing.Size(291, 22)
        Me.mnu_DatBeenden.Text = "&Beenden"
        Me.mnu_DatBeenden.ToolTipText = "Programm beenden"
        '
        'mnu_Bearbeiten
        '
        Me.mnu_Bearbeiten.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_BearbRueckgaengig, Me.mnu_BearbWiederholen, Me.mnu_BearbSep1, Me.mnu_BearbAusschn, Me.mnu_BearbKopie, Me.mnu_BearbEinf, Me.mnu_BearbSep2, Me.mnu_ScrRb, Me.mnu_ScrMag, Me.mnu_ScrBereichLinie})
        Me.mnu_Bearbeiten.Name = "mnu_Bearbeiten"
        Me.mnu_Bearbeiten.Size = New System.Drawing.Size(75, 20)
        Me.mnu_Bearbeiten.Text = "&Bearbeiten"
        '
        'mnu_BearbRueckgaengig
        '
        Me.mnu_BearbRueckgaengig.Image = CType(resources.GetObject("mnu_BearbRueckgaengig.Image"), System.Drawing.Image)
        Me.mnu_BearbRueckgaengig.Name = "mnu_BearbRueckgaengig"
        Me.mnu_BearbRueckgaengig.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnu_BearbRueckgaengig.Size = New System.Drawing.Size(210, 22)
        Me.mnu_BearbRueckgaengig.Text = "&Rückgängig"
        '
        'mnu_BearbWiederholen
        '
        Me.mnu_BearbWiederholen.Image = CType(resources.GetObject("mnu_BearbWiederholen.Image"), System.Drawing.Image)
        Me.mnu_BearbWiederholen.Name = "mnu_BearbWiederholen"
        Me.mnu_BearbWiederholen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnu_BearbWiederholen.Size = New System.Drawing.Size(210, 22)
        Me.mnu_BearbWiederholen.Text = "&Wiederherstellen"
        '
        'mnu_BearbSep1
        '
        Me.mnu_BearbSep1.Name = "mnu_BearbSep1"
        Me.mnu_BearbSep1.Size = New System.Drawing.Size(207, 6)
        '
        'mnu_BearbAusschn
        '
        Me.mnu_BearbAusschn.Image = CType(resources.GetObject("mnu_BearbAusschn.Image"), System.Drawing.Image)
        Me.mnu_BearbAusschn.Name = "mnu_BearbAusschn"
        Me.mnu_BearbAusschn.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnu_BearbAusschn.Size = New System.Drawing.Size(210, 22)
        Me.mnu_BearbAusschn.Text = "&Ausschneiden"
        Me.mnu_BearbAusschn.ToolTipText = "Aktuelle Grafik ausschneiden, d.h. löschen und in Zwischenablage kopieren"
        '
        'mnu_BearbKopie
        '
        Me.mnu_BearbKopie.Image = CType(resources.GetObject("mnu_BearbKopie.Image"), System.Drawing.Image)
        Me.mnu_BearbKopie.Name = "mnu_BearbKopie"
        Me.mnu_BearbKopie.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnu_BearbKopie.Size = New System.Drawing.Size(210, 22)
        Me.mnu_BearbKopie.Text = "&Kopieren"
        Me.mnu_BearbKopie.ToolTipText = "Aktuelle Grafik/Rahmeninhalt in Zwischenablage kopieren"
        '
        'mnu_BearbEinf
        '
        Me.mnu_BearbEinf.Image = CType(resources.GetObject("mnu_BearbEinf.Image"), System.Drawing.Image)
        Me.mnu_BearbEinf.Name = "mnu_BearbEinf"
        Me.mnu_BearbEinf.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnu_BearbEinf.Size = New System.Drawing.Size(210, 22)
        Me.mnu_BearbEinf.Text = "&Einfügen"
        Me.mnu_BearbEinf.ToolTipText = "Grafik aus Zwischenablage einfügen"
        '
        'mnu_BearbSep2
        '
        Me.mnu_BearbSep2.Name = "mnu_BearbSep2"
        Me.mnu_BearbSep2.Size = New System.Drawing.Size(207, 6)
        '
        'mnu_ScrRb
        '
        Me.mnu_ScrRb.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ScrRbRhm, Me.mnu_ScrRbAusschn, Me.mnu_ScrRbTab, Me.mnu_ScrRbHori, Me.mnu_ScrRbVert})
        Me.mnu_ScrRb.Name = "mnu_ScrRb"
        Me.mnu_ScrRb.Size = New System.Drawing.Size(210, 22)
        Me.mnu_ScrRb.Text = "Aus&wahl"
        '
        'mnu_ScrRbRhm
        '
        Me.mnu_ScrRbRhm.CheckOnClick = True
        Me.mnu_ScrRbRhm.Image = CType(resources.GetObject("mnu_ScrRbRhm.Image"), System.Drawing.Image)
        Me.mnu_ScrRbRhm.Name = "mnu_ScrRbRhm"
        Me.mnu_ScrRbRhm.Size = New System.Drawing.Size(300, 22)
        Me.mnu_ScrRbRhm.Text = "Rahmenan&zeige aktivieren/deaktivieren [A]"
        Me.mnu_ScrRbRhm.ToolTipText = "Erstellung Auswahl aktivieren/deaktivieren [A]"
        '
        'mnu_ScrRbAusschn
        '
        Me.mnu_ScrRbAusschn.Image = CType(resources.GetObject("mnu_ScrRbAusschn.Image"), System.Drawing.Image)
        Me.mnu_ScrRbAusschn.Name = "mnu_ScrRbAusschn"
        Me.mnu_ScrRbAusschn.Size = New System.Drawing.Size(300, 22)
        Me.mnu_ScrRbAusschn.Text = "&Grafik zuschneiden [C]"
        Me.mnu_ScrRbAusschn.ToolTipText = "Inhalt der Auswahl als neue Grafik definieren [C]"
        '
        'mnu_ScrRbTab
        '
        Me.mnu_ScrRbTab.Image = CType(resources.GetObject("mnu_ScrRbTab.Image"), System.Drawing.Image)
        Me.mnu_ScrRbTab.Name = "mnu_ScrRbTab"
        Me.mnu_ScrRbTab.Size = New System.Drawing.Size(300, 22)
        Me.mnu_ScrRbTab.Text = "In neues &Register kopieren"
        Me.mnu_ScrRbTab.ToolTipText = "Inhalt der Auswahl in neues Register  übernehmen"
        '
        'mnu_ScrRbHori
        '
        Me.mnu_ScrRbHori.Image = CType(resources.GetObject("mnu_ScrRbHori.Image"), System.Drawing.Image)
        Me.mnu_ScrRbHori.Name = "mnu_ScrRbHori"
        Me.mnu_ScrRbHori.Size = New System.Drawing.Size(300, 22)
        Me.mnu_ScrRbHori.Text = "&Horizontalen Bereich ausschneiden [H]"
        Me.mnu_ScrRbHori.ToolTipText = "Horizontalen Bereich entsprechend Auswahlrahmenhöhe ausschneiden und Rest zusamme" & _
            "nführen [H]"
        '
        'mnu_ScrRbVert
        '
        Me.mnu_ScrRbVert.Image = CType(resources.GetObject("mnu_ScrRbVert.Image"), System.Drawing.Image)
        Me.mnu_ScrRbVert.Name = "mnu_ScrRbVert"
        Me.mnu_ScrRbVert.Size = New System.Drawing.Size(300, 22)
        Me.mnu_ScrRbVert.Text = "&Vertikalen Bereich ausschneiden [V]"
        Me.mnu_ScrRbVert.ToolTipText = "Vertikalen Bereich entsprechend Auswahlrahmenbreite ausschneiden und Rest zusamme" & _
            "nführen [V]"
        '
        'mnu_ScrMag
        '
        Me.mnu_ScrMag.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ScrMagRand, Me.mnu_ScrMagEcke})
        Me.mnu_ScrMag.Name = "mnu_ScrMag"
        Me.mnu_ScrMag.Size = New System.Drawing.Size(210, 22)
        Me.mnu_ScrMag.Text = "&Magnete"
        '
        'mnu_ScrMagRand
        '
        Me.mnu_ScrMagRand.CheckOnClick = True
        Me.mnu_ScrMagRand.Image = CType(resources.GetObject("mnu_ScrMagRand.Image"), System.Drawing.Image)
        Me.mnu_ScrMagRand.Name = "mnu_ScrMagRand"
        Me.mnu_ScrMagRand.Size = New System.Drawing.Size(269, 22)
        Me.mnu_ScrMagRand.Text = "&Randmagnet aktivieren/deaktivieren"
        Me.mnu_ScrMagRand.ToolTipText = "Randmagnet aktiv/inaktiv zur Fixierung auf Grafikrand [R]"
        '
        'mnu_ScrMagEcke
        '
        Me.mnu_ScrMagEcke.CheckOnClick = True
        Me.mnu_ScrMagEcke.Image = CType(resources.GetObject("mnu_ScrMagEcke.Image"), System.Drawing.Image)
        Me.mnu_ScrMagEcke.Name = "mnu_ScrMagEcke"
        Me.mnu_ScrMagEcke.Size = New System.Drawing.Size(269, 22)
        Me.mnu_ScrMagEcke.Text = "&Eckenmagnet aktivieren/deaktivieren"
        Me.mnu_ScrMagEcke.ToolTipText = "Eckenmagnet aktiv/inaktiv zur Fixierung auf Grafikecke [E]"
        '
        'mnu_ScrBereichLinie
        '
        Me.mnu_ScrBereichLinie.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ScrBereichLinieEinst, Me.mnu_ScrBereichLinieOhneBer, Me.mnu_ScrBereichLinieKeine, Me.mnu_ScrBereichLinieLinear, Me.mnu_ScrBereichLinieStri, Me.mnu_ScrBereichLiniePunkt, Me.mnu_ScrBereichLinieStriPu, Me.mnu_ScrBereichLinieZacke, Me.mnu_ScrBereichLinieWelle})
        Me.mnu_ScrBereichLinie.Name = "mnu_ScrBereichLinie"
        Me.mnu_ScrBereichLinie.Size = New System.Drawing.Size(210, 22)
        Me.mnu_ScrBereichLinie.Text = "Auswahl&bereich und Linie"
        '
        'mnu_ScrBereichLinieEinst
        '
        Me.mnu_ScrBereichLinieEinst.Name = "mnu_ScrBereichLinieEinst"
        Me.mnu_ScrBereichLinieEinst.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLinieEinst.Text = "&Einstellungen..."
        Me.mnu_ScrBereichLinieEinst.ToolTipText = "Einstellungen für die Bruchkante definieren"
        '
        'mnu_ScrBereichLinieOhneBer
        '
        Me.mnu_ScrBereichLinieOhneBer.Image = CType(resources.GetObject("mnu_ScrBereichLinieOhneBer.Image"), System.Drawing.Image)
        Me.mnu_ScrBereichLinieOhneBer.Name = "mnu_ScrBereichLinieOhneBer"
        Me.mnu_ScrBereichLinieOhneBer.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLinieOhneBer.Text = "&Ohne Bereich und Linie"
        Me.mnu_ScrBereichLinieOhneBer.ToolTipText = "Ausschnittsenden ohne Unterbrechung und Linie zusammenführen"
        '
        'mnu_ScrBereichLinieKeine
        '
        Me.mnu_ScrBereichLinieKeine.Image = CType(resources.GetObject("mnu_ScrBereichLinieKeine.Image"), System.Drawing.Image)
        Me.mnu_ScrBereichLinieKeine.Name = "mnu_ScrBereichLinieKeine"
        Me.mnu_ScrBereichLinieKeine.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLinieKeine.Text = "&Keine Linie"
        Me.mnu_ScrBereichLinieKeine.ToolTipText = "Ausschnittsenden mit Unterbrechung aber ohne Bruchkante zusammenführen"
        '
        'mnu_ScrBereichLinieLinear
        '
        Me.mnu_ScrBereichLinieLinear.Image = CType(resources.GetObject("mnu_ScrBereichLinieLinear.Image"), System.Drawing.Image)
        Me.mnu_ScrBereichLinieLinear.Name = "mnu_ScrBereichLinieLinear"
        Me.mnu_ScrBereichLinieLinear.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLinieLinear.Text = "&Durchgehende Linie"
        Me.mnu_ScrBereichLinieLinear.ToolTipText = "Ausschnittsenden mit Unterbrechung und durchgehender Bruchkante zusammenführen"
        '
        'mnu_ScrBereichLinieStri
        '
        Me.mnu_ScrBereichLinieStri.Image = CType(resources.GetObject("mnu_ScrBereichLinieStri.Image"), System.Drawing.Image)
        Me.mnu_ScrBereichLinieStri.Name = "mnu_ScrBereichLinieStri"
        Me.mnu_ScrBereichLinieStri.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLinieStri.Text = "Ge&strichelte Linie"
        Me.mnu_ScrBereichLinieStri.ToolTipText = "Ausschnittsenden mit Unterbrechung und gestrichelter Bruchkante zusammenführen"
        '
        'mnu_ScrBereichLiniePunkt
        '
        Me.mnu_ScrBereichLiniePunkt.Image = CType(resources.GetObject("mnu_ScrBereichLiniePunkt.Image"), System.Drawing.Image)
        Me.mnu_ScrBereichLiniePunkt.Name = "mnu_ScrBereichLiniePunkt"
        Me.mnu_ScrBereichLiniePunkt.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLiniePunkt.Text = "Ge&punktete Linie"
        Me.mnu_ScrBereichLiniePunkt.ToolTipText = "Ausschnittsenden mit Unterbrechung und gepunkteter Bruchkante zusammenführen"
        '
        'mnu_ScrBereichLinieStriPu
        '
        Me.mnu_ScrBereichLinieStriPu.Image = CType(resources.GetObject("mnu_ScrBereichLinieStriPu.Image"), System.Drawing.Image)
        Me.mnu_ScrBereichLinieStriPu.Name = "mnu_ScrBereichLinieStriPu"
        Me.mnu_ScrBereichLinieStriPu.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLinieStriPu.Text = "St&richpunktierte Linie"
        Me.mnu_ScrBereichLinieStriPu.ToolTipText = "Ausschnittsenden mit Unterbrechung und strichpunktierter Bruchkante zusammenführe" & _
            "n"
        '
        'mnu_ScrBereichLinieZacke
        '
        Me.mnu_ScrBereichLinieZacke.Image = CType(resources.GetObject("mnu_ScrBereichLinieZacke.Image"), System.Drawing.Image)
        Me.mnu_ScrBereichLinieZacke.Name = "mnu_ScrBereichLinieZacke"
        Me.mnu_ScrBereichLinieZacke.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLinieZacke.Text = "Ge&zackte Linie"
        Me.mnu_ScrBereichLinieZacke.ToolTipText = "Ausschnittsenden mit Unterbrechung und gezackter Bruchkante zusammenführen"
        '
        'mnu_ScrBereichLinieWelle
        '
        Me.mnu_ScrBereichLinieWelle.Image = CType(resources.GetObject("mnu_ScrBereichLinieWelle.Image"), System.Drawing.Image)
        Me.mnu_ScrBereichLinieWelle.Name = "mnu_ScrBereichLinieWelle"
        Me.mnu_ScrBereichLinieWelle.Size = New System.Drawing.Size(197, 22)
        Me.mnu_ScrBereichLinieWelle.Text = "Ge&wellte Linie"
        Me.mnu_ScrBereichLinieWelle.ToolTipText = "Ausschnittsenden mit Unterbrechung und gewellter Bruchkante zusammenführen"
        '
        'mnu_Screenshot
        '
        Me.mnu_Screenshot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ScrAusfuehren, Me.mnu_ScrArt, Me.mnu_ScrOpt})
        Me.mnu_Screenshot.Name = "mnu_Screenshot"
        Me.mnu_Screenshot.Size = New System.Drawing.Size(77, 20)
        Me.mnu_Screenshot.Text = "&Screenshot"
        '
        'mnu_ScrAusfuehren
        '
        Me.mnu_ScrAusfuehren.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mnu_ScrAusfuehren.Image = CType(resources.GetObject("mnu_ScrAusfuehren.Image"), System.Drawing.Image)
        Me.mnu_ScrAusfuehren.Name = "mnu_ScrAusfuehren"
        Me.mnu_ScrAusfuehren.Size = New System.Drawing.Size(266, 22)
        Me.mnu_ScrAusfuehren.Text = "&Screenshot starten"
        Me.mnu_ScrAusfuehren.ToolTipText = "Screenshot entsprechend der gewählten Screenshot-Art ausführen"
        '
        'mnu_ScrArt
        '
        Me.mnu_ScrArt.Name = "mnu_ScrArt"
        Me.mnu_ScrArt.Size = New System.Drawing.Size(266, 22)
        Me.mnu_ScrArt.Text = "&Screenshot-Art festlegen..."
        Me.mnu_ScrArt.ToolTipText = "Screenshot-Art definieren (Bildschirm, Fenster, Bereich, Element)"
        '
        'mnu_ScrOpt
        '
        Me.mnu_ScrOpt.Image = CType(resources.GetObject("mnu_ScrOpt.Image"), System.Drawing.Image)
        Me.mnu_ScrOpt.Name = "mnu_ScrOpt"
        Me.mnu_ScrOpt.Size = New System.Drawing.Size(266, 22)
        Me.mnu_ScrOpt.Text = "&Optionen für Screenshot verwalten..."
        Me.mnu_ScrOpt.ToolTipText = "Optionen Screenshot verwalten (Cursor, Countdown)"
        '
        'mnu_Ansicht
        '
        Me.mnu_Ansicht.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AnsSymb, Me.mnu_AnsMini, Me.mnu_AnsSep1, Me.mnu_ScrZEinpAkt, Me.mnu_ScrZoom, Me.mnu_ScrZoomEinpAuto, Me.mnu_AnsGitter, Me.mnu_AnsLupe, Me.mnu_AnsSep2, Me.mnu_AnsInfobereich, Me.mnu_AnsCursorHand, Me.mnu_AnsAkt})
        Me.mnu_Ansicht.Name = "mnu_Ansicht"
        Me.mnu_Ansicht.Size = New System.Drawing.Size(59, 20)
        Me.mnu_Ansicht.Text = "&Ansicht"
        '
        'mnu_AnsSymb
        '
        Me.mnu_AnsSymb.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AnsSymbStd, Me.mnu_AnsSymbAns, Me.mnu_AnsSymbGraf, Me.mnu_AnsSymbRhm})
        Me.mnu_AnsSymb.Name = "mnu_AnsSymb"
        Me.mnu_AnsSymb.Size = New System.Drawing.Size(262, 22)
        Me.mnu_AnsSymb.Text = "&Symbolleisten"
        '
        'mnu_AnsSymbStd
        '
        Me.mnu_AnsSymbStd.Checked = True
        Me.mnu_AnsSymbStd.CheckOnClick = True
        Me.mnu_AnsSymbStd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_AnsSymbStd.Name = "mnu_AnsSymbStd"
        Me.mnu_AnsSymbStd.Size = New System.Drawing.Size(169, 22)
        Me.mnu_AnsSymbStd.Text = "&Standard"
        Me.mnu_AnsSymbStd.ToolTipText = "Symbolleiste mit Standardfunktionen ein-/ausblenden"
        '
        'mnu_AnsSymbAns
        '
        Me.mnu_AnsSymbAns.Checked = True
        Me.mnu_AnsSymbAns.CheckOnClick = True
        Me.mnu_AnsSymbAns.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_AnsSymbAns.Name = "mnu_AnsSymbAns"
        Me.mnu_AnsSymbAns.Size = New System.Drawing.Size(169, 22)
        Me.mnu_AnsSymbAns.Text = "A&nsicht"
        Me.mnu_AnsSymbAns.ToolTipText = "Symbolleiste mit Einstellungen zur Ansicht ein-/ausblenden"
        '
        'mnu_AnsSymbGraf
        '
        Me.mnu_AnsSymbGraf.Checked = True
        Me.mnu_AnsSymbGraf.CheckOnClick = True
        Me.mnu_AnsSymbGraf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_AnsSymbGraf.Name = "mnu_AnsSymbGraf"
        Me.mnu_AnsSymbGraf.Size = New System.Drawing.Size(169, 22)
        Me.mnu_AnsSymbGraf.Text = "&Grafikbearbeitung"
        Me.mnu_AnsSymbGraf.ToolTipText = "Symbolleiste zur Grafikbearbeitung ein-/ausblenden"
        '
        'mnu_AnsSymbRhm
        '
        Me.mnu_AnsSymbRhm.Checked = True
        Me.mnu_AnsSymbRhm.CheckOnClick = True
        Me.mnu_AnsSymbRhm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_AnsSymbRhm.Name = "mnu_AnsSymbRhm"
        Me.mnu_AnsSymbRhm.Size = New System.Drawing.Size(169, 22)
        Me.mnu_AnsSymbRhm.Text = "&Auswahlrahmen"
        Me.mnu_AnsSymbRhm.ToolTipText = "Symbolleiste zu Auswahlrahmen ein-/ausblenden"
        '
        'mnu_AnsMini
        '
        Me.mnu_AnsMini.CheckOnClick = True
        Me.mnu_AnsMini.Name = "mnu_AnsMini"
        Me.mnu_AnsMini.Size = New System.Drawing.Size(262, 22)
        Me.mnu_AnsMini.Text = "&Bedienelemente minimieren"
        Me.mnu_AnsMini.ToolTipText = "Fensterbereiche zur Screenshotverwaltung und Lupe (sofern aktiviert) ausblenden"
        '
        'mnu_AnsSep1
        '
        Me.mnu_AnsSep1.Name = "mnu_AnsSep1"
        Me.mnu_AnsSep1.Size = New System.Drawing.Size(259, 6)
        '
        'mnu_ScrZEinpAkt
        '
        Me.mnu_ScrZEinpAkt.Image = CType(resources.GetObject("mnu_ScrZEinpAkt.Image"), System.Drawing.Image)
        Me.mnu_ScrZEinpAkt.Name = "mnu_ScrZEinpAkt"
        Me.mnu_ScrZEinpAkt.Size = New System.Drawing.Size(262, 22)
        Me.mnu_ScrZEinpAkt.Text = "&Einpassen in akt. Fenster"
        Me.mnu_ScrZEinpAkt.ToolTipText = "Grafik optimal in aktuelle Fenstergröße einpassen"
        '
        'mnu_ScrZoom
        '
        Me.mnu_ScrZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ScrZ0025, Me.mnu_ScrZ0050, Me.mnu_ScrZ0075, Me.mnu_ScrZ0100, Me.mnu_ScrZ0150, Me.mnu_ScrZ0200, Me.mnu_ScrZ0300, Me.mnu_ScrZ0500, Me.mnu_ScrZ0750, Me.mnu_ScrZ1000})
        Me.mnu_ScrZoom.Name = "mnu_ScrZoom"
        Me.mnu_ScrZoom.Size = New System.Drawing.Size(262, 22)
        Me.mnu_ScrZoom.Text = "&Zoom"
        '
        'mnu_ScrZ0025
        '
        Me.mnu_ScrZ0025.Name = "mnu_ScrZ0025"
        Me.mnu_ScrZ0025.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0025.Text = "25%"
        '
        'mnu_ScrZ0050
        '
        Me.mnu_ScrZ0050.Name = "mnu_ScrZ0050"
        Me.mnu_ScrZ0050.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0050.Text = "50%"
        '
        'mnu_ScrZ0075
        '
        Me.mnu_ScrZ0075.Name = "mnu_ScrZ0075"
        Me.mnu_ScrZ0075.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0075.Text = "75%"
        '
        'mnu_ScrZ0100
        '
        Me.mnu_ScrZ0100.Name = "mnu_ScrZ0100"
        Me.mnu_ScrZ0100.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0100.Text = "100%"
        '
        'mnu_ScrZ0150
        '
        Me.mnu_ScrZ0150.Name = "mnu_ScrZ0150"
        Me.mnu_ScrZ0150.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0150.Text = "150%"
        '
        'mnu_ScrZ0200
        '
        Me.mnu_ScrZ0200.Name = "mnu_ScrZ0200"
        Me.mnu_ScrZ0200.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0200.Text = "200%"
        '
        'mnu_ScrZ0300
        '
        Me.mnu_ScrZ0300.Name = "mnu_ScrZ0300"
        Me.mnu_ScrZ0300.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0300.Text = "300%"
        '
        'mnu_ScrZ0500
        '
        Me.mnu_ScrZ0500.Name = "mnu_ScrZ0500"
        Me.mnu_ScrZ0500.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0500.Text = "500%"
        '
        'mnu_ScrZ0750
        '
        Me.mnu_ScrZ0750.Name = "mnu_ScrZ0750"
        Me.mnu_ScrZ0750.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ0750.Text = "750%"
        '
        'mnu_ScrZ1000
        '
        Me.mnu_ScrZ1000.Name = "mnu_ScrZ1000"
        Me.mnu_ScrZ1000.Size = New System.Drawing.Size(108, 22)
        Me.mnu_ScrZ1000.Text = "1000%"
        '
        'mnu_ScrZoomEinpAuto
        '
        Me.mnu_ScrZoomEinpAuto.CheckOnClick = True
        Me.mnu_ScrZoomEinpAuto.Image = CType(resources.GetObject("mnu_ScrZoomEinpAuto.Image"), System.Drawing.Image)
        Me.mnu_ScrZoomEinpAuto.Name = "mnu_ScrZoomEinpAuto"
        Me.mnu_ScrZoomEinpAuto.Size = New System.Drawing.Size(262, 22)
        Me.mnu_ScrZoomEinpAuto.Text = "Grafik autom. einpassen"
        Me.mnu_ScrZoomEinpAuto.ToolTipText = "Grafik automatisch optimal in Fenster einpassen"
        '
        'mnu_AnsGitter
        '
        Me.mnu_AnsGitter.CheckOnClick = True
        Me.mnu_AnsGitter.Image = CType(resources.GetObject("mnu_AnsGitter.Image"), System.Drawing.Image)
        Me.mnu_AnsGitter.Name = "mnu_AnsGitter"
        Me.mnu_AnsGitter.Size = New System.Drawing.Size(262, 22)
        Me.mnu_AnsGitter.Text = "&Gitter anzeigen"
        Me.mnu_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer 200%"
        '
        'mnu_AnsLupe
        '
        Me.mnu_AnsLupe.CheckOnClick = True
        Me.mnu_AnsLupe.Name = "mnu_AnsLupe"
        Me.mnu_AnsLupe.Size = New System.Drawing.Size(262, 22)
        Me.mnu_AnsLupe.Text = "&Lupe anzeigen [L]"
        Me.mnu_AnsLupe.ToolTipText = "Lupe mit 5fach-Vergrößerung anzeigen"
        '
        'mnu_AnsSep2
        '
        Me.mnu_AnsSep2.Name = "mnu_AnsSep2"
        Me.mnu_AnsSep2.Size = New System.Drawing.Size(259, 6)
        '
        'mnu_AnsInfobereich
        '
        Me.mnu_AnsInfobereich.Image = CType(resources.GetObject("mnu_AnsInfobereich.Image"), System.Drawing.Image)
        Me.mnu_AnsInfobereich.Name = "mnu_AnsInfobereich"
        Me.mnu_AnsInfobereich.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnu_AnsInfobereich.Size = New System.Drawing.Size(262, 22)
        Me.mnu_AnsInfobereich.Text = "&Minimieren in System-Tray"
        Me.mnu_AnsInfobereich.ToolTipText = "Programmfenster über System-Tray zur Verfügung stellen"
        '
        'mnu_AnsCursorHand
        '
        Me.mnu_AnsCursorHand.CheckOnClick = True
        Me.mnu_AnsCursorHand.Image = CType(resources.GetObject("mnu_AnsCursorHand.Image"), System.Drawing.Image)
        Me.mnu_AnsCursorHand.Name = "mnu_AnsCursorHand"
        Me.mnu_AnsCursorHand.Size = New System.Drawing.Size(262, 22)
        Me.mnu_AnsCursorHand.Text = "Grafik verschieben [M]"
        Me.mnu_AnsCursorHand.ToolTipText = "Grafik mit linker Maustaste verschieben"
        '
        'mnu_AnsAkt
        '
        Me.mnu_AnsAkt.Name = "mnu_AnsAkt"
        Me.mnu_AnsAkt.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnu_AnsAkt.Size = New System.Drawing.Size(262, 22)
        Me.mnu_AnsAkt.Text = "&Aktualisieren"
        Me.mnu_AnsAkt.ToolTipText = "Grafik im aktuellen Register aktualisieren"
        '
        'mnu_Grafik
        '
        Me.mnu_Grafik.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_GrafSkal, Me.mnu_GrafRot, Me.mnu_GrafInfo})
        Me.mnu_Grafik.Name = "mnu_Grafik"
        Me.mnu_Grafik.Size = New System.Drawing.Size(50, 20)
        Me.mnu_Grafik.Text = "&Grafik"
        '
        'mnu_GrafSkal
        '
        Me.mnu_GrafSkal.Image = CType(resources.GetObject("mnu_GrafSkal.Image"), System.Drawing.Image)
        Me.mnu_GrafSkal.Name = "mnu_GrafSkal"
        Me.mnu_GrafSkal.Size = New System.Drawing.Size(213, 22)
        Me.mnu_GrafSkal.Text = "&Skalieren (Größe ändern)..."
        Me.mnu_GrafSkal.ToolTipText = "Grafik in eigenem Dialogfenster in der Größe verändern (skalieren)"
        '
        'mnu_GrafRot
        '
        Me.mnu_GrafRot.Image = CType(resources.GetObject("mnu_GrafRot.Image"), System.Drawing.Image)
        Me.mnu_GrafRot.Name = "mnu_GrafRot"
        Me.mnu_GrafRot.Size = New System.Drawing.Size(213, 22)
        Me.mnu_GrafRot.Text = "&Rotieren und Kippen..."
        Me.mnu_GrafRot.ToolTipText = "Rotation und Kippen der aktuellen Grafik in einem eigenen Dialogfenster"
        '
        'mnu_GrafInfo
        '
        Me.mnu_GrafInfo.Image = CType(resources.GetObject("mnu_GrafInfo.Image"), System.Drawing.Image)
        Me.mnu_GrafInfo.Name = "mnu_GrafInfo"
        Me.mnu_GrafInfo.Size = New System.Drawing.Size(213, 22)
        Me.mnu_GrafInfo.Text = "&Informationen..."
        Me.mnu_GrafInfo.ToolTipText = "Informationen zur aktuellen Grafik anzeigen [I]"
        '
        'mnu_Objekt
        '
        Me.mnu_Objekt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ObjUmrahmung})
        Me.mnu_Objekt.Name = "mnu_Objekt"
        Me.mnu_Objekt.Size = New System.Drawing.Size(54, 20)
        Me.mnu_Objekt.Text = "&Objekt"
        '
        'mnu_ObjUmrahmung
        '
        Me.mnu_ObjUmrahmung.CheckOnClick = True
        Me.mnu_ObjUmrahmung.Name = "mnu_ObjUmrahmung"
        Me.mnu_ObjUmrahmung.Size = New System.Drawing.Size(142, 22)
        Me.mnu_ObjUmrahmung.Text = "&Umrahmung"
        '
        'mnu_Extras
        '
        Me.mnu_Extras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ExExt, Me.mnu_ExWarmstart, Me.mnu_ExScreens, Me.mnu_ExOptionen})
        Me.mnu_Extras.Name = "mnu_Extras"
        Me.mnu_Extras.Size = New System.Drawing.Size(50, 20)
        Me.mnu_Extras.Text = "E&xtras"
        '
        'mnu_ExExt
        '
        Me.mnu_ExExt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ExExtProg1, Me.mnu_ExExtProg2, Me.mnu_ExExtProg3})
        Me.mnu_ExExt.Image = CType(resources.GetObject("mnu_ExExt.Image"), System.Drawing.Image)
        Me.mnu_ExExt.Name = "mnu_ExExt"
        Me.mnu_ExExt.Size = New System.Drawing.Size(263, 22)
        Me.mnu_ExExt.Text = "Externe &Programme aufrufen"
        '
        'mnu_ExExtProg1
        '
        Me.mnu_ExExtProg1.Image = CType(resources.GetObject("mnu_ExExtProg1.Image"), System.Drawing.Image)
        Me.mnu_ExExtProg1.Name = "mnu_ExExtProg1"
        Me.mnu_ExExtProg1.Size = New System.Drawing.Size(152, 22)
        Me.mnu_ExExtProg1.Text = "Programm &1 ..."
        Me.mnu_ExExtProg1.ToolTipText = "Interaktiv festgelegtes Programm zur externen Grafikbearbeitung"
        '
        'mnu_ExExtProg2
        '
        Me.mnu_ExExtProg2.Image = CType(resources.GetObject("mnu_ExExtProg2.Image"), System.Drawing.Image)
        Me.mnu_ExExtProg2.Name = "mnu_ExExtProg2"
        Me.mnu_ExExtProg2.Size = New System.Drawing.Size(152, 22)
        Me.mnu_ExExtProg2.Text = "Programm &2 ..."
        Me.mnu_ExExtProg2.ToolTipText = "Interaktiv festgelegtes Programm zur externen Grafikbearbeitung"
        '
        'mnu_ExExtProg3
        '
        Me.mnu_ExExtProg3.Image = CType(resources.GetObject("mnu_ExExtProg3.Image"), System.Drawing.Image)
        Me.mnu_ExExtProg3.Name = "mnu_ExExtProg3"
        Me.mnu_ExExtProg3.Size = New System.Drawing.Size(152, 22)
        Me.mnu_ExExtProg3.Text = "Programm &3 ..."
        Me.mnu_ExExtProg3.ToolTipText = "Interaktiv festgelegtes Programm zur externen Grafikbearbeitung"
        '
        'mnu_ExWarmstart
        '
        Me.mnu_ExWarmstart.Name = "mnu_ExWarmstart"
        Me.mnu_ExWarmstart.Size = New System.Drawing.Size(263, 22)
        Me.mnu_ExWarmstart.Text = "&Nicht gespeicherte Dateien öffnen..."
        Me.mnu_ExWarmstart.ToolTipText = "Öffnen der zuletzt nicht gespeicherten Dateien (in neuen Registern)"
        '
        'mnu_ExScreens
        '
        Me.mnu_ExScreens.Name = "mnu_ExScreens"
        Me.mnu_ExScreens.Size = New System.Drawing.Size(263, 22)
        Me.mnu_ExScreens.Text = "&Bildschirme..."
        '
        'mnu_ExOptionen
        '
        Me.mnu_ExOptionen.Name = "mnu_ExOptionen"
        Me.mnu_ExOptionen.Size = New System.Drawing.Size(263, 22)
        Me.mnu_ExOptionen.Text = "&Optionen..."
        Me.mnu_ExOptionen.ToolTipText = "Dialogfenster zur Verwaltung der Programmeinstellungen öffnen"
        '
        'mnu_Hilfe
        '
        Me.mnu_Hilfe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_HilfeHilfe, Me.mnu_HilfeVorgehen, Me.mnu_HilfeTasten, Me.mnu_HilfeOnlineUpdate, Me.mnu_HilfeKurzinfo, Me.mnu_HilfeInfo})
        Me.mnu_Hilfe.Name = "mnu_Hilfe"
        Me.mnu_Hilfe.Size = New System.Drawing.Size(44, 20)
        Me.mnu_Hilfe.Text = "&Hilfe"
        '
        'mnu_HilfeHilfe
        '
        Me.mnu_HilfeHilfe.Enabled = False
        Me.mnu_HilfeHilfe.Image = CType(resources.GetObject("mnu_HilfeHilfe.Image"), System.Drawing.Image)
        Me.mnu_HilfeHilfe.Name = "mnu_HilfeHilfe"
        Me.mnu_HilfeHilfe.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnu_HilfeHilfe.Size = New System.Drawing.Size(273, 22)
        Me.mnu_HilfeHilfe.Text = "Hilfe zu JaldaVo..."
        Me.mnu_HilfeHilfe.ToolTipText = "Hilfe zum Programm aufrufen"
        '
        'mnu_HilfeVorgehen
        '
        Me.mnu_HilfeVorgehen.Enabled = False
        Me.mnu_HilfeVorgehen.Name = "mnu_HilfeVorgehen"
        Me.mnu_HilfeVorgehen.Size = New System.Drawing.Size(273, 22)
        Me.mnu_HilfeVorgehen.Text = "&Vorgehensweisen..."
        Me.mnu_HilfeVorgehen.ToolTipText = "Beschreibung exemplarischer Vorgehensweisen"
        '
        'mnu_HilfeTasten
        '
        Me.mnu_HilfeTasten.Enabled = False
        Me.mnu_HilfeTasten.Image = CType(resources.GetObject("mnu_HilfeTasten.Image"), System.Drawing.Image)
        Me.mnu_HilfeTasten.Name = "mnu_HilfeTasten"
        Me.mnu_HilfeTasten.Size = New System.Drawing.Size(273, 22)
        Me.mnu_HilfeTasten.Text = "&Tastenkombinationen (Online-Hilfe)..."
        Me.mnu_HilfeTasten.ToolTipText = "Die allgemeinen Tastenkombinationen aus der Online-Hilfe anzeigen"
        '
        'mnu_HilfeOnlineUpdate
        '
        Me.mnu_HilfeOnlineUpdate.Image = CType(resources.GetObject("mnu_HilfeOnlineUpdate.Image"), System.Drawing.Image)
        Me.mnu_HilfeOnlineUpdate.Name = "mnu_HilfeOnlineUpdate"
        Me.mnu_HilfeOnlineUpdate.Size = New System.Drawing.Size(273, 22)
        Me.mnu_HilfeOnlineUpdate.Text = "Online-&Aktualisierung..."
        Me.mnu_HilfeOnlineUpdate.ToolTipText = "Nach neuen Versionen der Programmbestandteile in der JaldaVo-Internetpräsenz such" & _
            "en"
        '
        'mnu_HilfeKurzinfo
        '
        Me.mnu_HilfeKurzinfo.Name = "mnu_HilfeKurzinfo"
        Me.mnu_HilfeKurzinfo.Size = New System.Drawing.Size(273, 22)
        Me.mnu_HilfeKurzinfo.Text = "&Kurzinfo Programmhistorie..."
        Me.mnu_HilfeKurzinfo.ToolTipText = "Changelog von JaldaVo anzeigen (entspricht Update-Info für JaldaVo.exe bei 'Onlin" & _
            "e-Aktualisierung')"
        '
        'mnu_HilfeInfo
        '
        Me.mnu_HilfeInfo.Name = "mnu_HilfeInfo"
        Me.mnu_HilfeInfo.Size = New System.Drawing.Size(273, 22)
        Me.mnu_HilfeInfo.Text = "Über..."
        Me.mnu_HilfeInfo.ToolTipText = "Info über JaldaVo anzeigen"
        '
        'ts_Std
        '
        Me.ts_Std.Dock = System.Windows.Forms.DockStyle.None
        Me.ts_Std.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_DatOeff, Me.tb_DatSpeich, Me.tb_DatSpeichUnt, Me.tb_DatSpeichAlle, Me.tb_DatDruck, Me.tb_DatSeiteVorsch, Me.tb_Sep1, Me.tb_BearbUndo, Me.tb_BearbRedo, Me.tb_Sep2, Me.tb_BearbAusschn, Me.tb_BearbKopie, Me.tb_BearbEinf})
        Me.ts_Std.Location = New System.Drawing.Point(3, 24)
        Me.ts_Std.Name = "ts_Std"
        Me.ts_Std.Size = New System.Drawing.Size(289, 25)
        Me.ts_Std.TabIndex = 2
        '
        'tb_DatOeff
        '
        Me.tb_DatOeff.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_DatOeff.Image = CType(resources.GetObject("tb_DatOeff.Image"), System.Drawing.Image)
        Me.tb_DatOeff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_DatOeff.Name = "tb_DatOeff"
        Me.tb_DatOeff.Size = New System.Drawing.Size(23, 22)
        Me.tb_DatOeff.Text = "Vorhandene Grafikatei öffnen und darstellen [Strg + O]"
        '
        'tb_DatSpeich
        '
        Me.tb_DatSpeich.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_DatSpeich.Image = CType(resources.GetObject("tb_DatSpeich.Image"), System.Drawing.Image)
        Me.tb_DatSpeich.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_DatSpeich.Name = "tb_DatSpeich"
        Me.tb_DatSpeich.Size = New System.Drawing.Size(23, 22)
        Me.tb_DatSpeich.Text = "Aktuelle Grafik speichern [Strg + S]"
        '
        'tb_DatSpeichUnt
        '
        Me.tb_DatSpeichUnt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_DatSpeichUnt.Image = CType(resources.GetObject("tb_DatSpeichUnt.Image"), System.Drawing.Image)
        Me.tb_DatSpeichUnt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_DatSpeichUnt.Name = "tb_DatSpeichUnt"
        Me.tb_DatSpeichUnt.Size = New System.Drawing.Size(23, 22)
        Me.tb_DatSpeichUnt.Text = "Aktuelle Grafik unter neuem Namen, in anderem Verzeichnis oder in anderem Grafikfo" & _
            "rmat speichern [Strg + Umsch + S]"
        '
        'tb_DatSpeichAlle
        '
        Me.tb_DatSpeichAlle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_DatSpeichAlle.Image = CType(resources.GetObject("tb_DatSpeichAlle.Image"), System.Drawing.Image)
        Me.tb_DatSpeichAlle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_DatSpeichAlle.Name = "tb_DatSpeichAlle"
        Me.tb_DatSpeichAlle.Size = New System.Drawing.Size(23, 22)
        Me.tb_DatSpeichAlle.Text = "Alle Grafiken unter neuem Namen, in anderem Verzeichnis oder in anderem Grafikfor" & _
            "mat speichern"
        '
        'tb_DatDruck
        '
        Me.tb_DatDruck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_DatDruck.Image = CType(resources.GetObject("tb_DatDruck.Image"), System.Drawing.Image)
        Me.tb_DatDruck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_DatDruck.Name = "tb_DatDruck"
        Me.tb_DatDruck.Size = New System.Drawing.Size(23, 22)
        Me.tb_DatDruck.Text = "Aktuelle Grafik drucken [Strg + P]"
        '
        'tb_DatSeiteVorsch
        '
        Me.tb_DatSeiteVorsch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_DatSeiteVorsch.Image = CType(resources.GetObject("tb_DatSeiteVorsch.Image"), System.Drawing.Image)
        Me.tb_DatSeiteVorsch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_DatSeiteVorsch.Name = "tb_DatSeiteVorsch"
        Me.tb_DatSeiteVorsch.Size = New System.Drawing.Size(23, 22)
        Me.tb_DatSeiteVorsch.Text = "Seitenvorschau (Druckeinstellungen berücksichtigt)"
        '
        'tb_Sep1
        '
        Me.tb_Sep1.Name = "tb_Sep1"
        Me.tb_Sep1.Size = New System.Drawing.Size(6, 25)
        '
        'tb_BearbUndo
        '
        Me.tb_BearbUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_BearbUndo.DropDown = Me.cnm_Undo
        Me.tb_BearbUndo.Enabled = False
        Me.tb_BearbUndo.Image = CType(resources.GetObject("tb_BearbUndo.Image"), System.Drawing.Image)
        Me.tb_BearbUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_BearbUndo.Name = "tb_BearbUndo"
        Me.tb_BearbUndo.Size = New System.Drawing.Size(29, 22)
        Me.tb_BearbUndo.Text = "Aktion Rückgängig (Strg+Z)"
        '
        'cnm_Undo
        '
        Me.cnm_Undo.Name = "cnm_Undo"
        Me.cnm_Undo.OwnerItem = Me.tb_BearbUndo
        Me.cnm_Undo.Size = New System.Drawing.Size(61, 4)
        Me.cnm_Undo.Text = "Undo"
        '
        'tb_BearbRedo
        '
        Me.tb_BearbRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_BearbRedo.DropDown = Me.cnm_Redo
        Me.tb_BearbRedo.Enabled = False
        Me.tb_BearbRedo.Image = CType(resources.GetObject("tb_BearbRedo.Image"), System.Drawing.Image)
        Me.tb_BearbRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_BearbRedo.Name = "tb_BearbRedo"
        Me.tb_BearbRedo.Size = New System.Drawing.Size(29, 22)
        Me.tb_BearbRedo.Text = "Aktion Wiederherstellen (Strg+W)"
        Me.tb_BearbRedo.ToolTipText = "Aktion Wiederherstellen (Strg+Y)"
        '
        'cnm_Redo
        '
        Me.cnm_Redo.Name = "cnm_Redo"
        Me.cnm_Redo.OwnerItem = Me.tb_BearbRedo
        Me.cnm_Redo.Size = New System.Drawing.Size(61, 4)
        '
        'tb_Sep2
        '
        Me.tb_Sep2.Name = "tb_Sep2"
        Me.tb_Sep2.Size = New System.Drawing.Size(6, 25)
        '
        'tb_BearbAusschn
        '
        Me.tb_BearbAusschn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_BearbAusschn.Image = CType(resources.GetObject("tb_BearbAusschn.Image"), System.Drawing.Image)
        Me.tb_BearbAusschn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_BearbAusschn.Name = "tb_BearbAusschn"
        Me.tb_BearbAusschn.Size = New System.Drawing.Size(23, 22)
        Me.tb_BearbAusschn.Text = "Aktuelle Grafik ausschneiden, d.h. löschen und in Zwischenablage kopieren [Strg + " & _
            "X]"
        '
        'tb_BearbKopie
        '
        Me.tb_BearbKopie.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_BearbKopie.Image = CType(resources.GetObject("tb_BearbKopie.Image"), System.Drawing.Image)
        Me.tb_BearbKopie.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_BearbKopie.Name = "tb_BearbKopie"
        Me.tb_BearbKopie.Size = New System.Drawing.Size(23, 22)
        Me.tb_BearbKopie.Text = "Aktuelle Grafik/Rahmeninhalt in Zwischenablage kopieren [Strg + C]"
        '
        'tb_BearbEinf
        '
        Me.tb_BearbEinf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_BearbEinf.Image = CType(resources.GetObject("tb_BearbEinf.Image"), System.Drawing.Image)
        Me.tb_BearbEinf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_BearbEinf.Name = "tb_BearbEinf"
        Me.tb_BearbEinf.Size = New System.Drawing.Size(23, 22)
        Me.tb_BearbEinf.Text = "Grafik aus Zwischenablage einfügen [Strg + V]"
        '
        'ts_Scr
        '
        Me.ts_Scr.Dock = System.Windows.Forms.DockStyle.None
        Me.ts_Scr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_ScrStart, Me.tb_ScrScreen, Me.tb_ScrWindow, Me.tb_ScrArea, Me.tb_ScrElem, Me.tb_ScrSep1, Me.tb_ScrProp})
        Me.ts_Scr.Location = New System.Drawing.Point(3, 49)
        Me.ts_Scr.Name = "ts_Scr"
        Me.ts_Scr.Size = New System.Drawing.Size(183, 25)
        Me.ts_Scr.TabIndex = 1
        '
        'tb_ScrStart
        '
        Me.tb_ScrStart.AutoSize = False
        Me.tb_ScrStart.BackColor = System.Drawing.SystemColors.Control
        Me.tb_ScrStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrStart.Image = CType(resources.GetObject("tb_ScrStart.Image"), System.Drawing.Image)
        Me.tb_ScrStart.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tb_ScrStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrStart.Name = "tb_ScrStart"
        Me.tb_ScrStart.Size = New System.Drawing.Size(50, 22)
        Me.tb_ScrStart.Text = "Screenshot starten"
        Me.tb_ScrStart.ToolTipText = "Screenshot entsprechend der gewählten Screenshot-Art ausführen"
        '
        'tb_ScrScreen
        '
        Me.tb_ScrScreen.CheckOnClick = True
        Me.tb_ScrScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrScreen.Image = CType(resources.GetObject("tb_ScrScreen.Image"), System.Drawing.Image)
        Me.tb_ScrScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrScreen.Name = "tb_ScrScreen"
        Me.tb_ScrScreen.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrScreen.Text = "Komplette(n) Bildschirminhalt(e) als Screenshot"
        '
        'tb_ScrWindow
        '
        Me.tb_ScrWindow.CheckOnClick = True
        Me.tb_ScrWindow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrWindow.Image = CType(resources.GetObject("tb_ScrWindow.Image"), System.Drawing.Image)
        Me.tb_ScrWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrWindow.Name = "tb_ScrWindow"
        Me.tb_ScrWindow.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrWindow.Text = "Aktives Fenster (im Vordergrund) als Screenshot"
        '
        'tb_ScrArea
        '
        Me.tb_ScrArea.CheckOnClick = True
        Me.tb_ScrArea.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrArea.Image = CType(resources.GetObject("tb_ScrArea.Image"), System.Drawing.Image)
        Me.tb_ScrArea.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrArea.Name = "tb_ScrArea"
        Me.tb_ScrArea.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrArea.Text = "Zu übernehmenden  Bereich als Rechteck für Screenshot"
        '
        'tb_ScrElem
        '
        Me.tb_ScrElem.CheckOnClick = True
        Me.tb_ScrElem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrElem.Image = CType(resources.GetObject("tb_ScrElem.Image"), System.Drawing.Image)
        Me.tb_ScrElem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrElem.Name = "tb_ScrElem"
        Me.tb_ScrElem.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrElem.Text = "Auszuwählendes Element als Screenshot (mit [Umsch] bei Umrahmung auslösen)"
        '
        'tb_ScrSep1
        '
        Me.tb_ScrSep1.Name = "tb_ScrSep1"
        Me.tb_ScrSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tb_ScrProp
        '
        Me.tb_ScrProp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrProp.Image = CType(resources.GetObject("tb_ScrProp.Image"), System.Drawing.Image)
        Me.tb_ScrProp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrProp.Name = "tb_ScrProp"
        Me.tb_ScrProp.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrProp.Text = "Eigenschaften Screenshot"
        '
        'ts_Ansicht
        '
        Me.ts_Ansicht.Dock = System.Windows.Forms.DockStyle.None
        Me.ts_Ansicht.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_ScrZoomMinus, Me.tb_ScrZoomWert, Me.tb_ScrZoomPlus, Me.tb_ScrZoomOptAkt, Me.tb_Sep4, Me.tb_AnsCursorHand, Me.tb_ScrZoomOptAuto, Me.tb_AnsGitter})
        Me.ts_Ansicht.Location = New System.Drawing.Point(3, 74)
        Me.ts_Ansicht.Name = "ts_Ansicht"
        Me.ts_Ansicht.Size = New System.Drawing.Size(218, 25)
        Me.ts_Ansicht.TabIndex = 3
        '
        'tb_ScrZoomMinus
        '
        Me.tb_ScrZoomMinus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrZoomMinus.Image = CType(resources.GetObject("tb_ScrZoomMinus.Image"), System.Drawing.Image)
        Me.tb_ScrZoomMinus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrZoomMinus.Name = "tb_ScrZoomMinus"
        Me.tb_ScrZoomMinus.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrZoomMinus.Text = "Größe um 5% verkleinern"
        '
        'tb_ScrZoomWert
        '
        Me.tb_ScrZoomWert.AutoSize = False
        Me.tb_ScrZoomWert.Items.AddRange(New Object() {"25%", "50%", "75%", "100%", "150%", "200%", "300%", "500%", "750%", "1000%"})
        Me.tb_ScrZoomWert.MaxDropDownItems = 11
        Me.tb_ScrZoomWert.Name = "tb_ScrZoomWert"
        Me.tb_ScrZoomWert.Size = New System.Drawing.Size(60, 23)
        Me.tb_ScrZoomWert.ToolTipText = "Größe der aktuellen Grafik in der Anzeige"
        '
        'tb_ScrZoomPlus
        '
        Me.tb_ScrZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrZoomPlus.Image = CType(resources.GetObject("tb_ScrZoomPlus.Image"), System.Drawing.Image)
        Me.tb_ScrZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrZoomPlus.Name = "tb_ScrZoomPlus"
        Me.tb_ScrZoomPlus.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrZoomPlus.Text = "Größe um 5% erhöhen"
        '
        'tb_ScrZoomOptAkt
        '
        Me.tb_ScrZoomOptAkt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrZoomOptAkt.Image = CType(resources.GetObject("tb_ScrZoomOptAkt.Image"), System.Drawing.Image)
        Me.tb_ScrZoomOptAkt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrZoomOptAkt.Name = "tb_ScrZoomOptAkt"
        Me.tb_ScrZoomOptAkt.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrZoomOptAkt.Text = "Grafik optimal in aktuelle Fenstergröße einpassen"
        Me.tb_ScrZoomOptAkt.ToolTipText = "Grafik optimal in aktuelle Fenstergröße einpassen"
        '
        'tb_Sep4
        '
        Me.tb_Sep4.Name = "tb_Sep4"
        Me.tb_Sep4.Size = New System.Drawing.Size(6, 25)
        '
        'tb_AnsCursorHand
        '
        Me.tb_AnsCursorHand.CheckOnClick = True
        Me.tb_AnsCursorHand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_AnsCursorHand.Image = CType(resources.GetObject("tb_AnsCursorHand.Image"), System.Drawing.Image)
        Me.tb_AnsCursorHand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_AnsCursorHand.Name = "tb_AnsCursorHand"
        Me.tb_AnsCursorHand.Size = New System.Drawing.Size(23, 22)
        Me.tb_AnsCursorHand.Text = "Grafik mit linker Maustaste verschieben (falls aktiviert) [M]"
        Me.tb_AnsCursorHand.ToolTipText = "Grafik mit linker Maustaste verschieben (falls aktiviert) [M]"
        '
        'tb_ScrZoomOptAuto
        '
        Me.tb_ScrZoomOptAuto.CheckOnClick = True
        Me.tb_ScrZoomOptAuto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_ScrZoomOptAuto.Image = CType(resources.GetObject("tb_ScrZoomOptAuto.Image"), System.Drawing.Image)
        Me.tb_ScrZoomOptAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_ScrZoomOptAuto.Name = "tb_ScrZoomOptAuto"
        Me.tb_ScrZoomOptAuto.Size = New System.Drawing.Size(23, 22)
        Me.tb_ScrZoomOptAuto.Text = "Grafik automatisch optimal in Fenster einpassen"
        Me.tb_ScrZoomOptAuto.ToolTipText = "Grafik automatisch optimal in Fenster einpassen"
        '
        'tb_AnsGitter
        '
        Me.tb_AnsGitter.CheckOnClick = True
        Me.tb_AnsGitter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_AnsGitter.Image = CType(resources.GetObject("tb_AnsGitter.Image"), System.Drawing.Image)
        Me.tb_AnsGitter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_AnsGitter.Name = "tb_AnsGitter"
        Me.tb_AnsGitter.Size = New System.Drawing.Size(23, 22)
        Me.tb_AnsGitter.Text = "ToolStripButton1"
        Me.tb_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer 200%"
        '
        'tmClp
        '
        Me.tmClp.Enabled = True
        Me.tmClp.Interval = 1000
        '
        'prDoc
        '
        Me.prDoc.DocumentName = "Screenshot-Druck"
        '
        'prDia
        '
        Me.prDia.Document = Me.prDoc
        Me.prDia.UseEXDialog = True
        '
        'prVor
        '
        Me.prVor.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prVor.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prVor.ClientSize = New System.Drawing.Size(400, 300)
        Me.prVor.Document = Me.prDoc
        Me.prVor.Enabled = True
        Me.prVor.Icon = CType(resources.GetObject("prVor.Icon"), System.Drawing.Icon)
        Me.prVor.Name = "prVor"
        Me.prVor.Visible = False
        '
        'pgDia
        '
        Me.pgDia.Document = Me.prDoc
        '
        'mini
        '
        Me.mini.Icon = CType(resources.GetObject("mini.Icon"), System.Drawing.Icon)
        Me.mini.Text = "JaldaVo"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'Frm_JaldaVo
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 506)
        Me.Controls.Add(Me.tsc_Scr)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnu__Std
        Me.MinimumSize = New System.Drawing.Size(430, 370)
        Me.Name = "Frm_JaldaVo"
        Me.Text = "JaldaVo: Screenshots erstellen und bearbeiten (BETA-Version 2024-02-25)"
        Me.grp_EinstScreenshot.ResumeLayout(False)
        Me.grp_EinstScreenshot.PerformLayout()
        CType(Me.nup_CountDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsc_Scr.BottomToolStripPanel.ResumeLayout(False)
        Me.tsc_Scr.BottomToolStripPanel.PerformLayout()
        Me.tsc_Scr.ContentPanel.ResumeLayout(False)
        Me.tsc_Scr.TopToolStripPanel.ResumeLayout(False)
        Me.tsc_Scr.TopToolStripPanel.PerformLayout()
        Me.tsc_Scr.ResumeLayout(False)
        Me.tsc_Scr.PerformLayout()
        Me.ts_graf.ResumeLayout(False)
        Me.ts_graf.PerformLayout()
        Me.ts_obj.ResumeLayout(False)
        Me.ts_obj.PerformLayout()
        Me.ts_SysTray.ResumeLayout(False)
        Me.ts_SysTray.PerformLayout()
        Me.stb_Std.ResumeLayout(False)
        Me.stb_Std.PerformLayout()
        Me.grp_ScreenshotMake.ResumeLayout(False)
        Me.grp_ScreenshotDef.ResumeLayout(False)
        Me.tab_scr.ResumeLayout(False)
        Me.cnm_Reg.ResumeLayout(False)
        Me.tab_1.ResumeLayout(False)
        Me.mnu__Std.ResumeLayout(False)
        Me.mnu__Std.PerformLayout()
        Me.ts_Std.ResumeLayout(False)
        Me.ts_Std.PerformLayout()
        Me.ts_Scr.ResumeLayout(False)
        Me.ts_Scr.PerformLayout()
        Me.ts_Ansicht.ResumeLayout(False)
        Me.ts_Ansicht.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
