Partial Class Frm_Opt
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Opt))
        Me.trv_opt = New System.Windows.Forms.TreeView
        Me.btn_Abbrechen = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.spl_opt = New System.Windows.Forms.SplitContainer
        Me.grp_Zuruecksetzen = New System.Windows.Forms.GroupBox
        Me.chk_RueckSetz = New System.Windows.Forms.CheckBox
        Me.btn_ZurAlle = New System.Windows.Forms.Button
        Me.btn_ZurEinz = New System.Windows.Forms.Button
        Me.pnl_Optionen = New System.Windows.Forms.Panel
        Me.grp_Optionen = New System.Windows.Forms.GroupBox
        Me.lbl_OptionenInfo = New System.Windows.Forms.Label
        Me.grp_OptZurueck = New System.Windows.Forms.GroupBox
        Me.lbl_OptZurueck = New System.Windows.Forms.Label
        Me.pnl_Allgemein = New System.Windows.Forms.Panel
        Me.grp_AllgUndo = New System.Windows.Forms.GroupBox
        Me.nup_Undo = New System.Windows.Forms.NumericUpDown
        Me.lbl_undo = New System.Windows.Forms.Label
        Me.grp_Allgemein = New System.Windows.Forms.GroupBox
        Me.chk_allgAutoMini = New System.Windows.Forms.CheckBox
        Me.chk_AllgSpBeenden = New System.Windows.Forms.CheckBox
        Me.chk_AllgNurPrimaer = New System.Windows.Forms.CheckBox
        Me.chk_AllgAbfrGrafik = New System.Windows.Forms.CheckBox
        Me.grp_Automatismen = New System.Windows.Forms.GroupBox
        Me.chk_AutoSave = New System.Windows.Forms.CheckBox
        Me.lbl_AllgAutoZurueck = New System.Windows.Forms.Label
        Me.grp_AllgDruck = New System.Windows.Forms.GroupBox
        Me.lbl_drAusrHori = New System.Windows.Forms.Label
        Me.cbo_drAusrHori = New System.Windows.Forms.ComboBox
        Me.lbl_drAusrVert = New System.Windows.Forms.Label
        Me.cbo_drAusrVert = New System.Windows.Forms.ComboBox
        Me.lbl_AllgInfoZurueck = New System.Windows.Forms.Label
        Me.pnl_Ansicht = New System.Windows.Forms.Panel
        Me.grp_Ansicht = New System.Windows.Forms.GroupBox
        Me.chk_AnsZoom100 = New System.Windows.Forms.CheckBox
        Me.grp_Fadenkreuz = New System.Windows.Forms.GroupBox
        Me.chk_AnsFKAnz = New System.Windows.Forms.CheckBox
        Me.pic_AnsFKVorschau = New System.Windows.Forms.PictureBox
        Me.lbl_AnsFKFarbBsp = New System.Windows.Forms.Label
        Me.lbl_AnsFKFarbe = New System.Windows.Forms.Label
        Me.btn_AnsFKFarbAend = New System.Windows.Forms.Button
        Me.btn_AnsFKFarbZurueck = New System.Windows.Forms.Button
        Me.grp_Auswahlrahmen = New System.Windows.Forms.GroupBox
        Me.pic_AnsRhmIcon = New System.Windows.Forms.PictureBox
        Me.pic_AnsRhmVorschau = New System.Windows.Forms.PictureBox
        Me.lbl_AnsRhmFarbBsp = New System.Windows.Forms.Label
        Me.lbl_AnsRhmFarbe = New System.Windows.Forms.Label
        Me.btn_AnsRhmFarbAend = New System.Windows.Forms.Button
        Me.btn_AnsRhmFarbZurueck = New System.Windows.Forms.Button
        Me.chk_AnsRhmTransp = New System.Windows.Forms.CheckBox
        Me.chk_AnsRhmOhneLinie = New System.Windows.Forms.CheckBox
        Me.grp_Gitter = New System.Windows.Forms.GroupBox
        Me.pic_AnsGitterIcon = New System.Windows.Forms.PictureBox
        Me.pic_AnsGitterVorschau = New System.Windows.Forms.PictureBox
        Me.lbl_AnsGitterZoom = New System.Windows.Forms.Label
        Me.nup_AnsGitterZoom = New System.Windows.Forms.NumericUpDown
        Me.lbl_AnsGitterFarbBsp = New System.Windows.Forms.Label
        Me.lbl_AnsGitterFarbe = New System.Windows.Forms.Label
        Me.btn_AnsGitterFarbAend = New System.Windows.Forms.Button
        Me.btn_AnsGitterFarbZurueck = New System.Windows.Forms.Button
        Me.grp_Magnet = New System.Windows.Forms.GroupBox
        Me.pic_AnsMagEIcon = New System.Windows.Forms.PictureBox
        Me.pic_AnsMagRIcon = New System.Windows.Forms.PictureBox
        Me.pic_AnsMagnVorschau = New System.Windows.Forms.PictureBox
        Me.lbl_AnsMagnGroesse = New System.Windows.Forms.Label
        Me.nup_AnsMagn = New System.Windows.Forms.NumericUpDown
        Me.chk_AnsMagnMax = New System.Windows.Forms.CheckBox
        Me.grp_AnsInfo = New System.Windows.Forms.GroupBox
        Me.lbl_AnsInfo = New System.Windows.Forms.Label
        Me.pnl_Screenshot = New System.Windows.Forms.Panel
        Me.grp_Screenshot = New System.Windows.Forms.GroupBox
        Me.chk_AllgAnzeigeElement = New System.Windows.Forms.CheckBox
        Me.lbl_ScrElemHilfe = New System.Windows.Forms.Label
        Me.grp_ScrInfo = New System.Windows.Forms.GroupBox
        Me.lbl_ScrInfo = New System.Windows.Forms.Label
        Me.grp_ScrAktual = New System.Windows.Forms.GroupBox
        Me.lbl_ScrAktualisierung = New System.Windows.Forms.Label
        Me.nup_Aktualisierung = New System.Windows.Forms.NumericUpDown
        Me.lbl_ScrAktHilfe = New System.Windows.Forms.Label
        Me.pnl_Speichern = New System.Windows.Forms.Panel
        Me.grp_SpeichFormJPG = New System.Windows.Forms.GroupBox
        Me.lbl_jpgQuali = New System.Windows.Forms.Label
        Me.nup_jpgQuali = New System.Windows.Forms.NumericUpDown
        Me.trb_jpgQuali = New System.Windows.Forms.TrackBar
        Me.grp_SpeichFormTIF = New System.Windows.Forms.GroupBox
        Me.lbl_tifCompr = New System.Windows.Forms.Label
        Me.cbo_tifCompr = New System.Windows.Forms.ComboBox
        Me.grp_SpeichDialog = New System.Windows.Forms.GroupBox
        Me.chk_SpFormatBehalten = New System.Windows.Forms.CheckBox
        Me.lbl_SpDatFormat = New System.Windows.Forms.Label
        Me.cbo_SpDatFormat = New System.Windows.Forms.ComboBox
        Me.chk_SpPfadBehalten = New System.Windows.Forms.CheckBox
        Me.lbl_SpDatPfad = New System.Windows.Forms.Label
        Me.txt_SpPfad = New System.Windows.Forms.TextBox
        Me.btn_SpPfad = New System.Windows.Forms.Button
        Me.lbl_SpDialogHilfe = New System.Windows.Forms.Label
        Me.chk_SpIconAnzeige = New System.Windows.Forms.CheckBox
        Me.lbl_SpDialogIconAnz = New System.Windows.Forms.Label
        Me.grp_SpInfo = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnl_SymbLst = New System.Windows.Forms.Panel
        Me.grp_SymbVerw = New System.Windows.Forms.GroupBox
        Me.lbl_SymbVerw = New System.Windows.Forms.Label
        Me.lst_Symb = New System.Windows.Forms.CheckedListBox
        Me.grp_SymbZurueck = New System.Windows.Forms.GroupBox
        Me.chk_SymbStdEinst = New System.Windows.Forms.CheckBox
        Me.lbl_SymbRueckInfo = New System.Windows.Forms.Label
        Me.pnl_ProgOberfl = New System.Windows.Forms.Panel
        Me.grp_ProgInh = New System.Windows.Forms.GroupBox
        Me.chk_ProgMini = New System.Windows.Forms.CheckBox
        Me.grp_ProgRegVor = New System.Windows.Forms.GroupBox
        Me.chk_ProgRegVor = New System.Windows.Forms.CheckBox
        Me.pic_ProgRegVor = New System.Windows.Forms.PictureBox
        Me.lbl_ProgRegBreite = New System.Windows.Forms.Label
        Me.nup_ProgRegBreite = New System.Windows.Forms.NumericUpDown
        Me.lbl_ProgRegHoehe = New System.Windows.Forms.Label
        Me.nup_ProgRegHoehe = New System.Windows.Forms.NumericUpDown
        Me.lbl_ProgRegVorAktFarbe = New System.Windows.Forms.Label
        Me.lbl_ProgRegVorFarbe = New System.Windows.Forms.Label
        Me.btn_ProgRegVorAend = New System.Windows.Forms.Button
        Me.btn_ProgRegVorZurueck = New System.Windows.Forms.Button
        Me.chk_ProgRegVorUnten = New System.Windows.Forms.CheckBox
        Me.grp_AllgFenster = New System.Windows.Forms.GroupBox
        Me.chk_ProgFenstZurueck = New System.Windows.Forms.CheckBox
        Me.lbl_ProgRueck1Info = New System.Windows.Forms.Label
        Me.chk_ProgSpeichZurueck = New System.Windows.Forms.CheckBox
        Me.lbl_ProgRueck2Info = New System.Windows.Forms.Label
        Me.pnl_ProgExt = New System.Windows.Forms.Panel
        Me.grp_ProgExt1 = New System.Windows.Forms.GroupBox
        Me.pic_ProgExtVorlage = New System.Windows.Forms.PictureBox
        Me.pic_ProgExt1 = New System.Windows.Forms.PictureBox
        Me.txt_ProgExtPfad1 = New System.Windows.Forms.TextBox
        Me.btn_ProgExt1 = New System.Windows.Forms.Button
        Me.lbl_ProgExtBez1 = New System.Windows.Forms.Label
        Me.txt_ProgExtBez1 = New System.Windows.Forms.TextBox
        Me.lbl_ProgExtParam1 = New System.Windows.Forms.Label
        Me.txt_ProgExtParam1 = New System.Windows.Forms.TextBox
        Me.grp_ProgExt2 = New System.Windows.Forms.GroupBox
        Me.pic_ProgExt2 = New System.Windows.Forms.PictureBox
        Me.txt_ProgExtPfad2 = New System.Windows.Forms.TextBox
        Me.btn_ProgExt2 = New System.Windows.Forms.Button
        Me.lbl_ProgExtBez2 = New System.Windows.Forms.Label
        Me.txt_ProgExtBez2 = New System.Windows.Forms.TextBox
        Me.lbl_ProgExtParam2 = New System.Windows.Forms.Label
        Me.txt_ProgExtParam2 = New System.Windows.Forms.TextBox
        Me.grp_ProgExt3 = New System.Windows.Forms.GroupBox
        Me.pic_ProgExt3 = New System.Windows.Forms.PictureBox
        Me.txt_ProgExtPfad3 = New System.Windows.Forms.TextBox
        Me.btn_ProgExt3 = New System.Windows.Forms.Button
        Me.lbl_ProgExtBez3 = New System.Windows.Forms.Label
        Me.txt_ProgExtBez3 = New System.Windows.Forms.TextBox
        Me.lbl_ProgExtParam3 = New System.Windows.Forms.Label
        Me.txt_ProgExtParam3 = New System.Windows.Forms.TextBox
        Me.grp_ProgExtInfo = New System.Windows.Forms.GroupBox
        Me.lbl_ProgExtInfo = New System.Windows.Forms.Label
        Me.pnl_HotKey = New System.Windows.Forms.Panel
        Me.grp_HK_Screen = New System.Windows.Forms.GroupBox
        Me.pic_HKScr = New System.Windows.Forms.PictureBox
        Me.chk_HKScrOK = New System.Windows.Forms.CheckBox
        Me.chk_HKScrALT = New System.Windows.Forms.CheckBox
        Me.chk_HKScrSTRG = New System.Windows.Forms.CheckBox
        Me.chk_HKScrUMSCH = New System.Windows.Forms.CheckBox
        Me.cbo_HKScrHotKey = New System.Windows.Forms.ComboBox
        Me.lbl_HKInfoScreen = New System.Windows.Forms.Label
        Me.grp_HK_Window = New System.Windows.Forms.GroupBox
        Me.pic_HKWind = New System.Windows.Forms.PictureBox
        Me.chk_HKWindOK = New System.Windows.Forms.CheckBox
        Me.chk_HKWindALT = New System.Windows.Forms.CheckBox
        Me.chk_HKWindSTRG = New System.Windows.Forms.CheckBox
        Me.chk_HKWindUMSCH = New System.Windows.Forms.CheckBox
        Me.cbo_HKWindHotKey = New System.Windows.Forms.ComboBox
        Me.lbl_HKInfoWindow = New System.Windows.Forms.Label
        Me.grp_HK_Area = New System.Windows.Forms.GroupBox
        Me.pic_HKArea = New System.Windows.Forms.PictureBox
        Me.chk_HKAreaOK = New System.Windows.Forms.CheckBox
        Me.chk_HKAreaALT = New System.Windows.Forms.CheckBox
        Me.chk_HKAreaSTRG = New System.Windows.Forms.CheckBox
        Me.chk_HKAreaUMSCH = New System.Windows.Forms.CheckBox
        Me.cbo_HKAreaHotKey = New System.Windows.Forms.ComboBox
        Me.lbl_HKInfoArea = New System.Windows.Forms.Label
        Me.grp_HK_Elem = New System.Windows.Forms.GroupBox
        Me.pic_HKElem = New System.Windows.Forms.PictureBox
        Me.chk_HKElemOK = New System.Windows.Forms.CheckBox
        Me.chk_HKElemALT = New System.Windows.Forms.CheckBox
        Me.chk_HKElemSTRG = New System.Windows.Forms.CheckBox
        Me.chk_HKElemUMSCH = New System.Windows.Forms.CheckBox
        Me.cbo_HKElemHotKey = New System.Windows.Forms.ComboBox
        Me.lbl_HKInfoElement = New System.Windows.Forms.Label
        Me.lbl_HKInfoUnzul = New System.Windows.Forms.Label
        Me.cbo_HKUnzul = New System.Windows.Forms.ComboBox
        Me.chk_AnsZoomVariabel = New System.Windows.Forms.CheckBox
        Me.spl_opt.Panel1.SuspendLayout()
        Me.spl_opt.Panel2.SuspendLayout()
        Me.spl_opt.SuspendLayout()
        Me.grp_Zuruecksetzen.SuspendLayout()
        Me.pnl_Optionen.SuspendLayout()
        Me.grp_Optionen.SuspendLayout()
        Me.grp_OptZurueck.SuspendLayout()
        Me.pnl_Allgemein.SuspendLayout()
        Me.grp_AllgUndo.SuspendLayout()
        CType(Me.nup_Undo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Allgemein.SuspendLayout()
        Me.grp_Automatismen.SuspendLayout()
        Me.grp_AllgDruck.SuspendLayout()
        Me.pnl_Ansicht.SuspendLayout()
        Me.grp_Ansicht.SuspendLayout()
        Me.grp_Fadenkreuz.SuspendLayout()
        CType(Me.pic_AnsFKVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Auswahlrahmen.SuspendLayout()
        CType(Me.pic_AnsRhmIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_AnsRhmVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Gitter.SuspendLayout()
        CType(Me.pic_AnsGitterIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_AnsGitterVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_AnsGitterZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Magnet.SuspendLayout()
        CType(Me.pic_AnsMagEIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_AnsMagRIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_AnsMagnVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_AnsMagn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_AnsInfo.SuspendLayout()
        Me.pnl_Screenshot.SuspendLayout()
        Me.grp_Screenshot.SuspendLayout()
        Me.grp_ScrInfo.SuspendLayout()
        Me.grp_ScrAktual.SuspendLayout()
        CType(Me.nup_Aktualisierung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Speichern.SuspendLayout()
        Me.grp_SpeichFormJPG.SuspendLayout()
        CType(Me.nup_jpgQuali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trb_jpgQuali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_SpeichFormTIF.SuspendLayout()
        Me.grp_SpeichDialog.SuspendLayout()
        Me.grp_SpInfo.SuspendLayout()
        Me.pnl_SymbLst.SuspendLayout()
        Me.grp_SymbVerw.SuspendLayout()
        Me.grp_SymbZurueck.SuspendLayout()
        Me.pnl_ProgOberfl.SuspendLayout()
        Me.grp_ProgInh.SuspendLayout()
        Me.grp_ProgRegVor.SuspendLayout()
        CType(Me.pic_ProgRegVor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_ProgRegBreite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_ProgRegHoehe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_AllgFenster.SuspendLayout()
        Me.pnl_ProgExt.SuspendLayout()
        Me.grp_ProgExt1.SuspendLayout()
        CType(Me.pic_ProgExtVorlage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_ProgExt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ProgExt2.SuspendLayout()
        CType(Me.pic_ProgExt2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ProgExt3.SuspendLayout()
        CType(Me.pic_ProgExt3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ProgExtInfo.SuspendLayout()
        Me.pnl_HotKey.SuspendLayout()
        Me.grp_HK_Screen.SuspendLayout()
        CType(Me.pic_HKScr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_HK_Window.SuspendLayout()
        CType(Me.pic_HKWind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_HK_Area.SuspendLayout()
        CType(Me.pic_HKArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_HK_Elem.SuspendLayout()
        CType(Me.pic_HKElem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'trv_opt
        '
        Me.trv_opt.Location = New System.Drawing.Point(0, 0)
        Me.trv_opt.Name = "trv_opt"
        Me.trv_opt.Size = New System.Drawing.Size(155, 335)
        Me.trv_opt.TabIndex = 0
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(407, 483)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 1
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.Location = New System.Drawing.Point(326, 483)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'spl_opt
        '
        Me.spl_opt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spl_opt.IsSplitterFixed = True
        Me.spl_opt.Location = New System.Drawing.Point(12, 12)
        Me.spl_opt.Name = "spl_opt"
        '
        'spl_opt.Panel1
        '
        Me.spl_opt.Panel1.Controls.Add(Me.grp_Zuruecksetzen)
        Me.spl_opt.Panel1.Controls.Add(Me.trv_opt)
        '
        'spl_opt.Panel2
        '
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_Optionen)
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_Allgemein)
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_Screenshot)
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_Ansicht)
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_Speichern)
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_SymbLst)
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_ProgOberfl)
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_ProgExt)
        Me.spl_opt.Panel2.Controls.Add(Me.pnl_HotKey)
        Me.spl_opt.Size = New System.Drawing.Size(470, 465)
        Me.spl_opt.SplitterDistance = 155
        Me.spl_opt.TabIndex = 4
        '
        'grp_Zuruecksetzen
        '
        Me.grp_Zuruecksetzen.Controls.Add(Me.chk_RueckSetz)
        Me.grp_Zuruecksetzen.Controls.Add(Me.btn_ZurAlle)
        Me.grp_Zuruecksetzen.Controls.Add(Me.btn_ZurEinz)
        Me.grp_Zuruecksetzen.Location = New System.Drawing.Point(0, 345)
        Me.grp_Zuruecksetzen.Name = "grp_Zuruecksetzen"
        Me.grp_Zuruecksetzen.Size = New System.Drawing.Size(155, 120)
        Me.grp_Zuruecksetzen.TabIndex = 2
        Me.grp_Zuruecksetzen.TabStop = False
        Me.grp_Zuruecksetzen.Text = "Optionen auf Standardwerte zurücksetzen:"
        '
        'chk_RueckSetz
        '
        Me.chk_RueckSetz.AutoSize = True
        Me.chk_RueckSetz.Location = New System.Drawing.Point(10, 30)
        Me.chk_RueckSetz.Name = "chk_RueckSetz"
        Me.chk_RueckSetz.Size = New System.Drawing.Size(126, 17)
        Me.chk_RueckSetz.TabIndex = 4
        Me.chk_RueckSetz.Text = "Zusatzinfos anzeigen"
        Me.chk_RueckSetz.UseVisualStyleBackColor = True
        '
        'btn_ZurAlle
        '
        Me.btn_ZurAlle.ForeColor = System.Drawing.Color.DarkRed
        Me.btn_ZurAlle.Location = New System.Drawing.Point(10, 84)
        Me.btn_ZurAlle.Name = "btn_ZurAlle"
        Me.btn_ZurAlle.Size = New System.Drawing.Size(120, 23)
        Me.btn_ZurAlle.TabIndex = 1
        Me.btn_ZurAlle.Text = "Alle Kategorien"
        Me.btn_ZurAlle.UseVisualStyleBackColor = True
        '
        'btn_ZurEinz
        '
        Me.btn_ZurEinz.ForeColor = System.Drawing.Color.DarkRed
        Me.btn_ZurEinz.Location = New System.Drawing.Point(10, 55)
        Me.btn_ZurEinz.Name = "btn_ZurEinz"
        Me.btn_ZurEinz.Size = New System.Drawing.Size(120, 23)
        Me.btn_ZurEinz.TabIndex = 2
        Me.btn_ZurEinz.Text = "Aktuelle Kategorie"
        Me.btn_ZurEinz.UseVisualStyleBackColor = True
        '
        'pnl_Optionen
        '
        Me.pnl_Optionen.AutoScroll = True
        Me.pnl_Optionen.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_Optionen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Optionen.Controls.Add(Me.grp_Optionen)
        Me.pnl_Optionen.Controls.Add(Me.grp_OptZurueck)
        Me.pnl_Optionen.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Optionen.Name = "pnl_Optionen"
        Me.pnl_Optionen.Size = New System.Drawing.Size(311, 465)
        Me.pnl_Optionen.TabIndex = 0
        '
        'grp_Optionen
        '
        Me.grp_Optionen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Optionen.Controls.Add(Me.lbl_OptionenInfo)
        Me.grp_Optionen.Location = New System.Drawing.Point(3, 3)
        Me.grp_Optionen.Name = "grp_Optionen"
        Me.grp_Optionen.Size = New System.Drawing.Size(303, 171)
        Me.grp_Optionen.TabIndex = 1
        Me.grp_Optionen.TabStop = False
        Me.grp_Optionen.Text = "Info zu den Programmoptionen"
        '
        'lbl_OptionenInfo
        '
        Me.lbl_OptionenInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_OptionenInfo.ForeColor = System.Drawing.Color.Green
        Me.lbl_OptionenInfo.Location = New System.Drawing.Point(3, 16)
        Me.lbl_OptionenInfo.Name = "lbl_OptionenInfo"
        Me.lbl_OptionenInfo.Size = New System.Drawing.Size(297, 152)
        Me.lbl_OptionenInfo.TabIndex = 0
        Me.lbl_OptionenInfo.Text = resources.GetString("lbl_OptionenInfo.Text")
        '
        'grp_OptZurueck
        '
        Me.grp_OptZurueck.Controls.Add(Me.lbl_OptZurueck)
        Me.grp_OptZurueck.Location = New System.Drawing.Point(3, 184)
        Me.grp_OptZurueck.Name = "grp_OptZurueck"
        Me.grp_OptZurueck.Size = New System.Drawing.Size(303, 168)
        Me.grp_OptZurueck.TabIndex = 6
        Me.grp_OptZurueck.TabStop = False
        Me.grp_OptZurueck.Text = "Rücksetzinfo"
        '
        'lbl_OptZurueck
        '
        Me.lbl_OptZurueck.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_OptZurueck.Location = New System.Drawing.Point(3, 13)
        Me.lbl_OptZurueck.Name = "lbl_OptZurueck"
        Me.lbl_OptZurueck.Size = New System.Drawing.Size(291, 148)
        Me.lbl_OptZurueck.TabIndex = 13
        Me.lbl_OptZurueck.Text = resources.GetString("lbl_OptZurueck.Text")
        '
        'pnl_Allgemein
        '
        Me.pnl_Allgemein.AutoScroll = True
        Me.pnl_Allgemein.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_Allgemein.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Allgemein.Controls.Add(Me.grp_AllgUndo)
        Me.pnl_Allgemein.Controls.Add(Me.grp_Allgemein)
        Me.pnl_Allgemein.Controls.Add(Me.grp_Automatismen)
        Me.pnl_Allgemein.Controls.Add(Me.grp_AllgDruck)
        Me.pnl_Allgemein.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Allgemein.Name = "pnl_Allgemein"
        Me.pnl_Allgemein.Size = New System.Drawing.Size(311, 465)
        Me.pnl_Allgemein.TabIndex = 0
        '
        'grp_AllgUndo
        '
        Me.grp_AllgUndo.Controls.Add(Me.nup_Undo)
        Me.grp_AllgUndo.Controls.Add(Me.lbl_undo)
        Me.grp_AllgUndo.Location = New System.Drawing.Point(3, 400)
        Me.grp_AllgUndo.Name = "grp_AllgUndo"
        Me.grp_AllgUndo.Size = New System.Drawing.Size(303, 57)
        Me.grp_AllgUndo.TabIndex = 5
        Me.grp_AllgUndo.TabStop = False
        Me.grp_AllgUndo.Text = "Rückgängig (Undo) / Wiederherstellen (Redo)"
        '
        'nup_Undo
        '
        Me.nup_Undo.Location = New System.Drawing.Point(256, 28)
        Me.nup_Undo.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nup_Undo.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nup_Undo.Name = "nup_Undo"
        Me.nup_Undo.Size = New System.Drawing.Size(42, 20)
        Me.nup_Undo.TabIndex = 4
        Me.nup_Undo.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lbl_undo
        '
        Me.lbl_undo.AutoSize = True
        Me.lbl_undo.Location = New System.Drawing.Point(6, 17)
        Me.lbl_undo.Name = "lbl_undo"
        Me.lbl_undo.Size = New System.Drawing.Size(248, 26)
        Me.lbl_undo.TabIndex = 3
        Me.lbl_undo.Text = "Max. Anzahl gespeicherter Bearbeitungsaktionen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Änderung wirksam nach Neustart des Programms):"
        '
        'grp_Allgemein
        '
        Me.grp_Allgemein.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Allgemein.Controls.Add(Me.chk_allgAutoMini)
        Me.grp_Allgemein.Controls.Add(Me.chk_AllgSpBeenden)
        Me.grp_Allgemein.Controls.Add(Me.chk_AllgNurPrimaer)
        Me.grp_Allgemein.Controls.Add(Me.chk_AllgAbfrGrafik)
        Me.grp_Allgemein.Location = New System.Drawing.Point(3, 3)
        Me.grp_Allgemein.Name = "grp_Allgemein"
        Me.grp_Allgemein.Size = New System.Drawing.Size(303, 111)
        Me.grp_Allgemein.TabIndex = 0
        Me.grp_Allgemein.TabStop = False
        Me.grp_Allgemein.Text = "Allgemeine Programmoptionen"
        '
        'chk_allgAutoMini
        '
        Me.chk_allgAutoMini.AutoSize = True
        Me.chk_allgAutoMini.Location = New System.Drawing.Point(6, 19)
        Me.chk_allgAutoMini.Name = "chk_allgAutoMini"
        Me.chk_allgAutoMini.Size = New System.Drawing.Size(232, 17)
        Me.chk_allgAutoMini.TabIndex = 0
        Me.chk_allgAutoMini.Text = "Anwendung nach Programmstart minimieren"
        Me.chk_allgAutoMini.UseVisualStyleBackColor = True
        '
        'chk_AllgSpBeenden
        '
        Me.chk_AllgSpBeenden.AutoSize = True
        Me.chk_AllgSpBeenden.Checked = True
        Me.chk_AllgSpBeenden.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllgSpBeenden.Location = New System.Drawing.Point(6, 42)
        Me.chk_AllgSpBeenden.Name = "chk_AllgSpBeenden"
        Me.chk_AllgSpBeenden.Size = New System.Drawing.Size(271, 17)
        Me.chk_AllgSpBeenden.TabIndex = 1
        Me.chk_AllgSpBeenden.Text = "Einstellungen beim Beenden automatisch Speichern"
        Me.chk_AllgSpBeenden.UseVisualStyleBackColor = True
        '
        'chk_AllgNurPrimaer
        '
        Me.chk_AllgNurPrimaer.AutoSize = True
        Me.chk_AllgNurPrimaer.Location = New System.Drawing.Point(6, 65)
        Me.chk_AllgNurPrimaer.Name = "chk_AllgNurPrimaer"
        Me.chk_AllgNurPrimaer.Size = New System.Drawing.Size(264, 17)
        Me.chk_AllgNurPrimaer.TabIndex = 0
        Me.chk_AllgNurPrimaer.Text = "Nur primären Bildschirm für Screenshot verwenden"
        Me.chk_AllgNurPrimaer.UseVisualStyleBackColor = True
        '
        'chk_AllgAbfrGrafik
        '
        Me.chk_AllgAbfrGrafik.AutoSize = True
        Me.chk_AllgAbfrGrafik.Checked = True
        Me.chk_AllgAbfrGrafik.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllgAbfrGrafik.Location = New System.Drawing.Point(6, 88)
        Me.chk_AllgAbfrGrafik.Name = "chk_AllgAbfrGrafik"
        Me.chk_AllgAbfrGrafik.Size = New System.Drawing.Size(291, 17)
        Me.chk_AllgAbfrGrafik.TabIndex = 1
        Me.chk_AllgAbfrGrafik.Text = "Abfrage beim Beenden, falls Grafik(en) nicht gespeichert"
        Me.chk_AllgAbfrGrafik.UseVisualStyleBackColor = True
        '
        'grp_Automatismen
        '
        Me.grp_Automatismen.Controls.Add(Me.chk_AutoSave)
        Me.grp_Automatismen.Controls.Add(Me.lbl_AllgAutoZurueck)
        Me.grp_Automatismen.Location = New System.Drawing.Point(3, 120)
        Me.grp_Automatismen.Name = "grp_Automatismen"
        Me.grp_Automatismen.Size = New System.Drawing.Size(304, 120)
        Me.grp_Automatismen.TabIndex = 4
        Me.grp_Automatismen.TabStop = False
        Me.grp_Automatismen.Text = "Aktionen nach Ausführung Screenshot / Auswahlrahmen"
        '
        'chk_AutoSave
        '
        Me.chk_AutoSave.Image = CType(resources.GetObject("chk_AutoSave.Image"), System.Drawing.Image)
        Me.chk_AutoSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_AutoSave.Location = New System.Drawing.Point(6, 15)
        Me.chk_AutoSave.Name = "chk_AutoSave"
        Me.chk_AutoSave.Size = New System.Drawing.Size(292, 25)
        Me.chk_AutoSave.TabIndex = 6
        Me.chk_AutoSave.Text = "      Automatisch Dialog Speichern aufrufen"
        Me.chk_AutoSave.UseVisualStyleBackColor = True
        '
        'lbl_AllgAutoZurueck
        '
        Me.lbl_AllgAutoZurueck.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_AllgAutoZurueck.Location = New System.Drawing.Point(6, 38)
        Me.lbl_AllgAutoZurueck.Name = "lbl_AllgAutoZurueck"
        Me.lbl_AllgAutoZurueck.Size = New System.Drawing.Size(293, 79)
        Me.lbl_AllgAutoZurueck.TabIndex = 7
        Me.lbl_AllgAutoZurueck.Text = resources.GetString("lbl_AllgAutoZurueck.Text")
        '
        'grp_AllgDruck
        '
        Me.grp_AllgDruck.Controls.Add(Me.lbl_drAusrHori)
        Me.grp_AllgDruck.Controls.Add(Me.cbo_drAusrHori)
        Me.grp_AllgDruck.Controls.Add(Me.lbl_drAusrVert)
        Me.grp_AllgDruck.Controls.Add(Me.cbo_drAusrVert)
        Me.grp_AllgDruck.Controls.Add(Me.lbl_AllgInfoZurueck)
        Me.grp_AllgDruck.Location = New System.Drawing.Point(3, 245)
        Me.grp_AllgDruck.Name = "grp_AllgDruck"
        Me.grp_AllgDruck.Size = New System.Drawing.Size(304, 150)
        Me.grp_AllgDruck.TabIndex = 1
        Me.grp_AllgDruck.TabStop = False
        Me.grp_AllgDruck.Text = "Druckvoreinstellungen"
        '
        'lbl_drAusrHori
        '
        Me.lbl_drAusrHori.AutoSize = True
        Me.lbl_drAusrHori.Location = New System.Drawing.Point(6, 22)
        Me.lbl_drAusrHori.Name = "lbl_drAusrHori"
        Me.lbl_drAusrHori.Size = New System.Drawing.Size(122, 13)
        Me.lbl_drAusrHori.TabIndex = 0
        Me.lbl_drAusrHori.Text = "Horizontale Ausrichtung:"
        '
        'cbo_drAusrHori
        '
        Me.cbo_drAusrHori.FormattingEnabled = True
        Me.cbo_drAusrHori.Items.AddRange(New Object() {"Zentriert", "Linksbündig", "Rechtsbündig"})
        Me.cbo_drAusrHori.Location = New System.Drawing.Point(134, 19)
        Me.cbo_drAusrHori.Name = "cbo_drAusrHori"
        Me.cbo_drAusrHori.Size = New System.Drawing.Size(164, 21)
        Me.cbo_drAusrHori.TabIndex = 1
        '
        'lbl_drAusrVert
        '
        Me.lbl_drAusrVert.AutoSize = True
        Me.lbl_drAusrVert.Location = New System.Drawing.Point(6, 49)
        Me.lbl_drAusrVert.Name = "lbl_drAusrVert"
        Me.lbl_drAusrVert.Size = New System.Drawing.Size(110, 13)
        Me.lbl_drAusrVert.TabIndex = 2
        Me.lbl_drAusrVert.Text = "Vertikale Ausrichtung:"
        '
        'cbo_drAusrVert
        '
        Me.cbo_drAusrVert.FormattingEnabled = True
        Me.cbo_drAusrVert.Items.AddRange(New Object() {"Zentriert", "Oben", "Unten"})
        Me.cbo_drAusrVert.Location = New System.Drawing.Point(134, 46)
        Me.cbo_drAusrVert.Name = "cbo_drAusrVert"
        Me.cbo_drAusrVert.Size = New System.Drawing.Size(164, 21)
        Me.cbo_drAusrVert.TabIndex = 2
        '
        'lbl_AllgInfoZurueck
        '
        Me.lbl_AllgInfoZurueck.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_AllgInfoZurueck.Location = New System.Drawing.Point(6, 69)
        Me.lbl_AllgInfoZurueck.Name = "lbl_AllgInfoZurueck"
        Me.lbl_AllgInfoZurueck.Size = New System.Drawing.Size(293, 79)
        Me.lbl_AllgInfoZurueck.TabIndex = 3
        Me.lbl_AllgInfoZurueck.Text = resources.GetString("lbl_AllgInfoZurueck.Text")
        '
        'pnl_Ansicht
        '
        Me.pnl_Ansicht.AutoScroll = True
        Me.pnl_Ansicht.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_Ansicht.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Ansicht.Controls.Add(Me.grp_Ansicht)
        Me.pnl_Ansicht.Controls.Add(Me.grp_Fadenkreuz)
        Me.pnl_Ansicht.Controls.Add(Me.grp_Auswahlrahmen)
        Me.pnl_Ansicht.Controls.Add(Me.grp_Gitter)
        Me.pnl_Ansicht.Controls.Add(Me.grp_Magnet)
        Me.pnl_Ansicht.Controls.Add(Me.grp_AnsInfo)
        Me.pnl_Ansicht.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Ansicht.Name = "pnl_Ansicht"
        Me.pnl_Ansicht.Size = New System.Drawing.Size(311, 465)
        Me.pnl_Ansicht.TabIndex = 0
        '
        'grp_Ansicht
        '
        Me.grp_Ansicht.Controls.Add(Me.chk_AnsZoom100)
        Me.grp_Ansicht.Controls.Add(Me.chk_AnsZoomVariabel)
        Me.grp_Ansicht.Location = New System.Drawing.Point(3, 3)
        Me.grp_Ansicht.Name = "grp_Ansicht"
        Me.grp_Ansicht.Size = New System.Drawing.Size(304, 64)
        Me.grp_Ansicht.TabIndex = 0
        Me.grp_Ansicht.TabStop = False
        Me.grp_Ansicht.Text = "Ansicht allgemein"
        '
        'chk_AnsZoom100
        '
        Me.chk_AnsZoom100.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_AnsZoom100.Checked = True
        Me.chk_AnsZoom100.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AnsZoom100.Location = New System.Drawing.Point(8, 14)
        Me.chk_AnsZoom100.Name = "chk_AnsZoom100"
        Me.chk_AnsZoom100.Size = New System.Drawing.Size(288, 30)
        Me.chk_AnsZoom100.TabIndex = 1
        Me.chk_AnsZoom100.Text = "Zoomstufe bei aktivierter, automatischer Einpassung in Fenstergröße nur bis 100% " & _
            "anwenden"
        Me.chk_AnsZoom100.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_AnsZoom100.UseVisualStyleBackColor = True
        '
        'grp_Fadenkreuz
        '
        Me.grp_Fadenkreuz.Controls.Add(Me.chk_AnsFKAnz)
        Me.grp_Fadenkreuz.Controls.Add(Me.pic_AnsFKVorschau)
        Me.grp_Fadenkreuz.Controls.Add(Me.lbl_AnsFKFarbBsp)
        Me.grp_Fadenkreuz.Controls.Add(Me.lbl_AnsFKFarbe)
        Me.grp_Fadenkreuz.Controls.Add(Me.btn_AnsFKFarbAend)
        Me.grp_Fadenkreuz.Controls.Add(Me.btn_AnsFKFarbZurueck)
        Me.grp_Fadenkreuz.Location = New System.Drawing.Point(1, 73)
        Me.grp_Fadenkreuz.Name = "grp_Fadenkreuz"
        Me.grp_Fadenkreuz.Size = New System.Drawing.Size(304, 70)
        Me.grp_Fadenkreuz.TabIndex = 1
        Me.grp_Fadenkreuz.TabStop = False
        Me.grp_Fadenkreuz.Text = "Fadenkreuz"
        '
        'chk_AnsFKAnz
        '
        Me.chk_AnsFKAnz.AutoSize = True
        Me.chk_AnsFKAnz.Checked = True
        Me.chk_AnsFKAnz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AnsFKAnz.Location = New System.Drawing.Point(6, 19)
        Me.chk_AnsFKAnz.Name = "chk_AnsFKAnz"
        Me.chk_AnsFKAnz.Size = New System.Drawing.Size(188, 17)
        Me.chk_AnsFKAnz.TabIndex = 0
        Me.chk_AnsFKAnz.Text = "Bei Auswahl standardm. aktivieren"
        Me.chk_AnsFKAnz.UseVisualStyleBackColor = True
        Me.chk_AnsFKAnz.Visible = False
        '
        'pic_AnsFKVorschau
        '
        Me.pic_AnsFKVorschau.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_AnsFKVorschau.Image = CType(resources.GetObject("pic_AnsFKVorschau.Image"), System.Drawing.Image)
        Me.pic_AnsFKVorschau.Location = New System.Drawing.Point(234, 19)
        Me.pic_AnsFKVorschau.Name = "pic_AnsFKVorschau"
        Me.pic_AnsFKVorschau.Size = New System.Drawing.Size(64, 46)
        Me.pic_AnsFKVorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_AnsFKVorschau.TabIndex = 7
        Me.pic_AnsFKVorschau.TabStop = False
        '
        'lbl_AnsFKFarbBsp
        '
        Me.lbl_AnsFKFarbBsp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AnsFKFarbBsp.Location = New System.Drawing.Point(7, 49)
        Me.lbl_AnsFKFarbBsp.Name = "lbl_AnsFKFarbBsp"
        Me.lbl_AnsFKFarbBsp.Size = New System.Drawing.Size(20, 10)
        Me.lbl_AnsFKFarbBsp.TabIndex = 3
        '
        'lbl_AnsFKFarbe
        '
        Me.lbl_AnsFKFarbe.AutoSize = True
        Me.lbl_AnsFKFarbe.Location = New System.Drawing.Point(27, 47)
        Me.lbl_AnsFKFarbe.Name = "lbl_AnsFKFarbe"
        Me.lbl_AnsFKFarbe.Size = New System.Drawing.Size(34, 13)
        Me.lbl_AnsFKFarbe.TabIndex = 4
        Me.lbl_AnsFKFarbe.Text = "Farbe"
        '
        'btn_AnsFKFarbAend
        '
        Me.btn_AnsFKFarbAend.Location = New System.Drawing.Point(61, 42)
        Me.btn_AnsFKFarbAend.Name = "btn_AnsFKFarbAend"
        Me.btn_AnsFKFarbAend.Size = New System.Drawing.Size(72, 23)
        Me.btn_AnsFKFarbAend.TabIndex = 1
        Me.btn_AnsFKFarbAend.Text = "Ändern..."
        Me.btn_AnsFKFarbAend.UseVisualStyleBackColor = True
        '
        'btn_AnsFKFarbZurueck
        '
        Me.btn_AnsFKFarbZurueck.Location = New System.Drawing.Point(139, 42)
        Me.btn_AnsFKFarbZurueck.Name = "btn_AnsFKFarbZurueck"
        Me.btn_AnsFKFarbZurueck.Size = New System.Drawing.Size(86, 23)
        Me.btn_AnsFKFarbZurueck.TabIndex = 2
        Me.btn_AnsFKFarbZurueck.Text = "Zurücksetzen"
        Me.btn_AnsFKFarbZurueck.UseVisualStyleBackColor = True
        '
        'grp_Auswahlrahmen
        '
        Me.grp_Auswahlrahmen.Controls.Add(Me.pic_AnsRhmIcon)
        Me.grp_Auswahlrahmen.Controls.Add(Me.pic_AnsRhmVorschau)
        Me.grp_Auswahlrahmen.Controls.Add(Me.lbl_AnsRhmFarbBsp)
        Me.grp_Auswahlrahmen.Controls.Add(Me.lbl_AnsRhmFarbe)
        Me.grp_Auswahlrahmen.Controls.Add(Me.btn_AnsRhmFarbAend)
        Me.grp_Auswahlrahmen.Controls.Add(Me.btn_AnsRhmFarbZurueck)
        Me.grp_Auswahlrahmen.Controls.Add(Me.chk_AnsRhmTransp)
        Me.grp_Auswahlrahmen.Controls.Add(Me.chk_AnsRhmOhneLinie)
        Me.grp_Auswahlrahmen.Location = New System.Drawing.Point(3, 152)
        Me.grp_Auswahlrahmen.Name = "grp_Auswahlrahmen"
        Me.grp_Auswahlrahmen.Size = New System.Drawing.Size(304, 90)
        Me.grp_Auswahlrahmen.TabIndex = 2
        Me.grp_Auswahlrahmen.TabStop = False
        Me.grp_Auswahlrahmen.Text = "       Auswahl"
        '
        'pic_AnsRhmIcon
        '
        Me.pic_AnsRhmIcon.Image = CType(resources.GetObject("pic_AnsRhmIcon.Image"), System.Drawing.Image)
        Me.pic_AnsRhmIcon.Location = New System.Drawing.Point(10, 0)
        Me.pic_AnsRhmIcon.Name = "pic_AnsRhmIcon"
        Me.pic_AnsRhmIcon.Size = New System.Drawing.Size(16, 16)
        Me.pic_AnsRhmIcon.TabIndex = 9
        Me.pic_AnsRhmIcon.TabStop = False
        '
        'pic_AnsRhmVorschau
        '
        Me.pic_AnsRhmVorschau.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_AnsRhmVorschau.Image = CType(resources.GetObject("pic_AnsRhmVorschau.Image"), System.Drawing.Image)
        Me.pic_AnsRhmVorschau.Location = New System.Drawing.Point(233, 19)
        Me.pic_AnsRhmVorschau.Name = "pic_AnsRhmVorschau"
        Me.pic_AnsRhmVorschau.Size = New System.Drawing.Size(64, 46)
        Me.pic_AnsRhmVorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_AnsRhmVorschau.TabIndex = 8
        Me.pic_AnsRhmVorschau.TabStop = False
        '
        'lbl_AnsRhmFarbBsp
        '
        Me.lbl_AnsRhmFarbBsp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AnsRhmFarbBsp.Location = New System.Drawing.Point(6, 26)
        Me.lbl_AnsRhmFarbBsp.Name = "lbl_AnsRhmFarbBsp"
        Me.lbl_AnsRhmFarbBsp.Size = New System.Drawing.Size(20, 10)
        Me.lbl_AnsRhmFarbBsp.TabIndex = 2
        '
        'lbl_AnsRhmFarbe
        '
        Me.lbl_AnsRhmFarbe.AutoSize = True
        Me.lbl_AnsRhmFarbe.Location = New System.Drawing.Point(27, 24)
        Me.lbl_AnsRhmFarbe.Name = "lbl_AnsRhmFarbe"
        Me.lbl_AnsRhmFarbe.Size = New System.Drawing.Size(34, 13)
        Me.lbl_AnsRhmFarbe.TabIndex = 4
        Me.lbl_AnsRhmFarbe.Text = "Farbe"
        '
        'btn_AnsRhmFarbAend
        '
        Me.btn_AnsRhmFarbAend.Location = New System.Drawing.Point(60, 19)
        Me.btn_AnsRhmFarbAend.Name = "btn_AnsRhmFarbAend"
        Me.btn_AnsRhmFarbAend.Size = New System.Drawing.Size(72, 23)
        Me.btn_AnsRhmFarbAend.TabIndex = 0
        Me.btn_AnsRhmFarbAend.Text = "Ändern..."
        Me.btn_AnsRhmFarbAend.UseVisualStyleBackColor = True
        '
        'btn_AnsRhmFarbZurueck
        '
        Me.btn_AnsRhmFarbZurueck.Location = New System.Drawing.Point(138, 19)
        Me.btn_AnsRhmFarbZurueck.Name = "btn_AnsRhmFarbZurueck"
        Me.btn_AnsRhmFarbZurueck.Size = New System.Drawing.Size(86, 23)
        Me.btn_AnsRhmFarbZurueck.TabIndex = 1
        Me.btn_AnsRhmFarbZurueck.Text = "Zurücksetzen"
        Me.btn_AnsRhmFarbZurueck.UseVisualStyleBackColor = True
        '
        'chk_AnsRhmTransp
        '
        Me.chk_AnsRhmTransp.AutoSize = True
        Me.chk_AnsRhmTransp.Checked = True
        Me.chk_AnsRhmTransp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AnsRhmTransp.Location = New System.Drawing.Point(5, 48)
        Me.chk_AnsRhmTransp.Name = "chk_AnsRhmTransp"
        Me.chk_AnsRhmTransp.Size = New System.Drawing.Size(179, 17)
        Me.chk_AnsRhmTransp.TabIndex = 3
        Me.chk_AnsRhmTransp.Text = "Auswahl innen transparent füllen"
        Me.chk_AnsRhmTransp.UseVisualStyleBackColor = True
        '
        'chk_AnsRhmOhneLinie
        '
        Me.chk_AnsRhmOhneLinie.AutoSize = True
        Me.chk_AnsRhmOhneLinie.Checked = True
        Me.chk_AnsRhmOhneLinie.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AnsRhmOhneLinie.Location = New System.Drawing.Point(5, 71)
        Me.chk_AnsRhmOhneLinie.Name = "chk_AnsRhmOhneLinie"
        Me.chk_AnsRhmOhneLinie.Size = New System.Drawing.Size(294, 17)
        Me.chk_AnsRhmOhneLinie.TabIndex = 4
        Me.chk_AnsRhmOhneLinie.Text = "Ausschnitt ohne Liniendicke erfassen (=> nur Innenraum)"
        Me.chk_AnsRhmOhneLinie.UseVisualStyleBackColor = True
        '
        'grp_Gitter
        '
        Me.grp_Gitter.Controls.Add(Me.pic_AnsGitterIcon)
        Me.grp_Gitter.Controls.Add(Me.pic_AnsGitterVorschau)
        Me.grp_Gitter.Controls.Add(Me.lbl_AnsGitterZoom)
        Me.grp_Gitter.Controls.Add(Me.nup_AnsGitterZoom)
        Me.grp_Gitter.Controls.Add(Me.lbl_AnsGitterFarbBsp)
        Me.grp_Gitter.Controls.Add(Me.lbl_AnsGitterFarbe)
        Me.grp_Gitter.Controls.Add(Me.btn_AnsGitterFarbAend)
        Me.grp_Gitter.Controls.Add(Me.btn_AnsGitterFarbZurueck)
        Me.grp_Gitter.Location = New System.Drawing.Point(3, 247)
        Me.grp_Gitter.Name = "grp_Gitter"
        Me.grp_Gitter.Size = New System.Drawing.Size(304, 73)
        Me.grp_Gitter.TabIndex = 3
        Me.grp_Gitter.TabStop = False
        Me.grp_Gitter.Text = "       Gitter"
        '
        'pic_AnsGitterIcon
        '
        Me.pic_AnsGitterIcon.Image = CType(resources.GetObject("pic_AnsGitterIcon.Image"), System.Drawing.Image)
        Me.pic_AnsGitterIcon.Location = New System.Drawing.Point(9, 0)
        Me.pic_AnsGitterIcon.Name = "pic_AnsGitterIcon"
        Me.pic_AnsGitterIcon.Size = New System.Drawing.Size(16, 16)
        Me.pic_AnsGitterIcon.TabIndex = 10
        Me.pic_AnsGitterIcon.TabStop = False
        '
        'pic_AnsGitterVorschau
        '
        Me.pic_AnsGitterVorschau.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_AnsGitterVorschau.Image = CType(resources.GetObject("pic_AnsGitterVorschau.Image"), System.Drawing.Image)
        Me.pic_AnsGitterVorschau.Location = New System.Drawing.Point(234, 19)
        Me.pic_AnsGitterVorschau.Name = "pic_AnsGitterVorschau"
        Me.pic_AnsGitterVorschau.Size = New System.Drawing.Size(64, 46)
        Me.pic_AnsGitterVorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_AnsGitterVorschau.TabIndex = 9
        Me.pic_AnsGitterVorschau.TabStop = False
        '
        'lbl_AnsGitterZoom
        '
        Me.lbl_AnsGitterZoom.AutoSize = True
        Me.lbl_AnsGitterZoom.Location = New System.Drawing.Point(20, 22)
        Me.lbl_AnsGitterZoom.Name = "lbl_AnsGitterZoom"
        Me.lbl_AnsGitterZoom.Size = New System.Drawing.Size(155, 13)
        Me.lbl_AnsGitterZoom.TabIndex = 1
        Me.lbl_AnsGitterZoom.Text = "Anzeige ab Zoom (200-1000%):"
        '
        'nup_AnsGitterZoom
        '
        Me.nup_AnsGitterZoom.Location = New System.Drawing.Point(175, 20)
        Me.nup_AnsGitterZoom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nup_AnsGitterZoom.Minimum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nup_AnsGitterZoom.Name = "nup_AnsGitterZoom"
        Me.nup_AnsGitterZoom.Size = New System.Drawing.Size(50, 20)
        Me.nup_AnsGitterZoom.TabIndex = 2
        Me.nup_AnsGitterZoom.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lbl_AnsGitterFarbBsp
        '
        Me.lbl_AnsGitterFarbBsp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AnsGitterFarbBsp.Location = New System.Drawing.Point(6, 53)
        Me.lbl_AnsGitterFarbBsp.Name = "lbl_AnsGitterFarbBsp"
        Me.lbl_AnsGitterFarbBsp.Size = New System.Drawing.Size(20, 10)
        Me.lbl_AnsGitterFarbBsp.TabIndex = 5
        '
        'lbl_AnsGitterFarbe
        '
        Me.lbl_AnsGitterFarbe.AutoSize = True
        Me.lbl_AnsGitterFarbe.Location = New System.Drawing.Point(26, 51)
        Me.lbl_AnsGitterFarbe.Name = "lbl_AnsGitterFarbe"
        Me.lbl_AnsGitterFarbe.Size = New System.Drawing.Size(34, 13)
        Me.lbl_AnsGitterFarbe.TabIndex = 4
        Me.lbl_AnsGitterFarbe.Text = "Farbe"
        '
        'btn_AnsGitterFarbAend
        '
        Me.btn_AnsGitterFarbAend.Location = New System.Drawing.Point(60, 46)
        Me.btn_AnsGitterFarbAend.Name = "btn_AnsGitterFarbAend"
        Me.btn_AnsGitterFarbAend.Size = New System.Drawing.Size(72, 23)
        Me.btn_AnsGitterFarbAend.TabIndex = 3
        Me.btn_AnsGitterFarbAend.Text = "Ändern..."
        Me.btn_AnsGitterFarbAend.UseVisualStyleBackColor = True
        '
        'btn_AnsGitterFarbZurueck
        '
        Me.btn_AnsGitterFarbZurueck.Location = New System.Drawing.Point(138, 46)
        Me.btn_AnsGitterFarbZurueck.Name = "btn_AnsGitterFarbZurueck"
        Me.btn_AnsGitterFarbZurueck.Size = New System.Drawing.Size(86, 23)
        Me.btn_AnsGitterFarbZurueck.TabIndex = 4
        Me.btn_AnsGitterFarbZurueck.Text = "Zurücksetzen"
        Me.btn_AnsGitterFarbZurueck.UseVisualStyleBackColor = True
        '
        'grp_Magnet
        '
        Me.grp_Magnet.Controls.Add(Me.pic_AnsMagEIcon)
        Me.grp_Magnet.Controls.Add(Me.pic_AnsMagRIcon)
        Me.grp_Magnet.Controls.Add(Me.pic_AnsMagnVorschau)
        Me.grp_Magnet.Controls.Add(Me.lbl_AnsMagnGroesse)
        Me.grp_Magnet.Controls.Add(Me.nup_AnsMagn)
        Me.grp_Magnet.Controls.Add(Me.chk_AnsMagnMax)
        Me.grp_Magnet.Location = New System.Drawing.Point(2, 328)
        Me.grp_Magnet.Name = "grp_Magnet"
        Me.grp_Magnet.Size = New System.Drawing.Size(304, 75)
        Me.grp_Magnet.TabIndex = 4
        Me.grp_Magnet.TabStop = False
        Me.grp_Magnet.Text = "              Ecken- und Randmagnet"
        '
        'pic_AnsMagEIcon
        '
        Me.pic_AnsMagEIcon.Image = CType(resources.GetObject("pic_AnsMagEIcon.Image"), System.Drawing.Image)
        Me.pic_AnsMagEIcon.Location = New System.Drawing.Point(11, 0)
        Me.pic_AnsMagEIcon.Name = "pic_AnsMagEIcon"
        Me.pic_AnsMagEIcon.Size = New System.Drawing.Size(16, 16)
        Me.pic_AnsMagEIcon.TabIndex = 11
        Me.pic_AnsMagEIcon.TabStop = False
        '
        'pic_AnsMagRIcon
        '
        Me.pic_AnsMagRIcon.Image = CType(resources.GetObject("pic_AnsMagRIcon.Image"), System.Drawing.Image)
        Me.pic_AnsMagRIcon.Location = New System.Drawing.Point(31, 0)
        Me.pic_AnsMagRIcon.Name = "pic_AnsMagRIcon"
        Me.pic_AnsMagRIcon.Size = New System.Drawing.Size(16, 16)
        Me.pic_AnsMagRIcon.TabIndex = 12
        Me.pic_AnsMagRIcon.TabStop = False
        '
        'pic_AnsMagnVorschau
        '
        Me.pic_AnsMagnVorschau.Location = New System.Drawing.Point(234, 23)
        Me.pic_AnsMagnVorschau.Name = "pic_AnsMagnVorschau"
        Me.pic_AnsMagnVorschau.Size = New System.Drawing.Size(64, 46)
        Me.pic_AnsMagnVorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_AnsMagnVorschau.TabIndex = 8
        Me.pic_AnsMagnVorschau.TabStop = False
        '
        'lbl_AnsMagnGroesse
        '
        Me.lbl_AnsMagnGroesse.Location = New System.Drawing.Point(6, 20)
        Me.lbl_AnsMagnGroesse.Name = "lbl_AnsMagnGroesse"
        Me.lbl_AnsMagnGroesse.Size = New System.Drawing.Size(183, 31)
        Me.lbl_AnsMagnGroesse.TabIndex = 0
        Me.lbl_AnsMagnGroesse.Text = "Größe des Wirkungsbereichs von der Außenkante aus gemessen (1-50%):"
        '
        'nup_AnsMagn
        '
        Me.nup_AnsMagn.Location = New System.Drawing.Point(190, 31)
        Me.nup_AnsMagn.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nup_AnsMagn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nup_AnsMagn.Name = "nup_AnsMagn"
        Me.nup_AnsMagn.Size = New System.Drawing.Size(35, 20)
        Me.nup_AnsMagn.TabIndex = 1
        Me.nup_AnsMagn.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chk_AnsMagnMax
        '
        Me.chk_AnsMagnMax.AutoSize = True
        Me.chk_AnsMagnMax.Checked = True
        Me.chk_AnsMagnMax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AnsMagnMax.Location = New System.Drawing.Point(5, 54)
        Me.chk_AnsMagnMax.Name = "chk_AnsMagnMax"
        Me.chk_AnsMagnMax.Size = New System.Drawing.Size(222, 17)
        Me.chk_AnsMagnMax.TabIndex = 2
        Me.chk_AnsMagnMax.Text = "Bei 2. Punkt Wirkungsbereich maximieren"
        Me.chk_AnsMagnMax.UseVisualStyleBackColor = True
        '
        'grp_AnsInfo
        '
        Me.grp_AnsInfo.Controls.Add(Me.lbl_AnsInfo)
        Me.grp_AnsInfo.Location = New System.Drawing.Point(3, 404)
        Me.grp_AnsInfo.Name = "grp_AnsInfo"
        Me.grp_AnsInfo.Size = New System.Drawing.Size(303, 57)
        Me.grp_AnsInfo.TabIndex = 7
        Me.grp_AnsInfo.TabStop = False
        Me.grp_AnsInfo.Text = "Info"
        '
        'lbl_AnsInfo
        '
        Me.lbl_AnsInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_AnsInfo.Location = New System.Drawing.Point(5, 16)
        Me.lbl_AnsInfo.Name = "lbl_AnsInfo"
        Me.lbl_AnsInfo.Size = New System.Drawing.Size(292, 44)
        Me.lbl_AnsInfo.TabIndex = 4
        Me.lbl_AnsInfo.Text = "Beim Zurücksetzen wird zusätzlich definiert:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Automatische Gitteranzeig" & _
            "e: deaktiviert" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Lupe: deaktiviert"
        '
        'pnl_Screenshot
        '
        Me.pnl_Screenshot.AutoScroll = True
        Me.pnl_Screenshot.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_Screenshot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Screenshot.Controls.Add(Me.grp_Screenshot)
        Me.pnl_Screenshot.Controls.Add(Me.grp_ScrInfo)
        Me.pnl_Screenshot.Controls.Add(Me.grp_ScrAktual)
        Me.pnl_Screenshot.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Screenshot.Name = "pnl_Screenshot"
        Me.pnl_Screenshot.Size = New System.Drawing.Size(311, 465)
        Me.pnl_Screenshot.TabIndex = 1
        '
        'grp_Screenshot
        '
        Me.grp_Screenshot.Controls.Add(Me.chk_AllgAnzeigeElement)
        Me.grp_Screenshot.Controls.Add(Me.lbl_ScrElemHilfe)
        Me.grp_Screenshot.Location = New System.Drawing.Point(2, 3)
        Me.grp_Screenshot.Name = "grp_Screenshot"
        Me.grp_Screenshot.Size = New System.Drawing.Size(305, 84)
        Me.grp_Screenshot.TabIndex = 3
        Me.grp_Screenshot.TabStop = False
        Me.grp_Screenshot.Text = "Screenshot"
        '
        'chk_AllgAnzeigeElement
        '
        Me.chk_AllgAnzeigeElement.AutoSize = True
        Me.chk_AllgAnzeigeElement.Checked = True
        Me.chk_AllgAnzeigeElement.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AllgAnzeigeElement.Location = New System.Drawing.Point(5, 19)
        Me.chk_AllgAnzeigeElement.Name = "chk_AllgAnzeigeElement"
        Me.chk_AllgAnzeigeElement.Size = New System.Drawing.Size(248, 17)
        Me.chk_AllgAnzeigeElement.TabIndex = 2
        Me.chk_AllgAnzeigeElement.Text = "Screenshot-Art 'Element' im Programm anbieten"
        Me.chk_AllgAnzeigeElement.UseVisualStyleBackColor = True
        '
        'lbl_ScrElemHilfe
        '
        Me.lbl_ScrElemHilfe.ForeColor = System.Drawing.Color.Green
        Me.lbl_ScrElemHilfe.Location = New System.Drawing.Point(3, 39)
        Me.lbl_ScrElemHilfe.Name = "lbl_ScrElemHilfe"
        Me.lbl_ScrElemHilfe.Size = New System.Drawing.Size(296, 43)
        Me.lbl_ScrElemHilfe.TabIndex = 6
        Me.lbl_ScrElemHilfe.Text = "Die Screenshot-Art 'Element' sollte nur von Experten eingesetzt werden, da die Mar" & _
            "kierung des gewünschten Elements zur Übernahme nicht zuverlässig dargestellt wir" & _
            "d"
        '
        'grp_ScrInfo
        '
        Me.grp_ScrInfo.Controls.Add(Me.lbl_ScrInfo)
        Me.grp_ScrInfo.Location = New System.Drawing.Point(3, 93)
        Me.grp_ScrInfo.Name = "grp_ScrInfo"
        Me.grp_ScrInfo.Size = New System.Drawing.Size(303, 115)
        Me.grp_ScrInfo.TabIndex = 4
        Me.grp_ScrInfo.TabStop = False
        Me.grp_ScrInfo.Text = "Info"
        '
        'lbl_ScrInfo
        '
        Me.lbl_ScrInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_ScrInfo.Location = New System.Drawing.Point(3, 19)
        Me.lbl_ScrInfo.Name = "lbl_ScrInfo"
        Me.lbl_ScrInfo.Size = New System.Drawing.Size(294, 94)
        Me.lbl_ScrInfo.TabIndex = 0
        Me.lbl_ScrInfo.Text = resources.GetString("lbl_ScrInfo.Text")
        '
        'grp_ScrAktual
        '
        Me.grp_ScrAktual.Controls.Add(Me.lbl_ScrAktualisierung)
        Me.grp_ScrAktual.Controls.Add(Me.nup_Aktualisierung)
        Me.grp_ScrAktual.Controls.Add(Me.lbl_ScrAktHilfe)
        Me.grp_ScrAktual.Location = New System.Drawing.Point(3, 214)
        Me.grp_ScrAktual.Name = "grp_ScrAktual"
        Me.grp_ScrAktual.Size = New System.Drawing.Size(303, 183)
        Me.grp_ScrAktual.TabIndex = 5
        Me.grp_ScrAktual.TabStop = False
        Me.grp_ScrAktual.Text = "Aktualisierungsrate bei Screenshot-Art 'Bereich'"
        Me.grp_ScrAktual.Visible = False
        '
        'lbl_ScrAktualisierung
        '
        Me.lbl_ScrAktualisierung.AutoSize = True
        Me.lbl_ScrAktualisierung.Location = New System.Drawing.Point(6, 19)
        Me.lbl_ScrAktualisierung.Name = "lbl_ScrAktualisierung"
        Me.lbl_ScrAktualisierung.Size = New System.Drawing.Size(224, 13)
        Me.lbl_ScrAktualisierung.TabIndex = 3
        Me.lbl_ScrAktualisierung.Text = "Aktualisierungsrate der Grafik  [Millisekunden]:"
        '
        'nup_Aktualisierung
        '
        Me.nup_Aktualisierung.Location = New System.Drawing.Point(247, 17)
        Me.nup_Aktualisierung.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nup_Aktualisierung.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nup_Aktualisierung.Name = "nup_Aktualisierung"
        Me.nup_Aktualisierung.Size = New System.Drawing.Size(47, 20)
        Me.nup_Aktualisierung.TabIndex = 4
        Me.nup_Aktualisierung.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lbl_ScrAktHilfe
        '
        Me.lbl_ScrAktHilfe.ForeColor = System.Drawing.Color.Green
        Me.lbl_ScrAktHilfe.Location = New System.Drawing.Point(6, 46)
        Me.lbl_ScrAktHilfe.Name = "lbl_ScrAktHilfe"
        Me.lbl_ScrAktHilfe.Size = New System.Drawing.Size(292, 133)
        Me.lbl_ScrAktHilfe.TabIndex = 5
        Me.lbl_ScrAktHilfe.Text = resources.GetString("lbl_ScrAktHilfe.Text")
        '
        'pnl_Speichern
        '
        Me.pnl_Speichern.AutoScroll = True
        Me.pnl_Speichern.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_Speichern.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Speichern.Controls.Add(Me.grp_SpeichFormJPG)
        Me.pnl_Speichern.Controls.Add(Me.grp_SpeichFormTIF)
        Me.pnl_Speichern.Controls.Add(Me.grp_SpeichDialog)
        Me.pnl_Speichern.Controls.Add(Me.grp_SpInfo)
        Me.pnl_Speichern.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Speichern.Name = "pnl_Speichern"
        Me.pnl_Speichern.Size = New System.Drawing.Size(311, 465)
        Me.pnl_Speichern.TabIndex = 5
        '
        'grp_SpeichFormJPG
        '
        Me.grp_SpeichFormJPG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_SpeichFormJPG.Controls.Add(Me.lbl_jpgQuali)
        Me.grp_SpeichFormJPG.Controls.Add(Me.nup_jpgQuali)
        Me.grp_SpeichFormJPG.Controls.Add(Me.trb_jpgQuali)
        Me.grp_SpeichFormJPG.Location = New System.Drawing.Point(3, 3)
        Me.grp_SpeichFormJPG.Name = "grp_SpeichFormJPG"
        Me.grp_SpeichFormJPG.Size = New System.Drawing.Size(303, 82)
        Me.grp_SpeichFormJPG.TabIndex = 1
        Me.grp_SpeichFormJPG.TabStop = False
        Me.grp_SpeichFormJPG.Text = "Grafikformat-Optionen JPG (*.jpg, *.jpeg)"
        '
        'lbl_jpgQuali
        '
        Me.lbl_jpgQuali.AutoSize = True
        Me.lbl_jpgQuali.Location = New System.Drawing.Point(6, 23)
        Me.lbl_jpgQuali.Name = "lbl_jpgQuali"
        Me.lbl_jpgQuali.Size = New System.Drawing.Size(145, 13)
        Me.lbl_jpgQuali.TabIndex = 3
        Me.lbl_jpgQuali.Text = "Qualität (0-100; 100=optimal):"
        Me.lbl_jpgQuali.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nup_jpgQuali
        '
        Me.nup_jpgQuali.Location = New System.Drawing.Point(9, 47)
        Me.nup_jpgQuali.Name = "nup_jpgQuali"
        Me.nup_jpgQuali.Size = New System.Drawing.Size(40, 20)
        Me.nup_jpgQuali.TabIndex = 4
        '
        'trb_jpgQuali
        '
        Me.trb_jpgQuali.AutoSize = False
        Me.trb_jpgQuali.Location = New System.Drawing.Point(55, 39)
        Me.trb_jpgQuali.Maximum = 100
        Me.trb_jpgQuali.Name = "trb_jpgQuali"
        Me.trb_jpgQuali.Size = New System.Drawing.Size(243, 34)
        Me.trb_jpgQuali.TabIndex = 5
        '
        'grp_SpeichFormTIF
        '
        Me.grp_SpeichFormTIF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_SpeichFormTIF.Controls.Add(Me.lbl_tifCompr)
        Me.grp_SpeichFormTIF.Controls.Add(Me.cbo_tifCompr)
        Me.grp_SpeichFormTIF.Location = New System.Drawing.Point(3, 91)
        Me.grp_SpeichFormTIF.Name = "grp_SpeichFormTIF"
        Me.grp_SpeichFormTIF.Size = New System.Drawing.Size(303, 45)
        Me.grp_SpeichFormTIF.TabIndex = 2
        Me.grp_SpeichFormTIF.TabStop = False
        Me.grp_SpeichFormTIF.Text = "Grafikformat-Optionen TIF (*.tif, *.tiff)"
        '
        'lbl_tifCompr
        '
        Me.lbl_tifCompr.AutoSize = True
        Me.lbl_tifCompr.Location = New System.Drawing.Point(3, 20)
        Me.lbl_tifCompr.Name = "lbl_tifCompr"
        Me.lbl_tifCompr.Size = New System.Drawing.Size(129, 13)
        Me.lbl_tifCompr.TabIndex = 7
        Me.lbl_tifCompr.Text = "Komprimierungsverfahren:"
        Me.lbl_tifCompr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo_tifCompr
        '
        Me.cbo_tifCompr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_tifCompr.FormattingEnabled = True
        Me.cbo_tifCompr.Items.AddRange(New Object() {"Keine Komprimierung", "LZW (Lempel Ziv Welch)"})
        Me.cbo_tifCompr.Location = New System.Drawing.Point(138, 17)
        Me.cbo_tifCompr.Name = "cbo_tifCompr"
        Me.cbo_tifCompr.Size = New System.Drawing.Size(159, 21)
        Me.cbo_tifCompr.TabIndex = 8
        '
        'grp_SpeichDialog
        '
        Me.grp_SpeichDialog.Controls.Add(Me.chk_SpFormatBehalten)
        Me.grp_SpeichDialog.Controls.Add(Me.lbl_SpDatFormat)
        Me.grp_SpeichDialog.Controls.Add(Me.cbo_SpDatFormat)
        Me.grp_SpeichDialog.Controls.Add(Me.chk_SpPfadBehalten)
        Me.grp_SpeichDialog.Controls.Add(Me.lbl_SpDatPfad)
        Me.grp_SpeichDialog.Controls.Add(Me.txt_SpPfad)
        Me.grp_SpeichDialog.Controls.Add(Me.btn_SpPfad)
        Me.grp_SpeichDialog.Controls.Add(Me.lbl_SpDialogHilfe)
        Me.grp_SpeichDialog.Controls.Add(Me.chk_SpIconAnzeige)
        Me.grp_SpeichDialog.Controls.Add(Me.lbl_SpDialogIconAnz)
        Me.grp_SpeichDialog.Location = New System.Drawing.Point(3, 142)
        Me.grp_SpeichDialog.Name = "grp_SpeichDialog"
        Me.grp_SpeichDialog.Size = New System.Drawing.Size(304, 254)
        Me.grp_SpeichDialog.TabIndex = 3
        Me.grp_SpeichDialog.TabStop = False
        Me.grp_SpeichDialog.Text = "Einstellungen Dialogfenster 'Speichern'"
        '
        'chk_SpFormatBehalten
        '
        Me.chk_SpFormatBehalten.AutoSize = True
        Me.chk_SpFormatBehalten.Location = New System.Drawing.Point(7, 19)
        Me.chk_SpFormatBehalten.Name = "chk_SpFormatBehalten"
        Me.chk_SpFormatBehalten.Size = New System.Drawing.Size(289, 17)
        Me.chk_SpFormatBehalten.TabIndex = 2
        Me.chk_SpFormatBehalten.Text = "Format als Standard-Vorgabe für Dialogfenster festlegen"
        Me.chk_SpFormatBehalten.UseVisualStyleBackColor = True
        '
        'lbl_SpDatFormat
        '
        Me.lbl_SpDatFormat.AutoSize = True
        Me.lbl_SpDatFormat.Location = New System.Drawing.Point(23, 42)
        Me.lbl_SpDatFormat.Name = "lbl_SpDatFormat"
        Me.lbl_SpDatFormat.Size = New System.Drawing.Size(64, 13)
        Me.lbl_SpDatFormat.TabIndex = 0
        Me.lbl_SpDatFormat.Text = "Dateiformat:"
        '
        'cbo_SpDatFormat
        '
        Me.cbo_SpDatFormat.FormattingEnabled = True
        Me.cbo_SpDatFormat.Items.AddRange(New Object() {"BMP (*.bmp) - Bitmap", "PNG (*.png) - Portable Network Graphics", "JPG (*.jpg;*.jpeg) - Joint Photographic Experts Group", "GIF (*.gif) - Graphics Interchange Format", "TIF (*.tif; *.tiff) - Tagged Image File Format"})
        Me.cbo_SpDatFormat.Location = New System.Drawing.Point(93, 39)
        Me.cbo_SpDatFormat.Name = "cbo_SpDatFormat"
        Me.cbo_SpDatFormat.Size = New System.Drawing.Size(204, 21)
        Me.cbo_SpDatFormat.TabIndex = 1
        '
        'chk_SpPfadBehalten
        '
        Me.chk_SpPfadBehalten.AutoSize = True
        Me.chk_SpPfadBehalten.Location = New System.Drawing.Point(7, 71)
        Me.chk_SpPfadBehalten.Name = "chk_SpPfadBehalten"
        Me.chk_SpPfadBehalten.Size = New System.Drawing.Size(279, 17)
        Me.chk_SpPfadBehalten.TabIndex = 3
        Me.chk_SpPfadBehalten.Text = "Pfad als Standard-Vorgabe für Dialogfenster festlegen"
        Me.chk_SpPfadBehalten.UseVisualStyleBackColor = True
        '
        'lbl_SpDatPfad
        '
        Me.lbl_SpDatPfad.AutoSize = True
        Me.lbl_SpDatPfad.Location = New System.Drawing.Point(23, 95)
        Me.lbl_SpDatPfad.Name = "lbl_SpDatPfad"
        Me.lbl_SpDatPfad.Size = New System.Drawing.Size(32, 13)
        Me.lbl_SpDatPfad.TabIndex = 0
        Me.lbl_SpDatPfad.Text = "Pfad:"
        '
        'txt_SpPfad
        '
        Me.txt_SpPfad.Location = New System.Drawing.Point(61, 91)
        Me.txt_SpPfad.Name = "txt_SpPfad"
        Me.txt_SpPfad.Size = New System.Drawing.Size(213, 20)
        Me.txt_SpPfad.TabIndex = 1
        '
        'btn_SpPfad
        '
        Me.btn_SpPfad.Image = CType(resources.GetObject("btn_SpPfad.Image"), System.Drawing.Image)
        Me.btn_SpPfad.Location = New System.Drawing.Point(274, 89)
        Me.btn_SpPfad.Name = "btn_SpPfad"
        Me.btn_SpPfad.Size = New System.Drawing.Size(23, 23)
        Me.btn_SpPfad.TabIndex = 2
        Me.btn_SpPfad.UseVisualStyleBackColor = True
        '
        'lbl_SpDialogHilfe
        '
        Me.lbl_SpDialogHilfe.ForeColor = System.Drawing.Color.Green
        Me.lbl_SpDialogHilfe.Location = New System.Drawing.Point(3, 123)
        Me.lbl_SpDialogHilfe.Name = "lbl_SpDialogHilfe"
        Me.lbl_SpDialogHilfe.Size = New System.Drawing.Size(295, 69)
        Me.lbl_SpDialogHilfe.TabIndex = 4
        Me.lbl_SpDialogHilfe.Text = resources.GetString("lbl_SpDialogHilfe.Text")
        '
        'chk_SpIconAnzeige
        '
        Me.chk_SpIconAnzeige.AutoSize = True
        Me.chk_SpIconAnzeige.Location = New System.Drawing.Point(6, 195)
        Me.chk_SpIconAnzeige.Name = "chk_SpIconAnzeige"
        Me.chk_SpIconAnzeige.Size = New System.Drawing.Size(220, 17)
        Me.chk_SpIconAnzeige.TabIndex = 5
        Me.chk_SpIconAnzeige.Text = "Symbol Dateiformat in Dateiliste anzeigen"
        Me.chk_SpIconAnzeige.UseVisualStyleBackColor = True
        '
        'lbl_SpDialogIconAnz
        '
        Me.lbl_SpDialogIconAnz.ForeColor = System.Drawing.Color.Green
        Me.lbl_SpDialogIconAnz.Location = New System.Drawing.Point(2, 216)
        Me.lbl_SpDialogIconAnz.Name = "lbl_SpDialogIconAnz"
        Me.lbl_SpDialogIconAnz.Size = New System.Drawing.Size(295, 27)
        Me.lbl_SpDialogIconAnz.TabIndex = 6
        Me.lbl_SpDialogIconAnz.Text = "Bei Performanceproblemen wird empfohlen das Anzeigen der Symbole zu deaktivieren"
        '
        'grp_SpInfo
        '
        Me.grp_SpInfo.Controls.Add(Me.Label1)
        Me.grp_SpInfo.Location = New System.Drawing.Point(3, 398)
        Me.grp_SpInfo.Name = "grp_SpInfo"
        Me.grp_SpInfo.Size = New System.Drawing.Size(303, 60)
        Me.grp_SpInfo.TabIndex = 6
        Me.grp_SpInfo.TabStop = False
        Me.grp_SpInfo.Text = "Info"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(5, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(293, 40)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Position, Größe und Aufteilung des Speichern-Dialogfensters können über die Kateg" & _
            "orie 'Programmoberfläche' zurückge- setzt werden"
        '
        'pnl_SymbLst
        '
        Me.pnl_SymbLst.AutoScroll = True
        Me.pnl_SymbLst.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_SymbLst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_SymbLst.Controls.Add(Me.grp_SymbVerw)
        Me.pnl_SymbLst.Controls.Add(Me.grp_SymbZurueck)
        Me.pnl_SymbLst.Location = New System.Drawing.Point(0, 0)
        Me.pnl_SymbLst.Name = "pnl_SymbLst"
        Me.pnl_SymbLst.Size = New System.Drawing.Size(311, 465)
        Me.pnl_SymbLst.TabIndex = 3
        '
        'grp_SymbVerw
        '
        Me.grp_SymbVerw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_SymbVerw.Controls.Add(Me.lbl_SymbVerw)
        Me.grp_SymbVerw.Controls.Add(Me.lst_Symb)
        Me.grp_SymbVerw.Location = New System.Drawing.Point(3, 3)
        Me.grp_SymbVerw.Name = "grp_SymbVerw"
        Me.grp_SymbVerw.Size = New System.Drawing.Size(303, 165)
        Me.grp_SymbVerw.TabIndex = 1
        Me.grp_SymbVerw.TabStop = False
        Me.grp_SymbVerw.Text = "Inhaltssteuerung Programmoberfläche"
        '
        'lbl_SymbVerw
        '
        Me.lbl_SymbVerw.AutoSize = True
        Me.lbl_SymbVerw.Location = New System.Drawing.Point(6, 16)
        Me.lbl_SymbVerw.Name = "lbl_SymbVerw"
        Me.lbl_SymbVerw.Size = New System.Drawing.Size(179, 13)
        Me.lbl_SymbVerw.TabIndex = 0
        Me.lbl_SymbVerw.Text = "Anzeige der Symbolleisten verwalten"
        '
        'lst_Symb
        '
        Me.lst_Symb.CheckOnClick = True
        Me.lst_Symb.FormattingEnabled = True
        Me.lst_Symb.Location = New System.Drawing.Point(5, 32)
        Me.lst_Symb.Name = "lst_Symb"
        Me.lst_Symb.Size = New System.Drawing.Size(289, 124)
        Me.lst_Symb.TabIndex = 1
        '
        'grp_SymbZurueck
        '
        Me.grp_SymbZurueck.Controls.Add(Me.chk_SymbStdEinst)
        Me.grp_SymbZurueck.Controls.Add(Me.lbl_SymbRueckInfo)
        Me.grp_SymbZurueck.Location = New System.Drawing.Point(3, 180)
        Me.grp_SymbZurueck.Name = "grp_SymbZurueck"
        Me.grp_SymbZurueck.Size = New System.Drawing.Size(303, 135)
        Me.grp_SymbZurueck.TabIndex = 2
        Me.grp_SymbZurueck.TabStop = False
        Me.grp_SymbZurueck.Text = "Anzeige Symbolleisten und Positionen zurücksetzen"
        '
        'chk_SymbStdEinst
        '
        Me.chk_SymbStdEinst.AutoSize = True
        Me.chk_SymbStdEinst.Location = New System.Drawing.Point(4, 19)
        Me.chk_SymbStdEinst.Name = "chk_SymbStdEinst"
        Me.chk_SymbStdEinst.Size = New System.Drawing.Size(180, 17)
        Me.chk_SymbStdEinst.TabIndex = 3
        Me.chk_SymbStdEinst.Text = "Standardeinstellungen speichern"
        Me.chk_SymbStdEinst.UseVisualStyleBackColor = True
        '
        'lbl_SymbRueckInfo
        '
        Me.lbl_SymbRueckInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_SymbRueckInfo.Location = New System.Drawing.Point(2, 39)
        Me.lbl_SymbRueckInfo.Name = "lbl_SymbRueckInfo"
        Me.lbl_SymbRueckInfo.Size = New System.Drawing.Size(294, 94)
        Me.lbl_SymbRueckInfo.TabIndex = 4
        Me.lbl_SymbRueckInfo.Text = resources.GetString("lbl_SymbRueckInfo.Text")
        '
        'pnl_ProgOberfl
        '
        Me.pnl_ProgOberfl.AutoScroll = True
        Me.pnl_ProgOberfl.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_ProgOberfl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_ProgOberfl.Controls.Add(Me.grp_ProgInh)
        Me.pnl_ProgOberfl.Controls.Add(Me.grp_ProgRegVor)
        Me.pnl_ProgOberfl.Controls.Add(Me.grp_AllgFenster)
        Me.pnl_ProgOberfl.Location = New System.Drawing.Point(0, 0)
        Me.pnl_ProgOberfl.Name = "pnl_ProgOberfl"
        Me.pnl_ProgOberfl.Size = New System.Drawing.Size(311, 465)
        Me.pnl_ProgOberfl.TabIndex = 2
        '
        'grp_ProgInh
        '
        Me.grp_ProgInh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ProgInh.Controls.Add(Me.chk_ProgMini)
        Me.grp_ProgInh.Location = New System.Drawing.Point(3, 3)
        Me.grp_ProgInh.Name = "grp_ProgInh"
        Me.grp_ProgInh.Size = New System.Drawing.Size(303, 44)
        Me.grp_ProgInh.TabIndex = 1
        Me.grp_ProgInh.TabStop = False
        Me.grp_ProgInh.Text = "Inhaltssteuerung Programmoberfläche"
        '
        'chk_ProgMini
        '
        Me.chk_ProgMini.AutoSize = True
        Me.chk_ProgMini.Location = New System.Drawing.Point(5, 19)
        Me.chk_ProgMini.Name = "chk_ProgMini"
        Me.chk_ProgMini.Size = New System.Drawing.Size(159, 17)
        Me.chk_ProgMini.TabIndex = 0
        Me.chk_ProgMini.Text = "Minimierte Bedienoberfläche"
        Me.chk_ProgMini.UseVisualStyleBackColor = True
        '
        'grp_ProgRegVor
        '
        Me.grp_ProgRegVor.Controls.Add(Me.chk_ProgRegVor)
        Me.grp_ProgRegVor.Controls.Add(Me.pic_ProgRegVor)
        Me.grp_ProgRegVor.Controls.Add(Me.lbl_ProgRegBreite)
        Me.grp_ProgRegVor.Controls.Add(Me.nup_ProgRegBreite)
        Me.grp_ProgRegVor.Controls.Add(Me.lbl_ProgRegHoehe)
        Me.grp_ProgRegVor.Controls.Add(Me.nup_ProgRegHoehe)
        Me.grp_ProgRegVor.Controls.Add(Me.lbl_ProgRegVorAktFarbe)
        Me.grp_ProgRegVor.Controls.Add(Me.lbl_ProgRegVorFarbe)
        Me.grp_ProgRegVor.Controls.Add(Me.btn_ProgRegVorAend)
        Me.grp_ProgRegVor.Controls.Add(Me.btn_ProgRegVorZurueck)
        Me.grp_ProgRegVor.Controls.Add(Me.chk_ProgRegVorUnten)
        Me.grp_ProgRegVor.Location = New System.Drawing.Point(3, 53)
        Me.grp_ProgRegVor.Name = "grp_ProgRegVor"
        Me.grp_ProgRegVor.Size = New System.Drawing.Size(303, 202)
        Me.grp_ProgRegVor.TabIndex = 3
        Me.grp_ProgRegVor.TabStop = False
        Me.grp_ProgRegVor.Text = "Vorschaufenster Registerinhalt"
        '
        'chk_ProgRegVor
        '
        Me.chk_ProgRegVor.Checked = True
        Me.chk_ProgRegVor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_ProgRegVor.Image = CType(resources.GetObject("chk_ProgRegVor.Image"), System.Drawing.Image)
        Me.chk_ProgRegVor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_ProgRegVor.Location = New System.Drawing.Point(5, 20)
        Me.chk_ProgRegVor.Name = "chk_ProgRegVor"
        Me.chk_ProgRegVor.Size = New System.Drawing.Size(135, 26)
        Me.chk_ProgRegVor.TabIndex = 1
        Me.chk_ProgRegVor.Text = "      Vorschau anzeigen"
        Me.chk_ProgRegVor.UseVisualStyleBackColor = True
        '
        'pic_ProgRegVor
        '
        Me.pic_ProgRegVor.BackColor = System.Drawing.Color.White
        Me.pic_ProgRegVor.Image = CType(resources.GetObject("pic_ProgRegVor.Image"), System.Drawing.Image)
        Me.pic_ProgRegVor.Location = New System.Drawing.Point(146, 29)
        Me.pic_ProgRegVor.Name = "pic_ProgRegVor"
        Me.pic_ProgRegVor.Size = New System.Drawing.Size(150, 150)
        Me.pic_ProgRegVor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_ProgRegVor.TabIndex = 6
        Me.pic_ProgRegVor.TabStop = False
        '
        'lbl_ProgRegBreite
        '
        Me.lbl_ProgRegBreite.AutoSize = True
        Me.lbl_ProgRegBreite.Location = New System.Drawing.Point(22, 48)
        Me.lbl_ProgRegBreite.Name = "lbl_ProgRegBreite"
        Me.lbl_ProgRegBreite.Size = New System.Drawing.Size(68, 13)
        Me.lbl_ProgRegBreite.TabIndex = 4
        Me.lbl_ProgRegBreite.Text = "Breite (Pixel):"
        '
        'nup_ProgRegBreite
        '
        Me.nup_ProgRegBreite.Location = New System.Drawing.Point(96, 46)
        Me.nup_ProgRegBreite.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nup_ProgRegBreite.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nup_ProgRegBreite.Name = "nup_ProgRegBreite"
        Me.nup_ProgRegBreite.Size = New System.Drawing.Size(43, 20)
        Me.nup_ProgRegBreite.TabIndex = 5
        Me.nup_ProgRegBreite.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'lbl_ProgRegHoehe
        '
        Me.lbl_ProgRegHoehe.AutoSize = True
        Me.lbl_ProgRegHoehe.Location = New System.Drawing.Point(22, 74)
        Me.lbl_ProgRegHoehe.Name = "lbl_ProgRegHoehe"
        Me.lbl_ProgRegHoehe.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ProgRegHoehe.TabIndex = 2
        Me.lbl_ProgRegHoehe.Text = "Höhe (Pixel):"
        '
        'nup_ProgRegHoehe
        '
        Me.nup_ProgRegHoehe.Location = New System.Drawing.Point(96, 72)
        Me.nup_ProgRegHoehe.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nup_ProgRegHoehe.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nup_ProgRegHoehe.Name = "nup_ProgRegHoehe"
        Me.nup_ProgRegHoehe.Size = New System.Drawing.Size(43, 20)
        Me.nup_ProgRegHoehe.TabIndex = 3
        Me.nup_ProgRegHoehe.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'lbl_ProgRegVorAktFarbe
        '
        Me.lbl_ProgRegVorAktFarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ProgRegVorAktFarbe.Location = New System.Drawing.Point(17, 104)
        Me.lbl_ProgRegVorAktFarbe.Name = "lbl_ProgRegVorAktFarbe"
        Me.lbl_ProgRegVorAktFarbe.Size = New System.Drawing.Size(20, 10)
        Me.lbl_ProgRegVorAktFarbe.TabIndex = 7
        '
        'lbl_ProgRegVorFarbe
        '
        Me.lbl_ProgRegVorFarbe.AutoSize = True
        Me.lbl_ProgRegVorFarbe.Location = New System.Drawing.Point(38, 103)
        Me.lbl_ProgRegVorFarbe.Name = "lbl_ProgRegVorFarbe"
        Me.lbl_ProgRegVorFarbe.Size = New System.Drawing.Size(86, 13)
        Me.lbl_ProgRegVorFarbe.TabIndex = 10
        Me.lbl_ProgRegVorFarbe.Text = "Hintergrundfarbe"
        '
        'btn_ProgRegVorAend
        '
        Me.btn_ProgRegVorAend.Location = New System.Drawing.Point(41, 121)
        Me.btn_ProgRegVorAend.Name = "btn_ProgRegVorAend"
        Me.btn_ProgRegVorAend.Size = New System.Drawing.Size(86, 23)
        Me.btn_ProgRegVorAend.TabIndex = 8
        Me.btn_ProgRegVorAend.Text = "Ändern..."
        Me.btn_ProgRegVorAend.UseVisualStyleBackColor = True
        '
        'btn_ProgRegVorZurueck
        '
        Me.btn_ProgRegVorZurueck.Location = New System.Drawing.Point(41, 147)
        Me.btn_ProgRegVorZurueck.Name = "btn_ProgRegVorZurueck"
        Me.btn_ProgRegVorZurueck.Size = New System.Drawing.Size(86, 23)
        Me.btn_ProgRegVorZurueck.TabIndex = 9
        Me.btn_ProgRegVorZurueck.Text = "Zurücksetzen"
        Me.btn_ProgRegVorZurueck.UseVisualStyleBackColor = True
        '
        'chk_ProgRegVorUnten
        '
        Me.chk_ProgRegVorUnten.AutoSize = True
        Me.chk_ProgRegVorUnten.Location = New System.Drawing.Point(5, 181)
        Me.chk_ProgRegVorUnten.Name = "chk_ProgRegVorUnten"
        Me.chk_ProgRegVorUnten.Size = New System.Drawing.Size(259, 17)
        Me.chk_ProgRegVorUnten.TabIndex = 11
        Me.chk_ProgRegVorUnten.Text = "Vorschau unterhalb Register (Standard: oberhalb)"
        Me.chk_ProgRegVorUnten.UseVisualStyleBackColor = True
        '
        'grp_AllgFenster
        '
        Me.grp_AllgFenster.Controls.Add(Me.chk_ProgFenstZurueck)
        Me.grp_AllgFenster.Controls.Add(Me.lbl_ProgRueck1Info)
        Me.grp_AllgFenster.Controls.Add(Me.chk_ProgSpeichZurueck)
        Me.grp_AllgFenster.Controls.Add(Me.lbl_ProgRueck2Info)
        Me.grp_AllgFenster.Location = New System.Drawing.Point(3, 261)
        Me.grp_AllgFenster.Name = "grp_AllgFenster"
        Me.grp_AllgFenster.Size = New System.Drawing.Size(305, 197)
        Me.grp_AllgFenster.TabIndex = 2
        Me.grp_AllgFenster.TabStop = False
        Me.grp_AllgFenster.Text = "Fensterposition und -größe zurücksetzen"
        '
        'chk_ProgFenstZurueck
        '
        Me.chk_ProgFenstZurueck.AutoSize = True
        Me.chk_ProgFenstZurueck.Location = New System.Drawing.Point(5, 19)
        Me.chk_ProgFenstZurueck.Name = "chk_ProgFenstZurueck"
        Me.chk_ProgFenstZurueck.Size = New System.Drawing.Size(226, 17)
        Me.chk_ProgFenstZurueck.TabIndex = 6
        Me.chk_ProgFenstZurueck.Text = "Standardwerte Programmfenster speichern"
        Me.chk_ProgFenstZurueck.UseVisualStyleBackColor = True
        '
        'lbl_ProgRueck1Info
        '
        Me.lbl_ProgRueck1Info.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_ProgRueck1Info.Location = New System.Drawing.Point(4, 37)
        Me.lbl_ProgRueck1Info.Name = "lbl_ProgRueck1Info"
        Me.lbl_ProgRueck1Info.Size = New System.Drawing.Size(294, 56)
        Me.lbl_ProgRueck1Info.TabIndex = 5
        Me.lbl_ProgRueck1Info.Text = "Beim Zurücksetzen auf Standardwerte werden folgende Einstellungen gesetzt:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Fenstergröße: Breite=800 Pixel, " & _
            "Höhe=540 Pixel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Fensterposition (primärer Bildschirm): x=50, y=50"
        '
        'chk_ProgSpeichZurueck
        '
        Me.chk_ProgSpeichZurueck.AutoSize = True
        Me.chk_ProgSpeichZurueck.Location = New System.Drawing.Point(5, 97)
        Me.chk_ProgSpeichZurueck.Name = "chk_ProgSpeichZurueck"
        Me.chk_ProgSpeichZurueck.Size = New System.Drawing.Size(260, 17)
        Me.chk_ProgSpeichZurueck.TabIndex = 7
        Me.chk_ProgSpeichZurueck.Text = "Standardwerte Speichern-Dialogfenster speichern"
        Me.chk_ProgSpeichZurueck.UseVisualStyleBackColor = True
        '
        'lbl_ProgRueck2Info
        '
        Me.lbl_ProgRueck2Info.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_ProgRueck2Info.Location = New System.Drawing.Point(2, 115)
        Me.lbl_ProgRueck2Info.Name = "lbl_ProgRueck2Info"
        Me.lbl_ProgRueck2Info.Size = New System.Drawing.Size(294, 79)
        Me.lbl_ProgRueck2Info.TabIndex = 8
        Me.lbl_ProgRueck2Info.Text = resources.GetString("lbl_ProgRueck2Info.Text")
        '
        'pnl_ProgExt
        '
        Me.pnl_ProgExt.AutoScroll = True
        Me.pnl_ProgExt.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_ProgExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_ProgExt.Controls.Add(Me.grp_ProgExt1)
        Me.pnl_ProgExt.Controls.Add(Me.grp_ProgExt2)
        Me.pnl_ProgExt.Controls.Add(Me.grp_ProgExt3)
        Me.pnl_ProgExt.Controls.Add(Me.grp_ProgExtInfo)
        Me.pnl_ProgExt.Location = New System.Drawing.Point(0, 0)
        Me.pnl_ProgExt.Name = "pnl_ProgExt"
        Me.pnl_ProgExt.Size = New System.Drawing.Size(311, 465)
        Me.pnl_ProgExt.TabIndex = 3
        '
        'grp_ProgExt1
        '
        Me.grp_ProgExt1.Controls.Add(Me.pic_ProgExtVorlage)
        Me.grp_ProgExt1.Controls.Add(Me.pic_ProgExt1)
        Me.grp_ProgExt1.Controls.Add(Me.txt_ProgExtPfad1)
        Me.grp_ProgExt1.Controls.Add(Me.btn_ProgExt1)
        Me.grp_ProgExt1.Controls.Add(Me.lbl_ProgExtBez1)
        Me.grp_ProgExt1.Controls.Add(Me.txt_ProgExtBez1)
        Me.grp_ProgExt1.Controls.Add(Me.lbl_ProgExtParam1)
        Me.grp_ProgExt1.Controls.Add(Me.txt_ProgExtParam1)
        Me.grp_ProgExt1.Location = New System.Drawing.Point(3, 3)
        Me.grp_ProgExt1.Name = "grp_ProgExt1"
        Me.grp_ProgExt1.Size = New System.Drawing.Size(303, 100)
        Me.grp_ProgExt1.TabIndex = 2
        Me.grp_ProgExt1.TabStop = False
        Me.grp_ProgExt1.Text = "Programm 1: Pfad, Bezeichnung, optionale Parameter"
        '
        'pic_ProgExtVorlage
        '
        Me.pic_ProgExtVorlage.Image = CType(resources.GetObject("pic_ProgExtVorlage.Image"), System.Drawing.Image)
        Me.pic_ProgExtVorlage.Location = New System.Drawing.Point(274, 44)
        Me.pic_ProgExtVorlage.Name = "pic_ProgExtVorlage"
        Me.pic_ProgExtVorlage.Size = New System.Drawing.Size(20, 20)
        Me.pic_ProgExtVorlage.TabIndex = 18
        Me.pic_ProgExtVorlage.TabStop = False
        Me.pic_ProgExtVorlage.Visible = False
        '
        'pic_ProgExt1
        '
        Me.pic_ProgExt1.Image = CType(resources.GetObject("pic_ProgExt1.Image"), System.Drawing.Image)
        Me.pic_ProgExt1.Location = New System.Drawing.Point(6, 18)
        Me.pic_ProgExt1.Name = "pic_ProgExt1"
        Me.pic_ProgExt1.Size = New System.Drawing.Size(20, 20)
        Me.pic_ProgExt1.TabIndex = 3
        Me.pic_ProgExt1.TabStop = False
        '
        'txt_ProgExtPfad1
        '
        Me.txt_ProgExtPfad1.Location = New System.Drawing.Point(28, 18)
        Me.txt_ProgExtPfad1.Name = "txt_ProgExtPfad1"
        Me.txt_ProgExtPfad1.Size = New System.Drawing.Size(239, 20)
        Me.txt_ProgExtPfad1.TabIndex = 1
        '
        'btn_ProgExt1
        '
        Me.btn_ProgExt1.Image = CType(resources.GetObject("btn_ProgExt1.Image"), System.Drawing.Image)
        Me.btn_ProgExt1.Location = New System.Drawing.Point(272, 17)
        Me.btn_ProgExt1.Name = "btn_ProgExt1"
        Me.btn_ProgExt1.Size = New System.Drawing.Size(23, 23)
        Me.btn_ProgExt1.TabIndex = 2
        Me.btn_ProgExt1.UseVisualStyleBackColor = True
        '
        'lbl_ProgExtBez1
        '
        Me.lbl_ProgExtBez1.AutoSize = True
        Me.lbl_ProgExtBez1.Location = New System.Drawing.Point(4, 47)
        Me.lbl_ProgExtBez1.Name = "lbl_ProgExtBez1"
        Me.lbl_ProgExtBez1.Size = New System.Drawing.Size(31, 13)
        Me.lbl_ProgExtBez1.TabIndex = 16
        Me.lbl_ProgExtBez1.Text = "Bez.:"
        '
        'txt_ProgExtBez1
        '
        Me.txt_ProgExtBez1.Location = New System.Drawing.Point(47, 44)
        Me.txt_ProgExtBez1.Name = "txt_ProgExtBez1"
        Me.txt_ProgExtBez1.Size = New System.Drawing.Size(220, 20)
        Me.txt_ProgExtBez1.TabIndex = 15
        '
        'lbl_ProgExtParam1
        '
        Me.lbl_ProgExtParam1.AutoSize = True
        Me.lbl_ProgExtParam1.Location = New System.Drawing.Point(3, 72)
        Me.lbl_ProgExtParam1.Name = "lbl_ProgExtParam1"
        Me.lbl_ProgExtParam1.Size = New System.Drawing.Size(43, 13)
        Me.lbl_ProgExtParam1.TabIndex = 17
        Me.lbl_ProgExtParam1.Text = "Param.:"
        '
        'txt_ProgExtParam1
        '
        Me.txt_ProgExtParam1.Location = New System.Drawing.Point(47, 70)
        Me.txt_ProgExtParam1.Name = "txt_ProgExtParam1"
        Me.txt_ProgExtParam1.Size = New System.Drawing.Size(220, 20)
        Me.txt_ProgExtParam1.TabIndex = 4
        '
        'grp_ProgExt2
        '
        Me.grp_ProgExt2.Controls.Add(Me.pic_ProgExt2)
        Me.grp_ProgExt2.Controls.Add(Me.txt_ProgExtPfad2)
        Me.grp_ProgExt2.Controls.Add(Me.btn_ProgExt2)
        Me.grp_ProgExt2.Controls.Add(Me.lbl_ProgExtBez2)
        Me.grp_ProgExt2.Controls.Add(Me.txt_ProgExtBez2)
        Me.grp_ProgExt2.Controls.Add(Me.lbl_ProgExtParam2)
        Me.grp_ProgExt2.Controls.Add(Me.txt_ProgExtParam2)
        Me.grp_ProgExt2.Location = New System.Drawing.Point(3, 108)
        Me.grp_ProgExt2.Name = "grp_ProgExt2"
        Me.grp_ProgExt2.Size = New System.Drawing.Size(303, 100)
        Me.grp_ProgExt2.TabIndex = 3
        Me.grp_ProgExt2.TabStop = False
        Me.grp_ProgExt2.Text = "Programm 2: Pfad, Bezeichnung, optionale Parameter"
        '
        'pic_ProgExt2
        '
        Me.pic_ProgExt2.Image = CType(resources.GetObject("pic_ProgExt2.Image"), System.Drawing.Image)
        Me.pic_ProgExt2.Location = New System.Drawing.Point(6, 18)
        Me.pic_ProgExt2.Name = "pic_ProgExt2"
        Me.pic_ProgExt2.Size = New System.Drawing.Size(20, 20)
        Me.pic_ProgExt2.TabIndex = 7
        Me.pic_ProgExt2.TabStop = False
        '
        'txt_ProgExtPfad2
        '
        Me.txt_ProgExtPfad2.Location = New System.Drawing.Point(28, 18)
        Me.txt_ProgExtPfad2.Name = "txt_ProgExtPfad2"
        Me.txt_ProgExtPfad2.Size = New System.Drawing.Size(239, 20)
        Me.txt_ProgExtPfad2.TabIndex = 5
        '
        'btn_ProgExt2
        '
        Me.btn_ProgExt2.Image = CType(resources.GetObject("btn_ProgExt2.Image"), System.Drawing.Image)
        Me.btn_ProgExt2.Location = New System.Drawing.Point(272, 17)
        Me.btn_ProgExt2.Name = "btn_ProgExt2"
        Me.btn_ProgExt2.Size = New System.Drawing.Size(23, 23)
        Me.btn_ProgExt2.TabIndex = 6
        Me.btn_ProgExt2.UseVisualStyleBackColor = True
        '
        'lbl_ProgExtBez2
        '
        Me.lbl_ProgExtBez2.AutoSize = True
        Me.lbl_ProgExtBez2.Location = New System.Drawing.Point(4, 47)
        Me.lbl_ProgExtBez2.Name = "lbl_ProgExtBez2"
        Me.lbl_ProgExtBez2.Size = New System.Drawing.Size(31, 13)
        Me.lbl_ProgExtBez2.TabIndex = 19
        Me.lbl_ProgExtBez2.Text = "Bez.:"
        '
        'txt_ProgExtBez2
        '
        Me.txt_ProgExtBez2.Location = New System.Drawing.Point(47, 44)
        Me.txt_ProgExtBez2.Name = "txt_ProgExtBez2"
        Me.txt_ProgExtBez2.Size = New System.Drawing.Size(220, 20)
        Me.txt_ProgExtBez2.TabIndex = 18
        '
        'lbl_ProgExtParam2
        '
        Me.lbl_ProgExtParam2.AutoSize = True
        Me.lbl_ProgExtParam2.Location = New System.Drawing.Point(3, 72)
        Me.lbl_ProgExtParam2.Name = "lbl_ProgExtParam2"
        Me.lbl_ProgExtParam2.Size = New System.Drawing.Size(43, 13)
        Me.lbl_ProgExtParam2.TabIndex = 20
        Me.lbl_ProgExtParam2.Text = "Param.:"
        '
        'txt_ProgExtParam2
        '
        Me.txt_ProgExtParam2.Location = New System.Drawing.Point(47, 70)
        Me.txt_ProgExtParam2.Name = "txt_ProgExtParam2"
        Me.txt_ProgExtParam2.Size = New System.Drawing.Size(220, 20)
        Me.txt_ProgExtParam2.TabIndex = 8
        '
        'grp_ProgExt3
        '
        Me.grp_ProgExt3.Controls.Add(Me.pic_ProgExt3)
        Me.grp_ProgExt3.Controls.Add(Me.txt_ProgExtPfad3)
        Me.grp_ProgExt3.Controls.Add(Me.btn_ProgExt3)
        Me.grp_ProgExt3.Controls.Add(Me.lbl_ProgExtBez3)
        Me.grp_ProgExt3.Controls.Add(Me.txt_ProgExtBez3)
        Me.grp_ProgExt3.Controls.Add(Me.lbl_ProgExtParam3)
        Me.grp_ProgExt3.Controls.Add(Me.txt_ProgExtParam3)
        Me.grp_ProgExt3.Location = New System.Drawing.Point(3, 213)
        Me.grp_ProgExt3.Name = "grp_ProgExt3"
        Me.grp_ProgExt3.Size = New System.Drawing.Size(303, 100)
        Me.grp_ProgExt3.TabIndex = 4
        Me.grp_ProgExt3.TabStop = False
        Me.grp_ProgExt3.Text = "Programm 3: Pfad, Bezeichnung, optionale Parameter"
        '
        'pic_ProgExt3
        '
        Me.pic_ProgExt3.Image = CType(resources.GetObject("pic_ProgExt3.Image"), System.Drawing.Image)
        Me.pic_ProgExt3.Location = New System.Drawing.Point(6, 18)
        Me.pic_ProgExt3.Name = "pic_ProgExt3"
        Me.pic_ProgExt3.Size = New System.Drawing.Size(20, 20)
        Me.pic_ProgExt3.TabIndex = 11
        Me.pic_ProgExt3.TabStop = False
        '
        'txt_ProgExtPfad3
        '
        Me.txt_ProgExtPfad3.Location = New System.Drawing.Point(28, 18)
        Me.txt_ProgExtPfad3.Name = "txt_ProgExtPfad3"
        Me.txt_ProgExtPfad3.Size = New System.Drawing.Size(239, 20)
        Me.txt_ProgExtPfad3.TabIndex = 9
        '
        'btn_ProgExt3
        '
        Me.btn_ProgExt3.Image = CType(resources.GetObject("btn_ProgExt3.Image"), System.Drawing.Image)
        Me.btn_ProgExt3.Location = New System.Drawing.Point(272, 17)
        Me.btn_ProgExt3.Name = "btn_ProgExt3"
        Me.btn_ProgExt3.Size = New System.Drawing.Size(23, 23)
        Me.btn_ProgExt3.TabIndex = 10
        Me.btn_ProgExt3.UseVisualStyleBackColor = True
        '
        'lbl_ProgExtBez3
        '
        Me.lbl_ProgExtBez3.AutoSize = True
        Me.lbl_ProgExtBez3.Location = New System.Drawing.Point(4, 47)
        Me.lbl_ProgExtBez3.Name = "lbl_ProgExtBez3"
        Me.lbl_ProgExtBez3.Size = New System.Drawing.Size(31, 13)
        Me.lbl_ProgExtBez3.TabIndex = 22
        Me.lbl_ProgExtBez3.Text = "Bez.:"
        '
        'txt_ProgExtBez3
        '
        Me.txt_ProgExtBez3.Location = New System.Drawing.Point(47, 44)
        Me.txt_ProgExtBez3.Name = "txt_ProgExtBez3"
        Me.txt_ProgExtBez3.Size = New System.Drawing.Size(220, 20)
        Me.txt_ProgExtBez3.TabIndex = 21
        '
        'lbl_ProgExtParam3
        '
        Me.lbl_ProgExtParam3.AutoSize = True
        Me.lbl_ProgExtParam3.Location = New System.Drawing.Point(3, 72)
        Me.lbl_ProgExtParam3.Name = "lbl_ProgExtParam3"
        Me.lbl_ProgExtParam3.Size = New System.Drawing.Size(43, 13)
        Me.lbl_ProgExtParam3.TabIndex = 23
        Me.lbl_ProgExtParam3.Text = "Param.:"
        '
        'txt_ProgExtParam3
        '
        Me.txt_ProgExtParam3.Location = New System.Drawing.Point(47, 69)
        Me.txt_ProgExtParam3.Name = "txt_ProgExtParam3"
        Me.txt_ProgExtParam3.Size = New System.Drawing.Size(220, 20)
        Me.txt_ProgExtParam3.TabIndex = 12
        '
        'grp_ProgExtInfo
        '
        Me.grp_ProgExtInfo.Controls.Add(Me.lbl_ProgExtInfo)
        Me.grp_ProgExtInfo.Location = New System.Drawing.Point(3, 320)
        Me.grp_ProgExtInfo.Name = "grp_ProgExtInfo"
        Me.grp_ProgExtInfo.Size = New System.Drawing.Size(303, 141)
        Me.grp_ProgExtInfo.TabIndex = 5
        Me.grp_ProgExtInfo.TabStop = False
        Me.grp_ProgExtInfo.Text = "Info"
        '
        'lbl_ProgExtInfo
        '
        Me.lbl_ProgExtInfo.ForeColor = System.Drawing.Color.Green
        Me.lbl_ProgExtInfo.Location = New System.Drawing.Point(3, 13)
        Me.lbl_ProgExtInfo.Name = "lbl_ProgExtInfo"
        Me.lbl_ProgExtInfo.Size = New System.Drawing.Size(291, 121)
        Me.lbl_ProgExtInfo.TabIndex = 13
        Me.lbl_ProgExtInfo.Text = resources.GetString("lbl_ProgExtInfo.Text")
        '
        'pnl_HotKey
        '
        Me.pnl_HotKey.AutoScroll = True
        Me.pnl_HotKey.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_HotKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_HotKey.Controls.Add(Me.grp_HK_Screen)
        Me.pnl_HotKey.Controls.Add(Me.grp_HK_Window)
        Me.pnl_HotKey.Controls.Add(Me.grp_HK_Area)
        Me.pnl_HotKey.Controls.Add(Me.grp_HK_Elem)
        Me.pnl_HotKey.Controls.Add(Me.lbl_HKInfoUnzul)
        Me.pnl_HotKey.Controls.Add(Me.cbo_HKUnzul)
        Me.pnl_HotKey.Location = New System.Drawing.Point(0, 0)
        Me.pnl_HotKey.Name = "pnl_HotKey"
        Me.pnl_HotKey.Size = New System.Drawing.Size(311, 465)
        Me.pnl_HotKey.TabIndex = 0
        '
        'grp_HK_Screen
        '
        Me.grp_HK_Screen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_HK_Screen.Controls.Add(Me.pic_HKScr)
        Me.grp_HK_Screen.Controls.Add(Me.chk_HKScrOK)
        Me.grp_HK_Screen.Controls.Add(Me.chk_HKScrALT)
        Me.grp_HK_Screen.Controls.Add(Me.chk_HKScrSTRG)
        Me.grp_HK_Screen.Controls.Add(Me.chk_HKScrUMSCH)
        Me.grp_HK_Screen.Controls.Add(Me.cbo_HKScrHotKey)
        Me.grp_HK_Screen.Controls.Add(Me.lbl_HKInfoScreen)
        Me.grp_HK_Screen.Location = New System.Drawing.Point(3, 3)
        Me.grp_HK_Screen.Name = "grp_HK_Screen"
        Me.grp_HK_Screen.Size = New System.Drawing.Size(303, 95)
        Me.grp_HK_Screen.TabIndex = 0
        Me.grp_HK_Screen.TabStop = False
        Me.grp_HK_Screen.Text = "       Tastenkombination für Screenshot-Art 'Bildschirm'"
        '
        'pic_HKScr
        '
        Me.pic_HKScr.Image = CType(resources.GetObject("pic_HKScr.Image"), System.Drawing.Image)
        Me.pic_HKScr.Location = New System.Drawing.Point(9, 0)
        Me.pic_HKScr.Name = "pic_HKScr"
        Me.pic_HKScr.Size = New System.Drawing.Size(16, 16)
        Me.pic_HKScr.TabIndex = 5
        Me.pic_HKScr.TabStop = False
        '
        'chk_HKScrOK
        '
        Me.chk_HKScrOK.AutoSize = True
        Me.chk_HKScrOK.Location = New System.Drawing.Point(7, 19)
        Me.chk_HKScrOK.Name = "chk_HKScrOK"
        Me.chk_HKScrOK.Size = New System.Drawing.Size(165, 17)
        Me.chk_HKScrOK.TabIndex = 0
        Me.chk_HKScrOK.Text = "Tastenkombination aktivieren"
        Me.chk_HKScrOK.UseVisualStyleBackColor = True
        '
        'chk_HKScrALT
        '
        Me.chk_HKScrALT.AutoSize = True
        Me.chk_HKScrALT.Location = New System.Drawing.Point(7, 42)
        Me.chk_HKScrALT.Name = "chk_HKScrALT"
        Me.chk_HKScrALT.Size = New System.Drawing.Size(52, 17)
        Me.chk_HKScrALT.TabIndex = 1
        Me.chk_HKScrALT.Text = "ALT+"
        Me.chk_HKScrALT.UseVisualStyleBackColor = True
        '
        'chk_HKScrSTRG
        '
        Me.chk_HKScrSTRG.AutoSize = True
        Me.chk_HKScrSTRG.Enabled = False
        Me.chk_HKScrSTRG.Location = New System.Drawing.Point(59, 42)
        Me.chk_HKScrSTRG.Name = "chk_HKScrSTRG"
        Me.chk_HKScrSTRG.Size = New System.Drawing.Size(62, 17)
        Me.chk_HKScrSTRG.TabIndex = 2
        Me.chk_HKScrSTRG.Text = "STRG+"
        Me.chk_HKScrSTRG.UseVisualStyleBackColor = True
        '
        'chk_HKScrUMSCH
        '
        Me.chk_HKScrUMSCH.AutoSize = True
        Me.chk_HKScrUMSCH.Location = New System.Drawing.Point(121, 42)
        Me.chk_HKScrUMSCH.Name = "chk_HKScrUMSCH"
        Me.chk_HKScrUMSCH.Size = New System.Drawing.Size(71, 17)
        Me.chk_HKScrUMSCH.TabIndex = 3
        Me.chk_HKScrUMSCH.Text = "UMSCH+"
        Me.chk_HKScrUMSCH.UseVisualStyleBackColor = True
        '
        'cbo_HKScrHotKey
        '
        Me.cbo_HKScrHotKey.FormattingEnabled = True
        Me.cbo_HKScrHotKey.Location = New System.Drawing.Point(195, 40)
        Me.cbo_HKScrHotKey.Name = "cbo_HKScrHotKey"
        Me.cbo_HKScrHotKey.Size = New System.Drawing.Size(104, 21)
        Me.cbo_HKScrHotKey.Sorted = True
        Me.cbo_HKScrHotKey.TabIndex = 4
        '
        'lbl_HKInfoScreen
        '
        Me.lbl_HKInfoScreen.ForeColor = System.Drawing.Color.Red
        Me.lbl_HKInfoScreen.Location = New System.Drawing.Point(6, 62)
        Me.lbl_HKInfoScreen.Name = "lbl_HKInfoScreen"
        Me.lbl_HKInfoScreen.Size = New System.Drawing.Size(292, 28)
        Me.lbl_HKInfoScreen.TabIndex = 5
        '
        'grp_HK_Window
        '
        Me.grp_HK_Window.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_HK_Window.Controls.Add(Me.pic_HKWind)
        Me.grp_HK_Window.Controls.Add(Me.chk_HKWindOK)
        Me.grp_HK_Window.Controls.Add(Me.chk_HKWindALT)
        Me.grp_HK_Window.Controls.Add(Me.chk_HKWindSTRG)
        Me.grp_HK_Window.Controls.Add(Me.chk_HKWindUMSCH)
        Me.grp_HK_Window.Controls.Add(Me.cbo_HKWindHotKey)
        Me.grp_HK_Window.Controls.Add(Me.lbl_HKInfoWindow)
        Me.grp_HK_Window.Location = New System.Drawing.Point(3, 104)
        Me.grp_HK_Window.Name = "grp_HK_Window"
        Me.grp_HK_Window.Size = New System.Drawing.Size(303, 95)
        Me.grp_HK_Window.TabIndex = 1
        Me.grp_HK_Window.TabStop = False
        Me.grp_HK_Window.Text = "       Tastenkombination für Screenshot-Art 'Fenster'"
        '
        'pic_HKWind
        '
        Me.pic_HKWind.Image = CType(resources.GetObject("pic_HKWind.Image"), System.Drawing.Image)
        Me.pic_HKWind.Location = New System.Drawing.Point(9, 0)
        Me.pic_HKWind.Name = "pic_HKWind"
        Me.pic_HKWind.Size = New System.Drawing.Size(16, 16)
        Me.pic_HKWind.TabIndex = 5
        Me.pic_HKWind.TabStop = False
        '
        'chk_HKWindOK
        '
        Me.chk_HKWindOK.AutoSize = True
        Me.chk_HKWindOK.Location = New System.Drawing.Point(7, 19)
        Me.chk_HKWindOK.Name = "chk_HKWindOK"
        Me.chk_HKWindOK.Size = New System.Drawing.Size(165, 17)
        Me.chk_HKWindOK.TabIndex = 0
        Me.chk_HKWindOK.Text = "Tastenkombination aktivieren"
        Me.chk_HKWindOK.UseVisualStyleBackColor = True
        '
        'chk_HKWindALT
        '
        Me.chk_HKWindALT.AutoSize = True
        Me.chk_HKWindALT.Location = New System.Drawing.Point(7, 42)
        Me.chk_HKWindALT.Name = "chk_HKWindALT"
        Me.chk_HKWindALT.Size = New System.Drawing.Size(52, 17)
        Me.chk_HKWindALT.TabIndex = 1
        Me.chk_HKWindALT.Text = "ALT+"
        Me.chk_HKWindALT.UseVisualStyleBackColor = True
        '
        'chk_HKWindSTRG
        '
        Me.chk_HKWindSTRG.AutoSize = True
        Me.chk_HKWindSTRG.Enabled = False
        Me.chk_HKWindSTRG.Location = New System.Drawing.Point(59, 42)
        Me.chk_HKWindSTRG.Name = "chk_HKWindSTRG"
        Me.chk_HKWindSTRG.Size = New System.Drawing.Size(62, 17)
        Me.chk_HKWindSTRG.TabIndex = 2
        Me.chk_HKWindSTRG.Text = "STRG+"
        Me.chk_HKWindSTRG.UseVisualStyleBackColor = True
        '
        'chk_HKWindUMSCH
        '
        Me.chk_HKWindUMSCH.AutoSize = True
        Me.chk_HKWindUMSCH.Location = New System.Drawing.Point(121, 42)
        Me.chk_HKWindUMSCH.Name = "chk_HKWindUMSCH"
        Me.chk_HKWindUMSCH.Size = New System.Drawing.Size(71, 17)
        Me.chk_HKWindUMSCH.TabIndex = 3
        Me.chk_HKWindUMSCH.Text = "UMSCH+"
        Me.chk_HKWindUMSCH.UseVisualStyleBackColor = True
        '
        'cbo_HKWindHotKey
        '
        Me.cbo_HKWindHotKey.FormattingEnabled = True
        Me.cbo_HKWindHotKey.Location = New System.Drawing.Point(195, 40)
        Me.cbo_HKWindHotKey.Name = "cbo_HKWindHotKey"
        Me.cbo_HKWindHotKey.Size = New System.Drawing.Size(104, 21)
        Me.cbo_HKWindHotKey.Sorted = True
        Me.cbo_HKWindHotKey.TabIndex = 4
        '
        'lbl_HKInfoWindow
        '
        Me.lbl_HKInfoWindow.ForeColor = System.Drawing.Color.Red
        Me.lbl_HKInfoWindow.Location = New System.Drawing.Point(6, 62)
        Me.lbl_HKInfoWindow.Name = "lbl_HKInfoWindow"
        Me.lbl_HKInfoWindow.Size = New System.Drawing.Size(292, 28)
        Me.lbl_HKInfoWindow.TabIndex = 5
        '
        'grp_HK_Area
        '
        Me.grp_HK_Area.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_HK_Area.Controls.Add(Me.pic_HKArea)
        Me.grp_HK_Area.Controls.Add(Me.chk_HKAreaOK)
        Me.grp_HK_Area.Controls.Add(Me.chk_HKAreaALT)
        Me.grp_HK_Area.Controls.Add(Me.chk_HKAreaSTRG)
        Me.grp_HK_Area.Controls.Add(Me.chk_HKAreaUMSCH)
        Me.grp_HK_Area.Controls.Add(Me.cbo_HKAreaHotKey)
        Me.grp_HK_Area.Controls.Add(Me.lbl_HKInfoArea)
        Me.grp_HK_Area.Location = New System.Drawing.Point(3, 205)
        Me.grp_HK_Area.Name = "grp_HK_Area"
        Me.grp_HK_Area.Size = New System.Drawing.Size(303, 95)
        Me.grp_HK_Area.TabIndex = 3
        Me.grp_HK_Area.TabStop = False
        Me.grp_HK_Area.Text = "       Tastenkombination für Screenshot-Art 'Bereich'"
        '
        'pic_HKArea
        '
        Me.pic_HKArea.Image = CType(resources.GetObject("pic_HKArea.Image"), System.Drawing.Image)
        Me.pic_HKArea.Location = New System.Drawing.Point(9, 0)
        Me.pic_HKArea.Name = "pic_HKArea"
        Me.pic_HKArea.Size = New System.Drawing.Size(16, 16)
        Me.pic_HKArea.TabIndex = 5
        Me.pic_HKArea.TabStop = False
        '
        'chk_HKAreaOK
        '
        Me.chk_HKAreaOK.AutoSize = True
        Me.chk_HKAreaOK.Location = New System.Drawing.Point(7, 19)
        Me.chk_HKAreaOK.Name = "chk_HKAreaOK"
        Me.chk_HKAreaOK.Size = New System.Drawing.Size(165, 17)
        Me.chk_HKAreaOK.TabIndex = 0
        Me.chk_HKAreaOK.Text = "Tastenkombination aktivieren"
        Me.chk_HKAreaOK.UseVisualStyleBackColor = True
        '
        'chk_HKAreaALT
        '
        Me.chk_HKAreaALT.AutoSize = True
        Me.chk_HKAreaALT.Location = New System.Drawing.Point(7, 42)
        Me.chk_HKAreaALT.Name = "chk_HKAreaALT"
        Me.chk_HKAreaALT.Size = New System.Drawing.Size(52, 17)
        Me.chk_HKAreaALT.TabIndex = 1
        Me.chk_HKAreaALT.Text = "ALT+"
        Me.chk_HKAreaALT.UseVisualStyleBackColor = True
        '
        'chk_HKAreaSTRG
        '
        Me.chk_HKAreaSTRG.AutoSize = True
        Me.chk_HKAreaSTRG.Enabled = False
        Me.chk_HKAreaSTRG.Location = New System.Drawing.Point(59, 42)
        Me.chk_HKAreaSTRG.Name = "chk_HKAreaSTRG"
        Me.chk_HKAreaSTRG.Size = New System.Drawing.Size(62, 17)
        Me.chk_HKAreaSTRG.TabIndex = 2
        Me.chk_HKAreaSTRG.Text = "STRG+"
        Me.chk_HKAreaSTRG.UseVisualStyleBackColor = True
        '
        'chk_HKAreaUMSCH
        '
        Me.chk_HKAreaUMSCH.AutoSize = True
        Me.chk_HKAreaUMSCH.Location = New System.Drawing.Point(121, 42)
        Me.chk_HKAreaUMSCH.Name = "chk_HKAreaUMSCH"
        Me.chk_HKAreaUMSCH.Size = New System.Drawing.Size(71, 17)
        Me.chk_HKAreaUMSCH.TabIndex = 3
        Me.chk_HKAreaUMSCH.Text = "UMSCH+"
        Me.chk_HKAreaUMSCH.UseVisualStyleBackColor = True
        '
        'cbo_HKAreaHotKey
        '
        Me.cbo_HKAreaHotKey.FormattingEnabled = True
        Me.cbo_HKAreaHotKey.Location = New System.Drawing.Point(195, 40)
        Me.cbo_HKAreaHotKey.Name = "cbo_HKAreaHotKey"
        Me.cbo_HKAreaHotKey.Size = New System.Drawing.Size(104, 21)
        Me.cbo_HKAreaHotKey.Sorted = True
        Me.cbo_HKAreaHotKey.TabIndex = 4
        '
        'lbl_HKInfoArea
        '
        Me.lbl_HKInfoArea.ForeColor = System.Drawing.Color.Red
        Me.lbl_HKInfoArea.Location = New System.Drawing.Point(6, 62)
        Me.lbl_HKInfoArea.Name = "lbl_HKInfoArea"
        Me.lbl_HKInfoArea.Size = New System.Drawing.Size(292, 28)
        Me.lbl_HKInfoArea.TabIndex = 5
        '
        'grp_HK_Elem
        '
        Me.grp_HK_Elem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_HK_Elem.Controls.Add(Me.pic_HKElem)
        Me.grp_HK_Elem.Controls.Add(Me.chk_HKElemOK)
        Me.grp_HK_Elem.Controls.Add(Me.chk_HKElemALT)
        Me.grp_HK_Elem.Controls.Add(Me.chk_HKElemSTRG)
        Me.grp_HK_Elem.Controls.Add(Me.chk_HKElemUMSCH)
        Me.grp_HK_Elem.Controls.Add(Me.cbo_HKElemHotKey)
        Me.grp_HK_Elem.Controls.Add(Me.lbl_HKInfoElement)
        Me.grp_HK_Elem.Location = New System.Drawing.Point(3, 306)
        Me.grp_HK_Elem.Name = "grp_HK_Elem"
        Me.grp_HK_Elem.Size = New System.Drawing.Size(303, 95)
        Me.grp_HK_Elem.TabIndex = 2
        Me.grp_HK_Elem.TabStop = False
        Me.grp_HK_Elem.Text = "       Tastenkombination für Screenshot-Art 'Element'"
        '
        'pic_HKElem
        '
        Me.pic_HKElem.Image = CType(resources.GetObject("pic_HKElem.Image"), System.Drawing.Image)
        Me.pic_HKElem.Location = New System.Drawing.Point(9, 0)
        Me.pic_HKElem.Name = "pic_HKElem"
        Me.pic_HKElem.Size = New System.Drawing.Size(16, 16)
        Me.pic_HKElem.TabIndex = 5
        Me.pic_HKElem.TabStop = False
        '
        'chk_HKElemOK
        '
        Me.chk_HKElemOK.AutoSize = True
        Me.chk_HKElemOK.Location = New System.Drawing.Point(7, 19)
        Me.chk_HKElemOK.Name = "chk_HKElemOK"
        Me.chk_HKElemOK.Size = New System.Drawing.Size(165, 17)
        Me.chk_HKElemOK.TabIndex = 0
        Me.chk_HKElemOK.Text = "Tastenkombination aktivieren"
        Me.chk_HKElemOK.UseVisualStyleBackColor = True
        '
        'chk_HKElemALT
        '
        Me.chk_HKElemALT.AutoSize = True
        Me.chk_HKElemALT.Location = New System.Drawing.Point(7, 42)
        Me.chk_HKElemALT.Name = "chk_HKElemALT"
        Me.chk_HKElemALT.Size = New System.Drawing.Size(52, 17)
        Me.chk_HKElemALT.TabIndex = 1
        Me.chk_HKElemALT.Text = "ALT+"
        Me.chk_HKElemALT.UseVisualStyleBackColor = True
        '
        'chk_HKElemSTRG
        '
        Me.chk_HKElemSTRG.AutoSize = True
        Me.chk_HKElemSTRG.Enabled = False
        Me.chk_HKElemSTRG.Location = New System.Drawing.Point(59, 42)
        Me.chk_HKElemSTRG.Name = "chk_HKElemSTRG"
        Me.chk_HKElemSTRG.Size = New System.Drawing.Size(62, 17)
        Me.chk_HKElemSTRG.TabIndex = 2
        Me.chk_HKElemSTRG.Text = "STRG+"
        Me.chk_HKElemSTRG.UseVisualStyleBackColor = True
        '
        'chk_HKElemUMSCH
        '
        Me.chk_HKElemUMSCH.AutoSize = True
        Me.chk_HKElemUMSCH.Location = New System.Drawing.Point(121, 42)
        Me.chk_HKElemUMSCH.Name = "chk_HKElemUMSCH"
        Me.chk_HKElemUMSCH.Size = New System.Drawing.Size(71, 17)
        Me.chk_HKElemUMSCH.TabIndex = 3
        Me.chk_HKElemUMSCH.Text = "UMSCH+"
        Me.chk_HKElemUMSCH.UseVisualStyleBackColor = True
        '
        'cbo_HKElemHotKey
        '
        Me.cbo_HKElemHotKey.FormattingEnabled = True
        Me.cbo_HKElemHotKey.Location = New System.Drawing.Point(195, 40)
        Me.cbo_HKElemHotKey.Name = "cbo_HKElemHotKey"
        Me.cbo_HKElemHotKey.Size = New System.Drawing.Size(104, 21)
        Me.cbo_HKElemHotKey.Sorted = True
        Me.cbo_HKElemHotKey.TabIndex = 4
        '
        'lbl_HKInfoElement
        '
        Me.lbl_HKInfoElement.ForeColor = System.Drawing.Color.Red
        Me.lbl_HKInfoElement.Location = New System.Drawing.Point(6, 62)
        Me.lbl_HKInfoElement.Name = "lbl_HKInfoElement"
        Me.lbl_HKInfoElement.Size = New System.Drawing.Size(292, 28)
        Me.lbl_HKInfoElement.TabIndex = 5
        '
        'lbl_HKInfoUnzul
        '
        Me.lbl_HKInfoUnzul.ForeColor = System.Drawing.Color.Green
        Me.lbl_HKInfoUnzul.Location = New System.Drawing.Point(3, 404)
        Me.lbl_HKInfoUnzul.Name = "lbl_HKInfoUnzul"
        Me.lbl_HKInfoUnzul.Size = New System.Drawing.Size(304, 29)
        Me.lbl_HKInfoUnzul.TabIndex = 4
        Me.lbl_HKInfoUnzul.Text = "Übersicht über alle vom System zum Programmstart erkannte unzulässige Tastaturkürz" & _
            "el:"
        '
        'cbo_HKUnzul
        '
        Me.cbo_HKUnzul.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_HKUnzul.FormattingEnabled = True
        Me.cbo_HKUnzul.Location = New System.Drawing.Point(3, 436)
        Me.cbo_HKUnzul.Name = "cbo_HKUnzul"
        Me.cbo_HKUnzul.Size = New System.Drawing.Size(304, 21)
        Me.cbo_HKUnzul.Sorted = True
        Me.cbo_HKUnzul.TabIndex = 5
        '
        'chk_AnsZoomVariabel
        '
        Me.chk_AnsZoomVariabel.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_AnsZoomVariabel.Location = New System.Drawing.Point(7, 44)
        Me.chk_AnsZoomVariabel.Name = "chk_AnsZoomVariabel"
        Me.chk_AnsZoomVariabel.Size = New System.Drawing.Size(288, 18)
        Me.chk_AnsZoomVariabel.TabIndex = 2
        Me.chk_AnsZoomVariabel.Text = "Anzeige Zoomfenster (Bereich) variabel"
        Me.chk_AnsZoomVariabel.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_AnsZoomVariabel.UseVisualStyleBackColor = True
        '
        'Frm_Opt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 518)
        Me.Controls.Add(Me.spl_opt)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_Opt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Optionen"
        Me.spl_opt.Panel1.ResumeLayout(False)
        Me.spl_opt.Panel2.ResumeLayout(False)
        Me.spl_opt.ResumeLayout(False)
        Me.grp_Zuruecksetzen.ResumeLayout(False)
        Me.grp_Zuruecksetzen.PerformLayout()
        Me.pnl_Optionen.ResumeLayout(False)
        Me.grp_Optionen.ResumeLayout(False)
        Me.grp_OptZurueck.ResumeLayout(False)
        Me.pnl_Allgemein.ResumeLayout(False)
        Me.grp_AllgUndo.ResumeLayout(False)
        Me.grp_AllgUndo.PerformLayout()
        CType(Me.nup_Undo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Allgemein.ResumeLayout(False)
        Me.grp_Allgemein.PerformLayout()
        Me.grp_Automatismen.ResumeLayout(False)
        Me.grp_AllgDruck.ResumeLayout(False)
        Me.grp_AllgDruck.PerformLayout()
        Me.pnl_Ansicht.ResumeLayout(False)
        Me.grp_Ansicht.ResumeLayout(False)
        Me.grp_Fadenkreuz.ResumeLayout(False)
        Me.grp_Fadenkreuz.PerformLayout()
        CType(Me.pic_AnsFKVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Auswahlrahmen.ResumeLayout(False)
        Me.grp_Auswahlrahmen.PerformLayout()
        CType(Me.pic_AnsRhmIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_AnsRhmVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Gitter.ResumeLayout(False)
        Me.grp_Gitter.PerformLayout()
        CType(Me.pic_AnsGitterIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_AnsGitterVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_AnsGitterZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Magnet.ResumeLayout(False)
        Me.grp_Magnet.PerformLayout()
        CType(Me.pic_AnsMagEIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_AnsMagRIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_AnsMagnVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_AnsMagn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_AnsInfo.ResumeLayout(False)
        Me.pnl_Screenshot.ResumeLayout(False)
        Me.grp_Screenshot.ResumeLayout(False)
        Me.grp_Screenshot.PerformLayout()
        Me.grp_ScrInfo.ResumeLayout(False)
        Me.grp_ScrAktual.ResumeLayout(False)
        Me.grp_ScrAktual.PerformLayout()
        CType(Me.nup_Aktualisierung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Speichern.ResumeLayout(False)
        Me.grp_SpeichFormJPG.ResumeLayout(False)
        Me.grp_SpeichFormJPG.PerformLayout()
        CType(Me.nup_jpgQuali, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trb_jpgQuali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_SpeichFormTIF.ResumeLayout(False)
        Me.grp_SpeichFormTIF.PerformLayout()
        Me.grp_SpeichDialog.ResumeLayout(False)
        Me.grp_SpeichDialog.PerformLayout()
        Me.grp_SpInfo.ResumeLayout(False)
        Me.pnl_SymbLst.ResumeLayout(False)
        Me.grp_SymbVerw.ResumeLayout(False)
        Me.grp_SymbVerw.PerformLayout()
        Me.grp_SymbZurueck.ResumeLayout(False)
        Me.grp_SymbZurueck.PerformLayout()
        Me.pnl_ProgOberfl.ResumeLayout(False)
        Me.grp_ProgInh.ResumeLayout(False)
        Me.grp_ProgInh.PerformLayout()
        Me.grp_ProgRegVor.ResumeLayout(False)
        Me.grp_ProgRegVor.PerformLayout()
        CType(Me.pic_ProgRegVor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_ProgRegBreite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_ProgRegHoehe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_AllgFenster.ResumeLayout(False)
        Me.grp_AllgFenster.PerformLayout()
        Me.pnl_ProgExt.ResumeLayout(False)
        Me.grp_ProgExt1.ResumeLayout(False)
        Me.grp_ProgExt1.PerformLayout()
        CType(Me.pic_ProgExtVorlage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_ProgExt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ProgExt2.ResumeLayout(False)
        Me.grp_ProgExt2.PerformLayout()
        CType(Me.pic_ProgExt2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ProgExt3.ResumeLayout(False)
        Me.grp_ProgExt3.PerformLayout()
        CType(Me.pic_ProgExt3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ProgExtInfo.ResumeLayout(False)
        Me.pnl_HotKey.ResumeLayout(False)
        Me.grp_HK_Screen.ResumeLayout(False)
        Me.grp_HK_Screen.PerformLayout()
        CType(Me.pic_HKScr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_HK_Window.ResumeLayout(False)
        Me.grp_HK_Window.PerformLayout()
        CType(Me.pic_HKWind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_HK_Area.ResumeLayout(False)
        Me.grp_HK_Area.PerformLayout()
        CType(Me.pic_HKArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_HK_Elem.ResumeLayout(False)
        Me.grp_HK_Elem.PerformLayout()
        CType(Me.pic_HKElem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
