Partial Class frm_Save
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Save))
        Me.spl_Dat_Opt = New System.Windows.Forms.SplitContainer()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.spl_Vor = New System.Windows.Forms.SplitContainer()
        Me.tbl_Dateinamen = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_verzDatAnz = New System.Windows.Forms.Label()
        Me.lv_Dat = New System.Windows.Forms.ListView()
        Me.colDatName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDatTyp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDatGroesse = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDatAend = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imgDatSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.tbl_Vorschau = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_markName = New System.Windows.Forms.Label()
        Me.lbl_markDat = New System.Windows.Forms.Label()
        Me.pic_vor = New System.Windows.Forms.PictureBox()
        Me.ts_Verz = New System.Windows.Forms.ToolStrip()
        Me.tb_lblVerz = New System.Windows.Forms.ToolStripLabel()
        Me.tb_cboVerz = New System.Windows.Forms.ToolStripComboBox()
        Me.tb_btnVerzWechsel = New System.Windows.Forms.ToolStripButton()
        Me.tb_VerzSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_VerzNOben = New System.Windows.Forms.ToolStripButton()
        Me.tb_VerzNeu = New System.Windows.Forms.ToolStripButton()
        Me.ts_Std = New System.Windows.Forms.ToolStrip()
        Me.tb_DatLoesch = New System.Windows.Forms.ToolStripButton()
        Me.tb_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_lblFilter = New System.Windows.Forms.ToolStripLabel()
        Me.tb_cboFilter = New System.Windows.Forms.ToolStripComboBox()
        Me.tb_AnsAktual = New System.Windows.Forms.ToolStripButton()
        Me.tb_AnsFilter = New System.Windows.Forms.ToolStripButton()
        Me.tb_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_AnsZoomOpt = New System.Windows.Forms.ToolStripButton()
        Me.tb_AnsGrafInfo = New System.Windows.Forms.ToolStripButton()
        Me.tb_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tb_Verz1 = New System.Windows.Forms.ToolStripButton()
        Me.tb_Verz2 = New System.Windows.Forms.ToolStripButton()
        Me.tb_Verz3 = New System.Windows.Forms.ToolStripButton()
        Me.tb_Fav = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tb_FavVerw = New System.Windows.Forms.ToolStripMenuItem()
        Me.tab_Opt = New System.Windows.Forms.TabControl()
        Me.tab_BMP = New System.Windows.Forms.TabPage()
        Me.grp_vorBMP = New System.Windows.Forms.GroupBox()
        Me.pnl_BMP = New System.Windows.Forms.Panel()
        Me.pic_BMP = New System.Windows.Forms.PictureBox()
        Me.grp_infoBMP = New System.Windows.Forms.GroupBox()
        Me.lbl_bmpBrHo = New System.Windows.Forms.Label()
        Me.lbl_bmpDatGrText = New System.Windows.Forms.Label()
        Me.lbl_bmpDatGrWert = New System.Windows.Forms.Label()
        Me.tab_PNG = New System.Windows.Forms.TabPage()
        Me.grp_vorPNG = New System.Windows.Forms.GroupBox()
        Me.pnl_PNG = New System.Windows.Forms.Panel()
        Me.pic_PNG = New System.Windows.Forms.PictureBox()
        Me.grp_InfoPNG = New System.Windows.Forms.GroupBox()
        Me.pic_pngTransp = New System.Windows.Forms.PictureBox()
        Me.chk_pngTransp = New System.Windows.Forms.CheckBox()
        Me.lbl_InfoPNG = New System.Windows.Forms.Label()
        Me.lbl_pngBrHo = New System.Windows.Forms.Label()
        Me.lbl_pngDatGrWert = New System.Windows.Forms.Label()
        Me.lbl_pngDatGrText = New System.Windows.Forms.Label()
        Me.tab_GIF = New System.Windows.Forms.TabPage()
        Me.grp_vorGIF = New System.Windows.Forms.GroupBox()
        Me.pnl_GIF = New System.Windows.Forms.Panel()
        Me.pic_GIF = New System.Windows.Forms.PictureBox()
        Me.grp_infoGIF = New System.Windows.Forms.GroupBox()
        Me.pic_gifTransp = New System.Windows.Forms.PictureBox()
        Me.chk_gifTransp = New System.Windows.Forms.CheckBox()
        Me.lbl_InfoGIF = New System.Windows.Forms.Label()
        Me.cbo_gifDith = New System.Windows.Forms.ComboBox()
        Me.lbl_gifDith = New System.Windows.Forms.Label()
        Me.lbl_gifBrHo = New System.Windows.Forms.Label()
        Me.lbl_gifDatGrText = New System.Windows.Forms.Label()
        Me.lbl_gifDatGrWert = New System.Windows.Forms.Label()
        Me.tab_JPG = New System.Windows.Forms.TabPage()
        Me.grp_vorJPG = New System.Windows.Forms.GroupBox()
        Me.pnl_JPG = New System.Windows.Forms.Panel()
        Me.pic_JPG = New System.Windows.Forms.PictureBox()
        Me.grp_infoJPG = New System.Windows.Forms.GroupBox()
        Me.lbl_jpgBrHo = New System.Windows.Forms.Label()
        Me.lbl_InfoJPG = New System.Windows.Forms.Label()
        Me.lbl_jpgDatGrWert = New System.Windows.Forms.Label()
        Me.trb_jpgQuali = New System.Windows.Forms.TrackBar()
        Me.nup_jpgQuali = New System.Windows.Forms.NumericUpDown()
        Me.lbl_jpgQuali = New System.Windows.Forms.Label()
        Me.lbl_jpgDatGrText = New System.Windows.Forms.Label()
        Me.tab_TIF = New System.Windows.Forms.TabPage()
        Me.grp_vorTIF = New System.Windows.Forms.GroupBox()
        Me.pnl_TIF = New System.Windows.Forms.Panel()
        Me.pic_TIF = New System.Windows.Forms.PictureBox()
        Me.grp_infoTIF = New System.Windows.Forms.GroupBox()
        Me.lbl_tifBrHo = New System.Windows.Forms.Label()
        Me.lbl_InfoTIF = New System.Windows.Forms.Label()
        Me.lbl_tifDatGrText = New System.Windows.Forms.Label()
        Me.cbo_tifCompr = New System.Windows.Forms.ComboBox()
        Me.lbl_tifDatGrWert = New System.Windows.Forms.Label()
        Me.lbl_tifCompr = New System.Windows.Forms.Label()
        Me.tab_Vgl = New System.Windows.Forms.TabPage()
        Me.grp_vergleich = New System.Windows.Forms.GroupBox()
        Me.btn_Vgl = New System.Windows.Forms.Button()
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.btn_Speichern = New System.Windows.Forms.Button()
        Me.lbl_format = New System.Windows.Forms.Label()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbo_datName = New System.Windows.Forms.ComboBox()
        Me.cbo_MultiDate = New System.Windows.Forms.ComboBox()
        Me.nup_MultiNr = New System.Windows.Forms.NumericUpDown()
        Me.btn_MultiOrder = New System.Windows.Forms.Button()
        Me.txt_MTempl = New System.Windows.Forms.TextBox()
        Me.lbl_MDatEinf = New System.Windows.Forms.Label()
        Me.lbl_MNrEinf = New System.Windows.Forms.Label()
        Me.lbl_MTempl = New System.Windows.Forms.Label()
        Me.chk_MMessage = New System.Windows.Forms.CheckBox()
        Me.chk_MAutoOpen = New System.Windows.Forms.CheckBox()
        Me.lbl_DatNamInfo = New System.Windows.Forms.Label()
        Me.imgL = New System.Windows.Forms.ImageList(Me.components)
        Me.tab_Multi = New System.Windows.Forms.TabControl()
        Me.tab_MPlatzh = New System.Windows.Forms.TabPage()
        Me.lbl_MultiNr = New System.Windows.Forms.Label()
        Me.lbl_MultiDate = New System.Windows.Forms.Label()
        Me.tab_MTempl = New System.Windows.Forms.TabPage()
        Me.lbl_MInfoTempl = New System.Windows.Forms.Label()
        Me.tab_MOrder = New System.Windows.Forms.TabPage()
        Me.lbl_MInfoOrder = New System.Windows.Forms.Label()
        Me.tab_MOpt = New System.Windows.Forms.TabPage()
        Me.spl_Dat_Opt.Panel1.SuspendLayout()
        Me.spl_Dat_Opt.Panel2.SuspendLayout()
        Me.spl_Dat_Opt.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.spl_Vor.Panel1.SuspendLayout()
        Me.spl_Vor.Panel2.SuspendLayout()
        Me.spl_Vor.SuspendLayout()
        Me.tbl_Dateinamen.SuspendLayout()
        Me.tbl_Vorschau.SuspendLayout()
        CType(Me.pic_vor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_Verz.SuspendLayout()
        Me.ts_Std.SuspendLayout()
        Me.tab_Opt.SuspendLayout()
        Me.tab_BMP.SuspendLayout()
        Me.grp_vorBMP.SuspendLayout()
        Me.pnl_BMP.SuspendLayout()
        CType(Me.pic_BMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_infoBMP.SuspendLayout()
        Me.tab_PNG.SuspendLayout()
        Me.grp_vorPNG.SuspendLayout()
        Me.pnl_PNG.SuspendLayout()
        CType(Me.pic_PNG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_InfoPNG.SuspendLayout()
        CType(Me.pic_pngTransp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_GIF.SuspendLayout()
        Me.grp_vorGIF.SuspendLayout()
        Me.pnl_GIF.SuspendLayout()
        CType(Me.pic_GIF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_infoGIF.SuspendLayout()
        CType(Me.pic_gifTransp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_JPG.SuspendLayout()
        Me.grp_vorJPG.SuspendLayout()
        Me.pnl_JPG.SuspendLayout()
        CType(Me.pic_JPG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_infoJPG.SuspendLayout()
        CType(Me.trb_jpgQuali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_jpgQuali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_TIF.SuspendLayout()
        Me.grp_vorTIF.SuspendLayout()
        Me.pnl_TIF.SuspendLayout()
        CType(Me.pic_TIF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_infoTIF.SuspendLayout()
        Me.tab_Vgl.SuspendLayout()
        Me.grp_vergleich.SuspendLayout()
        CType(Me.nup_MultiNr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Multi.SuspendLayout()
        Me.tab_MPlatzh.SuspendLayout()
        Me.tab_MTempl.SuspendLayout()
        Me.tab_MOrder.SuspendLayout()
        Me.tab_MOpt.SuspendLayout()
        Me.SuspendLayout()
        '
        'spl_Dat_Opt
        '
        Me.spl_Dat_Opt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.spl_Dat_Opt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spl_Dat_Opt.Location = New System.Drawing.Point(0, 0)
        Me.spl_Dat_Opt.Name = "spl_Dat_Opt"
        Me.spl_Dat_Opt.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spl_Dat_Opt.Panel1
        '
        Me.spl_Dat_Opt.Panel1.Controls.Add(Me.ToolStripContainer1)
        Me.spl_Dat_Opt.Panel1MinSize = 100
        '
        'spl_Dat_Opt.Panel2
        '
        Me.spl_Dat_Opt.Panel2.Controls.Add(Me.tab_Opt)
        Me.spl_Dat_Opt.Panel2MinSize = 150
        Me.spl_Dat_Opt.Size = New System.Drawing.Size(643, 475)
        Me.spl_Dat_Opt.SplitterDistance = 255
        Me.spl_Dat_Opt.SplitterWidth = 6
        Me.spl_Dat_Opt.TabIndex = 0
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.spl_Vor)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(641, 203)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(641, 253)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ts_Std)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ts_Verz)
        '
        'spl_Vor
        '
        Me.spl_Vor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spl_Vor.Location = New System.Drawing.Point(0, 0)
        Me.spl_Vor.Name = "spl_Vor"
        '
        'spl_Vor.Panel1
        '
        Me.spl_Vor.Panel1.Controls.Add(Me.tbl_Dateinamen)
        Me.spl_Vor.Panel1MinSize = 50
        '
        'spl_Vor.Panel2
        '
        Me.spl_Vor.Panel2.Controls.Add(Me.tbl_Vorschau)
        Me.spl_Vor.Panel2MinSize = 50
        Me.spl_Vor.Size = New System.Drawing.Size(641, 203)
        Me.spl_Vor.SplitterDistance = 423
        Me.spl_Vor.SplitterWidth = 6
        Me.spl_Vor.TabIndex = 4
        '
        'tbl_Dateinamen
        '
        Me.tbl_Dateinamen.ColumnCount = 1
        Me.tbl_Dateinamen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl_Dateinamen.Controls.Add(Me.lbl_verzDatAnz, 0, 1)
        Me.tbl_Dateinamen.Controls.Add(Me.lv_Dat, 0, 0)
        Me.tbl_Dateinamen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbl_Dateinamen.Location = New System.Drawing.Point(0, 0)
        Me.tbl_Dateinamen.Name = "tbl_Dateinamen"
        Me.tbl_Dateinamen.RowCount = 2
        Me.tbl_Dateinamen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.tbl_Dateinamen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tbl_Dateinamen.Size = New System.Drawing.Size(423, 203)
        Me.tbl_Dateinamen.TabIndex = 2
        '
        'lbl_verzDatAnz
        '
        Me.lbl_verzDatAnz.AutoSize = True
        Me.lbl_verzDatAnz.Location = New System.Drawing.Point(3, 182)
        Me.lbl_verzDatAnz.Name = "lbl_verzDatAnz"
        Me.lbl_verzDatAnz.Size = New System.Drawing.Size(56, 13)
        Me.lbl_verzDatAnz.TabIndex = 1
        Me.lbl_verzDatAnz.Text = "... Dateien"
        '
        'lv_Dat
        '
        Me.lv_Dat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDatName, Me.colDatTyp, Me.colDatGroesse, Me.colDatAend})
        Me.lv_Dat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Dat.FullRowSelect = True
        Me.lv_Dat.LabelEdit = True
        Me.lv_Dat.Location = New System.Drawing.Point(3, 3)
        Me.lv_Dat.Name = "lv_Dat"
        Me.lv_Dat.Size = New System.Drawing.Size(417, 176)
        Me.lv_Dat.SmallImageList = Me.imgDatSmall
        Me.lv_Dat.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_Dat.TabIndex = 0
        Me.lv_Dat.UseCompatibleStateImageBehavior = False
        Me.lv_Dat.View = System.Windows.Forms.View.Details
        '
        'colDatName
        '
        Me.colDatName.Text = "Dateiname"
        Me.colDatName.Width = 175
        '
        'colDatTyp
        '
        Me.colDatTyp.Text = "Dateityp"
        Me.colDatTyp.Width = 75
        '
        'colDatGroesse
        '
        Me.colDatGroesse.Text = "Dateigröße"
        Me.colDatGroesse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colDatGroesse.Width = 80
        '
        'colDatAend
        '
        Me.colDatAend.Text = "Letzte Änderung"
        Me.colDatAend.Width = 100
        '
        'imgDatSmall
        '
        Me.imgDatSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgDatSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgDatSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbl_Vorschau
        '
        Me.tbl_Vorschau.ColumnCount = 1
        Me.tbl_Vorschau.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl_Vorschau.Controls.Add(Me.lbl_markName, 0, 2)
        Me.tbl_Vorschau.Controls.Add(Me.lbl_markDat, 0, 0)
        Me.tbl_Vorschau.Controls.Add(Me.pic_vor, 0, 1)
        Me.tbl_Vorschau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbl_Vorschau.Location = New System.Drawing.Point(0, 0)
        Me.tbl_Vorschau.Name = "tbl_Vorschau"
        Me.tbl_Vorschau.RowCount = 3
        Me.tbl_Vorschau.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tbl_Vorschau.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.tbl_Vorschau.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tbl_Vorschau.Size = New System.Drawing.Size(212, 203)
        Me.tbl_Vorschau.TabIndex = 3
        '
        'lbl_markName
        '
        Me.lbl_markName.AutoSize = True
        Me.lbl_markName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_markName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_markName.Location = New System.Drawing.Point(3, 182)
        Me.lbl_markName.Name = "lbl_markName"
        Me.lbl_markName.Size = New System.Drawing.Size(10, 13)
        Me.lbl_markName.TabIndex = 1
        Me.lbl_markName.Text = "-"
        Me.lbl_markName.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbl_markDat
        '
        Me.lbl_markDat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_markDat.AutoSize = True
        Me.lbl_markDat.BackColor = System.Drawing.Color.Transparent
        Me.lbl_markDat.ForeColor = System.Drawing.Color.Blue
        Me.lbl_markDat.Location = New System.Drawing.Point(3, 0)
        Me.lbl_markDat.Name = "lbl_markDat"
        Me.lbl_markDat.Size = New System.Drawing.Size(206, 13)
        Me.lbl_markDat.TabIndex = 0
        Me.lbl_markDat.Text = "Vorschau: Keine Datei(en) markiert"
        Me.lbl_markDat.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pic_vor
        '
        Me.pic_vor.BackColor = System.Drawing.Color.White
        Me.pic_vor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_vor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic_vor.Location = New System.Drawing.Point(3, 23)
        Me.pic_vor.Name = "pic_vor"
        Me.pic_vor.Size = New System.Drawing.Size(206, 156)
        Me.pic_vor.TabIndex = 2
        Me.pic_vor.TabStop = False
        '
        'ts_Verz
        '
        Me.ts_Verz.AllowDrop = True
        Me.ts_Verz.Dock = System.Windows.Forms.DockStyle.None
        Me.ts_Verz.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Verz.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_lblVerz, Me.tb_cboVerz, Me.tb_btnVerzWechsel, Me.tb_VerzSep1, Me.tb_VerzNOben, Me.tb_VerzNeu})
        Me.ts_Verz.Location = New System.Drawing.Point(4, 0)
        Me.ts_Verz.Name = "ts_Verz"
        Me.ts_Verz.Size = New System.Drawing.Size(623, 25)
        Me.ts_Verz.TabIndex = 1
        '
        'tb_lblVerz
        '
        Me.tb_lblVerz.Name = "tb_lblVerz"
        Me.tb_lblVerz.Size = New System.Drawing.Size(75, 22)
        Me.tb_lblVerz.Text = "&Speichern in:"
        '
        'tb_cboVerz
        '
        Me.tb_cboVerz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tb_cboVerz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.tb_cboVerz.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tb_cboVerz.Name = "tb_cboVerz"
        Me.tb_cboVerz.Size = New System.Drawing.Size(410, 25)
        '
        'tb_btnVerzWechsel
        '
        Me.tb_btnVerzWechsel.AutoSize = False
        Me.tb_btnVerzWechsel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_btnVerzWechsel.Image = CType(resources.GetObject("tb_btnVerzWechsel.Image"), System.Drawing.Image)
        Me.tb_btnVerzWechsel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_btnVerzWechsel.Name = "tb_btnVerzWechsel"
        Me.tb_btnVerzWechsel.Size = New System.Drawing.Size(50, 22)
        Me.tb_btnVerzWechsel.Text = "Laufwerk und/oder Verzeichnis wechseln"
        '
        'tb_VerzSep1
        '
        Me.tb_VerzSep1.Name = "tb_VerzSep1"
        Me.tb_VerzSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tb_VerzNOben
        '
        Me.tb_VerzNOben.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_VerzNOben.Enabled = False
        Me.tb_VerzNOben.Image = CType(resources.GetObject("tb_VerzNOben.Image"), System.Drawing.Image)
        Me.tb_VerzNOben.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_VerzNOben.Name = "tb_VerzNOben"
        Me.tb_VerzNOben.Size = New System.Drawing.Size(23, 22)
        Me.tb_VerzNOben.Text = "Eine Verzeichnisebene nach oben wechseln"
        '
        'tb_VerzNeu
        '
        Me.tb_VerzNeu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_VerzNeu.Image = CType(resources.GetObject("tb_VerzNeu.Image"), System.Drawing.Image)
        Me.tb_VerzNeu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_VerzNeu.Name = "tb_VerzNeu"
        Me.tb_VerzNeu.Size = New System.Drawing.Size(23, 22)
        Me.tb_VerzNeu.Text = "Neues Verzeichnis erstellen"
        Me.tb_VerzNeu.Visible = False
        '
        'ts_Std
        '
        Me.ts_Std.AllowDrop = True
        Me.ts_Std.Dock = System.Windows.Forms.DockStyle.None
        Me.ts_Std.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Std.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_DatLoesch, Me.tb_Sep1, Me.tb_lblFilter, Me.tb_cboFilter, Me.tb_AnsAktual, Me.tb_AnsFilter, Me.tb_Sep3, Me.tb_AnsZoomOpt, Me.tb_AnsGrafInfo, Me.tb_Sep2, Me.tb_Verz1, Me.tb_Verz2, Me.tb_Verz3, Me.tb_Fav})
        Me.ts_Std.Location = New System.Drawing.Point(4, 25)
        Me.ts_Std.Name = "ts_Std"
        Me.ts_Std.Size = New System.Drawing.Size(441, 25)
        Me.ts_Std.TabIndex = 0
        Me.ts_Std.Text = "ToolStrip1"
        '
        'tb_DatLoesch
        '
        Me.tb_DatLoesch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_DatLoesch.Enabled = False
        Me.tb_DatLoesch.Image = CType(resources.GetObject("tb_DatLoesch.Image"), System.Drawing.Image)
        Me.tb_DatLoesch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_DatLoesch.Name = "tb_DatLoesch"
        Me.tb_DatLoesch.Size = New System.Drawing.Size(23, 22)
        Me.tb_DatLoesch.Text = "Aktuell markierte Datei löschen"
        '
        'tb_Sep1
        '
        Me.tb_Sep1.Name = "tb_Sep1"
        Me.tb_Sep1.Size = New System.Drawing.Size(6, 25)
        '
        'tb_lblFilter
        '
        Me.tb_lblFilter.Name = "tb_lblFilter"
        Me.tb_lblFilter.Size = New System.Drawing.Size(84, 22)
        Me.tb_lblFilter.Text = "&Filterkriterium:"
        '
        'tb_cboFilter
        '
        Me.tb_cboFilter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tb_cboFilter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tb_cboFilter.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tb_cboFilter.Items.AddRange(New Object() {"*.*"})
        Me.tb_cboFilter.Name = "tb_cboFilter"
        Me.tb_cboFilter.Size = New System.Drawing.Size(121, 25)
        '
        'tb_AnsAktual
        '
        Me.tb_AnsAktual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_AnsAktual.Image = CType(resources.GetObject("tb_AnsAktual.Image"), System.Drawing.Image)
        Me.tb_AnsAktual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_AnsAktual.Name = "tb_AnsAktual"
        Me.tb_AnsAktual.Size = New System.Drawing.Size(23, 22)
        Me.tb_AnsAktual.Text = "Ansichten aktualisieren"
        '
        'tb_AnsFilter
        '
        Me.tb_AnsFilter.CheckOnClick = True
        Me.tb_AnsFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_AnsFilter.Image = CType(resources.GetObject("tb_AnsFilter.Image"), System.Drawing.Image)
        Me.tb_AnsFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_AnsFilter.Name = "tb_AnsFilter"
        Me.tb_AnsFilter.Size = New System.Drawing.Size(23, 22)
        Me.tb_AnsFilter.Text = "Filter für gewählten Dateityp in Ordneransicht verwenden"
        '
        'tb_Sep3
        '
        Me.tb_Sep3.Name = "tb_Sep3"
        Me.tb_Sep3.Size = New System.Drawing.Size(6, 25)
        '
        'tb_AnsZoomOpt
        '
        Me.tb_AnsZoomOpt.CheckOnClick = True
        Me.tb_AnsZoomOpt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_AnsZoomOpt.Image = CType(resources.GetObject("tb_AnsZoomOpt.Image"), System.Drawing.Image)
        Me.tb_AnsZoomOpt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_AnsZoomOpt.Name = "tb_AnsZoomOpt"
        Me.tb_AnsZoomOpt.Size = New System.Drawing.Size(23, 22)
        Me.tb_AnsZoomOpt.Text = "Vorschau der zu speichernden Grafik in Fenster einpassen"
        '
        'tb_AnsGrafInfo
        '
        Me.tb_AnsGrafInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_AnsGrafInfo.Image = CType(resources.GetObject("tb_AnsGrafInfo.Image"), System.Drawing.Image)
        Me.tb_AnsGrafInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_AnsGrafInfo.Name = "tb_AnsGrafInfo"
        Me.tb_AnsGrafInfo.Size = New System.Drawing.Size(23, 22)
        Me.tb_AnsGrafInfo.Text = "Informationen zur aktuellen Grafik anzeigen"
        '
        'tb_Sep2
        '
        Me.tb_Sep2.Name = "tb_Sep2"
        Me.tb_Sep2.Size = New System.Drawing.Size(6, 25)
        '
        'tb_Verz1
        '
        Me.tb_Verz1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_Verz1.Enabled = False
        Me.tb_Verz1.Image = CType(resources.GetObject("tb_Verz1.Image"), System.Drawing.Image)
        Me.tb_Verz1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_Verz1.Name = "tb_Verz1"
        Me.tb_Verz1.Size = New System.Drawing.Size(23, 22)
        Me.tb_Verz1.Text = "Verzeichnis 1 nicht zugewiesen"
        '
        'tb_Verz2
        '
        Me.tb_Verz2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_Verz2.Enabled = False
        Me.tb_Verz2.Image = CType(resources.GetObject("tb_Verz2.Image"), System.Drawing.Image)
        Me.tb_Verz2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_Verz2.Name = "tb_Verz2"
        Me.tb_Verz2.Size = New System.Drawing.Size(23, 22)
        Me.tb_Verz2.Text = "Verzeichnis 2 nicht zugewiesen"
        '
        'tb_Verz3
        '
        Me.tb_Verz3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_Verz3.Enabled = False
        Me.tb_Verz3.Image = CType(resources.GetObject("tb_Verz3.Image"), System.Drawing.Image)
        Me.tb_Verz3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_Verz3.Name = "tb_Verz3"
        Me.tb_Verz3.Size = New System.Drawing.Size(23, 22)
        Me.tb_Verz3.Text = "Verzeichnis 3 nicht zugewiesen"
        '
        'tb_Fav
        '
        Me.tb_Fav.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tb_Fav.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tb_FavVerw})
        Me.tb_Fav.Image = CType(resources.GetObject("tb_Fav.Image"), System.Drawing.Image)
        Me.tb_Fav.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tb_Fav.Name = "tb_Fav"
        Me.tb_Fav.Size = New System.Drawing.Size(29, 22)
        Me.tb_Fav.Text = "Favoriten aufrufen und verwalten"
        '
        'tb_FavVerw
        '
        Me.tb_FavVerw.Name = "tb_FavVerw"
        Me.tb_FavVerw.Size = New System.Drawing.Size(186, 22)
        Me.tb_FavVerw.Text = "&Favoriten verwalten..."
        Me.tb_FavVerw.ToolTipText = "Dialogfenster zur Verwaltung der Favoriteneinträge aufrufen"
        '
        'tab_Opt
        '
        Me.tab_Opt.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tab_Opt.Controls.Add(Me.tab_BMP)
        Me.tab_Opt.Controls.Add(Me.tab_PNG)
        Me.tab_Opt.Controls.Add(Me.tab_GIF)
        Me.tab_Opt.Controls.Add(Me.tab_JPG)
        Me.tab_Opt.Controls.Add(Me.tab_TIF)
        Me.tab_Opt.Controls.Add(Me.tab_Vgl)
        Me.tab_Opt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab_Opt.Location = New System.Drawing.Point(0, 0)
        Me.tab_Opt.Name = "tab_Opt"
        Me.tab_Opt.SelectedIndex = 0
        Me.tab_Opt.ShowToolTips = True
        Me.tab_Opt.Size = New System.Drawing.Size(641, 212)
        Me.tab_Opt.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tab_Opt.TabIndex = 0
        '
        'tab_BMP
        '
        Me.tab_BMP.Controls.Add(Me.grp_vorBMP)
        Me.tab_BMP.Controls.Add(Me.grp_infoBMP)
        Me.tab_BMP.Location = New System.Drawing.Point(4, 4)
        Me.tab_BMP.Name = "tab_BMP"
        Me.tab_BMP.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_BMP.Size = New System.Drawing.Size(633, 186)
        Me.tab_BMP.TabIndex = 0
        Me.tab_BMP.Text = "BMP"
        Me.tab_BMP.ToolTipText = "BMP = Bitmap"
        Me.tab_BMP.UseVisualStyleBackColor = True
        '
        'grp_vorBMP
        '
        Me.grp_vorBMP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_vorBMP.Controls.Add(Me.pnl_BMP)
        Me.grp_vorBMP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_vorBMP.Location = New System.Drawing.Point(167, 6)
        Me.grp_vorBMP.Name = "grp_vorBMP"
        Me.grp_vorBMP.Size = New System.Drawing.Size(460, 174)
        Me.grp_vorBMP.TabIndex = 0
        Me.grp_vorBMP.TabStop = False
        Me.grp_vorBMP.Text = "Vorschau auf zu speichernde Grafik"
        '
        'pnl_BMP
        '
        Me.pnl_BMP.AutoScroll = True
        Me.pnl_BMP.Controls.Add(Me.pic_BMP)
        Me.pnl_BMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_BMP.Location = New System.Drawing.Point(3, 16)
        Me.pnl_BMP.Name = "pnl_BMP"
        Me.pnl_BMP.Size = New System.Drawing.Size(454, 155)
        Me.pnl_BMP.TabIndex = 0
        '
        'pic_BMP
        '
        Me.pic_BMP.BackColor = System.Drawing.Color.White
        Me.pic_BMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_BMP.Location = New System.Drawing.Point(0, 0)
        Me.pic_BMP.Name = "pic_BMP"
        Me.pic_BMP.Size = New System.Drawing.Size(20, 20)
        Me.pic_BMP.TabIndex = 0
        Me.pic_BMP.TabStop = False
        '
        'grp_infoBMP
        '
        Me.grp_infoBMP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_infoBMP.Controls.Add(Me.lbl_bmpBrHo)
        Me.grp_infoBMP.Controls.Add(Me.lbl_bmpDatGrText)
        Me.grp_infoBMP.Controls.Add(Me.lbl_bmpDatGrWert)
        Me.grp_infoBMP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_infoBMP.Location = New System.Drawing.Point(6, 6)
        Me.grp_infoBMP.Name = "grp_infoBMP"
        Me.grp_infoBMP.Size = New System.Drawing.Size(155, 174)
        Me.grp_infoBMP.TabIndex = 1
        Me.grp_infoBMP.TabStop = False
        Me.grp_infoBMP.Text = " Dateigröße BMP"
        '
        'lbl_bmpBrHo
        '
        Me.lbl_bmpBrHo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_bmpBrHo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_bmpBrHo.Location = New System.Drawing.Point(6, 125)
        Me.lbl_bmpBrHo.Name = "lbl_bmpBrHo"
        Me.lbl_bmpBrHo.Size = New System.Drawing.Size(144, 13)
        Me.lbl_bmpBrHo.TabIndex = 0
        Me.lbl_bmpBrHo.Text = "BxH (Pixel):"
        Me.lbl_bmpBrHo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_bmpDatGrText
        '
        Me.lbl_bmpDatGrText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_bmpDatGrText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_bmpDatGrText.Location = New System.Drawing.Point(6, 144)
        Me.lbl_bmpDatGrText.Name = "lbl_bmpDatGrText"
        Me.lbl_bmpDatGrText.Size = New System.Drawing.Size(144, 13)
        Me.lbl_bmpDatGrText.TabIndex = 1
        Me.lbl_bmpDatGrText.Text = "Berechnete Dateigröße (kB):"
        Me.lbl_bmpDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_bmpDatGrWert
        '
        Me.lbl_bmpDatGrWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_bmpDatGrWert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_bmpDatGrWert.Location = New System.Drawing.Point(6, 156)
        Me.lbl_bmpDatGrWert.Name = "lbl_bmpDatGrWert"
        Me.lbl_bmpDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_bmpDatGrWert.TabIndex = 2
        Me.lbl_bmpDatGrWert.Text = "-"
        Me.lbl_bmpDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_PNG
        '
        Me.tab_PNG.Controls.Add(Me.grp_vorPNG)
        Me.tab_PNG.Controls.Add(Me.grp_InfoPNG)
        Me.tab_PNG.Location = New System.Drawing.Point(4, 4)
        Me.tab_PNG.Name = "tab_PNG"
        Me.tab_PNG.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_PNG.Size = New System.Drawing.Size(633, 186)
        Me.tab_PNG.TabIndex = 1
        Me.tab_PNG.Text = "PNG"
        Me.tab_PNG.ToolTipText = "PNG = Portabtable Network Graphics"
        Me.tab_PNG.UseVisualStyleBackColor = True
        '
        'grp_vorPNG
        '
        Me.grp_vorPNG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_vorPNG.Controls.Add(Me.pnl_PNG)
        Me.grp_vorPNG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_vorPNG.Location = New System.Drawing.Point(167, 6)
        Me.grp_vorPNG.Name = "grp_vorPNG"
        Me.grp_vorPNG.Size = New System.Drawing.Size(460, 174)
        Me.grp_vorPNG.TabIndex = 15
        Me.grp_vorPNG.TabStop = False
        Me.grp_vorPNG.Text = "Vorschau auf zu speichernde Grafik"
        '
        'pnl_PNG
        '
        Me.pnl_PNG.AutoScroll = True
        Me.pnl_PNG.Controls.Add(Me.pic_PNG)
        Me.pnl_PNG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_PNG.Location = New System.Drawing.Point(3, 16)
        Me.pnl_PNG.Name = "pnl_PNG"
        Me.pnl_PNG.Size = New System.Drawing.Size(454, 155)
        Me.pnl_PNG.TabIndex = 13
        '
        'pic_PNG
        '
        Me.pic_PNG.BackColor = System.Drawing.Color.White
        Me.pic_PNG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_PNG.Location = New System.Drawing.Point(0, 0)
        Me.pic_PNG.Name = "pic_PNG"
        Me.pic_PNG.Size = New System.Drawing.Size(20, 20)
        Me.pic_PNG.TabIndex = 0
        Me.pic_PNG.TabStop = False
        '
        'grp_InfoPNG
        '
        Me.grp_InfoPNG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_InfoPNG.Controls.Add(Me.pic_pngTransp)
        Me.grp_InfoPNG.Controls.Add(Me.chk_pngTransp)
        Me.grp_InfoPNG.Controls.Add(Me.lbl_InfoPNG)
        Me.grp_InfoPNG.Controls.Add(Me.lbl_pngBrHo)
        Me.grp_InfoPNG.Controls.Add(Me.lbl_pngDatGrWert)
        Me.grp_InfoPNG.Controls.Add(Me.lbl_pngDatGrText)
        Me.grp_InfoPNG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_InfoPNG.Location = New System.Drawing.Point(6, 6)
        Me.grp_InfoPNG.Name = "grp_InfoPNG"
        Me.grp_InfoPNG.Size = New System.Drawing.Size(155, 174)
        Me.grp_InfoPNG.TabIndex = 14
        Me.grp_InfoPNG.TabStop = False
        Me.grp_InfoPNG.Text = " Dateigröße PNG"
        '
        'pic_pngTransp
        '
        Me.pic_pngTransp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_pngTransp.Location = New System.Drawing.Point(129, 34)
        Me.pic_pngTransp.Name = "pic_pngTransp"
        Me.pic_pngTransp.Size = New System.Drawing.Size(20, 20)
        Me.pic_pngTransp.TabIndex = 23
        Me.pic_pngTransp.TabStop = False
        Me.pic_pngTransp.Visible = False
        '
        'chk_pngTransp
        '
        Me.chk_pngTransp.AutoSize = True
        Me.chk_pngTransp.Location = New System.Drawing.Point(6, 36)
        Me.chk_pngTransp.Name = "chk_pngTransp"
        Me.chk_pngTransp.Size = New System.Drawing.Size(119, 17)
        Me.chk_pngTransp.TabIndex = 22
        Me.chk_pngTransp.Text = "Transparente Farbe"
        Me.chk_pngTransp.UseVisualStyleBackColor = True
        '
        'lbl_InfoPNG
        '
        Me.lbl_InfoPNG.ForeColor = System.Drawing.Color.Green
        Me.lbl_InfoPNG.Location = New System.Drawing.Point(6, 16)
        Me.lbl_InfoPNG.Name = "lbl_InfoPNG"
        Me.lbl_InfoPNG.Size = New System.Drawing.Size(122, 13)
        Me.lbl_InfoPNG.TabIndex = 21
        Me.lbl_InfoPNG.Text = "Parameter:"
        '
        'lbl_pngBrHo
        '
        Me.lbl_pngBrHo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pngBrHo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_pngBrHo.Location = New System.Drawing.Point(6, 125)
        Me.lbl_pngBrHo.Name = "lbl_pngBrHo"
        Me.lbl_pngBrHo.Size = New System.Drawing.Size(144, 13)
        Me.lbl_pngBrHo.TabIndex = 13
        Me.lbl_pngBrHo.Text = "BxH (Pixel):"
        Me.lbl_pngBrHo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_pngDatGrWert
        '
        Me.lbl_pngDatGrWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pngDatGrWert.Location = New System.Drawing.Point(6, 156)
        Me.lbl_pngDatGrWert.Name = "lbl_pngDatGrWert"
        Me.lbl_pngDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_pngDatGrWert.TabIndex = 11
        Me.lbl_pngDatGrWert.Text = "-"
        Me.lbl_pngDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_pngDatGrText
        '
        Me.lbl_pngDatGrText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pngDatGrText.Location = New System.Drawing.Point(6, 144)
        Me.lbl_pngDatGrText.Name = "lbl_pngDatGrText"
        Me.lbl_pngDatGrText.Size = New System.Drawing.Size(144, 13)
        Me.lbl_pngDatGrText.TabIndex = 10
        Me.lbl_pngDatGrText.Text = "Berechnete Dateigröße (kB):"
        Me.lbl_pngDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_GIF
        '
        Me.tab_GIF.Controls.Add(Me.grp_vorGIF)
        Me.tab_GIF.Controls.Add(Me.grp_infoGIF)
        Me.tab_GIF.Location = New System.Drawing.Point(4, 4)
        Me.tab_GIF.Name = "tab_GIF"
        Me.tab_GIF.Size = New System.Drawing.Size(633, 186)
        Me.tab_GIF.TabIndex = 2
        Me.tab_GIF.Text = "GIF"
        Me.tab_GIF.ToolTipText = "GIF = Graphics Interchange Format"
        Me.tab_GIF.UseVisualStyleBackColor = True
        '
        'grp_vorGIF
        '
        Me.grp_vorGIF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_vorGIF.Controls.Add(Me.pnl_GIF)
        Me.grp_vorGIF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_vorGIF.Location = New System.Drawing.Point(167, 6)
        Me.grp_vorGIF.Name = "grp_vorGIF"
        Me.grp_vorGIF.Size = New System.Drawing.Size(460, 174)
        Me.grp_vorGIF.TabIndex = 15
        Me.grp_vorGIF.TabStop = False
        Me.grp_vorGIF.Text = "Vorschau auf zu speichernde Grafik"
        '
        'pnl_GIF
        '
        Me.pnl_GIF.AutoScroll = True
        Me.pnl_GIF.Controls.Add(Me.pic_GIF)
        Me.pnl_GIF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_GIF.Location = New System.Drawing.Point(3, 16)
        Me.pnl_GIF.Name = "pnl_GIF"
        Me.pnl_GIF.Size = New System.Drawing.Size(454, 155)
        Me.pnl_GIF.TabIndex = 13
        '
        'pic_GIF
        '
        Me.pic_GIF.BackColor = System.Drawing.Color.White
        Me.pic_GIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_GIF.Location = New System.Drawing.Point(0, 0)
        Me.pic_GIF.Name = "pic_GIF"
        Me.pic_GIF.Size = New System.Drawing.Size(20, 20)
        Me.pic_GIF.TabIndex = 0
        Me.pic_GIF.TabStop = False
        '
        'grp_infoGIF
        '
        Me.grp_infoGIF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_infoGIF.Controls.Add(Me.pic_gifTransp)
        Me.grp_infoGIF.Controls.Add(Me.chk_gifTransp)
        Me.grp_infoGIF.Controls.Add(Me.lbl_InfoGIF)
        Me.grp_infoGIF.Controls.Add(Me.cbo_gifDith)
        Me.grp_infoGIF.Controls.Add(Me.lbl_gifDith)
        Me.grp_infoGIF.Controls.Add(Me.lbl_gifBrHo)
        Me.grp_infoGIF.Controls.Add(Me.lbl_gifDatGrText)
        Me.grp_infoGIF.Controls.Add(Me.lbl_gifDatGrWert)
        Me.grp_infoGIF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_infoGIF.Location = New System.Drawing.Point(6, 6)
        Me.grp_infoGIF.Name = "grp_infoGIF"
        Me.grp_infoGIF.Size = New System.Drawing.Size(155, 174)
        Me.grp_infoGIF.TabIndex = 14
        Me.grp_infoGIF.TabStop = False
        Me.grp_infoGIF.Text = " Dateigröße GIF"
        '
        'pic_gifTransp
        '
        Me.pic_gifTransp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_gifTransp.Location = New System.Drawing.Point(129, 76)
        Me.pic_gifTransp.Name = "pic_gifTransp"
        Me.pic_gifTransp.Size = New System.Drawing.Size(20, 20)
        Me.pic_gifTransp.TabIndex = 20
        Me.pic_gifTransp.TabStop = False
        Me.pic_gifTransp.Visible = False
        '
        'chk_gifTransp
        '
        Me.chk_gifTransp.AutoSize = True
        Me.chk_gifTransp.Location = New System.Drawing.Point(6, 78)
        Me.chk_gifTransp.Name = "chk_gifTransp"
        Me.chk_gifTransp.Size = New System.Drawing.Size(119, 17)
        Me.chk_gifTransp.TabIndex = 19
        Me.chk_gifTransp.Text = "Transparente Farbe"
        Me.chk_gifTransp.UseVisualStyleBackColor = True
        '
        'lbl_InfoGIF
        '
        Me.lbl_InfoGIF.ForeColor = System.Drawing.Color.Green
        Me.lbl_InfoGIF.Location = New System.Drawing.Point(6, 16)
        Me.lbl_InfoGIF.Name = "lbl_InfoGIF"
        Me.lbl_InfoGIF.Size = New System.Drawing.Size(122, 13)
        Me.lbl_InfoGIF.TabIndex = 16
        Me.lbl_InfoGIF.Text = "Parameter:"
        '
        'cbo_gifDith
        '
        Me.cbo_gifDith.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_gifDith.FormattingEnabled = True
        Me.cbo_gifDith.Items.AddRange(New Object() {"Standard (Microsoft)", "Quantisierung"})
        Me.cbo_gifDith.Location = New System.Drawing.Point(6, 51)
        Me.cbo_gifDith.Name = "cbo_gifDith"
        Me.cbo_gifDith.Size = New System.Drawing.Size(143, 21)
        Me.cbo_gifDith.TabIndex = 18
        '
        'lbl_gifDith
        '
        Me.lbl_gifDith.Location = New System.Drawing.Point(6, 35)
        Me.lbl_gifDith.Name = "lbl_gifDith"
        Me.lbl_gifDith.Size = New System.Drawing.Size(129, 13)
        Me.lbl_gifDith.TabIndex = 17
        Me.lbl_gifDith.Text = "Farbmischverfahren:"
        Me.lbl_gifDith.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_gifBrHo
        '
        Me.lbl_gifBrHo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_gifBrHo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_gifBrHo.Location = New System.Drawing.Point(6, 125)
        Me.lbl_gifBrHo.Name = "lbl_gifBrHo"
        Me.lbl_gifBrHo.Size = New System.Drawing.Size(144, 13)
        Me.lbl_gifBrHo.TabIndex = 13
        Me.lbl_gifBrHo.Text = "BxH (Pixel):"
        Me.lbl_gifBrHo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_gifDatGrText
        '
        Me.lbl_gifDatGrText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_gifDatGrText.Location = New System.Drawing.Point(6, 144)
        Me.lbl_gifDatGrText.Name = "lbl_gifDatGrText"
        Me.lbl_gifDatGrText.Size = New System.Drawing.Size(144, 13)
        Me.lbl_gifDatGrText.TabIndex = 10
        Me.lbl_gifDatGrText.Text = "Berechnete Dateigröße (kB):"
        Me.lbl_gifDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_gifDatGrWert
        '
        Me.lbl_gifDatGrWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_gifDatGrWert.Location = New System.Drawing.Point(6, 156)
        Me.lbl_gifDatGrWert.Name = "lbl_gifDatGrWert"
        Me.lbl_gifDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_gifDatGrWert.TabIndex = 11
        Me.lbl_gifDatGrWert.Text = "-"
        Me.lbl_gifDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_JPG
        '
        Me.tab_JPG.Controls.Add(Me.grp_vorJPG)
        Me.tab_JPG.Controls.Add(Me.grp_infoJPG)
        Me.tab_JPG.Location = New System.Drawing.Point(4, 4)
        Me.tab_JPG.Name = "tab_JPG"
        Me.tab_JPG.Size = New System.Drawing.Size(633, 186)
        Me.tab_JPG.TabIndex = 3
        Me.tab_JPG.Text = "JPG/JPEG"
        Me.tab_JPG.ToolTipText = "JPG/JPEG = Joint Photographic Experts Group"
        Me.tab_JPG.UseVisualStyleBackColor = True
        '
        'grp_vorJPG
        '
        Me.grp_vorJPG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_vorJPG.Controls.Add(Me.pnl_JPG)
        Me.grp_vorJPG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_vorJPG.Location = New System.Drawing.Point(167, 6)
        Me.grp_vorJPG.Name = "grp_vorJPG"
        Me.grp_vorJPG.Size = New System.Drawing.Size(460, 174)
        Me.grp_vorJPG.TabIndex = 18
        Me.grp_vorJPG.TabStop = False
        Me.grp_vorJPG.Text = "Vorschau auf zu speichernde Grafik"
        '
        'pnl_JPG
        '
        Me.pnl_JPG.AutoScroll = True
        Me.pnl_JPG.Controls.Add(Me.pic_JPG)
        Me.pnl_JPG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_JPG.Location = New System.Drawing.Point(3, 16)
        Me.pnl_JPG.Name = "pnl_JPG"
        Me.pnl_JPG.Size = New System.Drawing.Size(454, 155)
        Me.pnl_JPG.TabIndex = 16
        '
        'pic_JPG
        '
        Me.pic_JPG.BackColor = System.Drawing.Color.White
        Me.pic_JPG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_JPG.Location = New System.Drawing.Point(0, 0)
        Me.pic_JPG.Name = "pic_JPG"
        Me.pic_JPG.Size = New System.Drawing.Size(20, 20)
        Me.pic_JPG.TabIndex = 0
        Me.pic_JPG.TabStop = False
        '
        'grp_infoJPG
        '
        Me.grp_infoJPG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_infoJPG.Controls.Add(Me.lbl_jpgBrHo)
        Me.grp_infoJPG.Controls.Add(Me.lbl_InfoJPG)
        Me.grp_infoJPG.Controls.Add(Me.lbl_jpgDatGrWert)
        Me.grp_infoJPG.Controls.Add(Me.trb_jpgQuali)
        Me.grp_infoJPG.Controls.Add(Me.nup_jpgQuali)
        Me.grp_infoJPG.Controls.Add(Me.lbl_jpgQuali)
        Me.grp_infoJPG.Controls.Add(Me.lbl_jpgDatGrText)
        Me.grp_infoJPG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_infoJPG.Location = New System.Drawing.Point(6, 6)
        Me.grp_infoJPG.Name = "grp_infoJPG"
        Me.grp_infoJPG.Size = New System.Drawing.Size(155, 174)
        Me.grp_infoJPG.TabIndex = 17
        Me.grp_infoJPG.TabStop = False
        Me.grp_infoJPG.Text = " Einstellungen/Größe JPG"
        '
        'lbl_jpgBrHo
        '
        Me.lbl_jpgBrHo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_jpgBrHo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_jpgBrHo.Location = New System.Drawing.Point(6, 125)
        Me.lbl_jpgBrHo.Name = "lbl_jpgBrHo"
        Me.lbl_jpgBrHo.Size = New System.Drawing.Size(144, 13)
        Me.lbl_jpgBrHo.TabIndex = 16
        Me.lbl_jpgBrHo.Text = "BxH (Pixel):"
        Me.lbl_jpgBrHo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_InfoJPG
        '
        Me.lbl_InfoJPG.ForeColor = System.Drawing.Color.Green
        Me.lbl_InfoJPG.Location = New System.Drawing.Point(6, 16)
        Me.lbl_InfoJPG.Name = "lbl_InfoJPG"
        Me.lbl_InfoJPG.Size = New System.Drawing.Size(122, 13)
        Me.lbl_InfoJPG.TabIndex = 0
        Me.lbl_InfoJPG.Text = "Parameter:"
        '
        'lbl_jpgDatGrWert
        '
        Me.lbl_jpgDatGrWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_jpgDatGrWert.Location = New System.Drawing.Point(6, 156)
        Me.lbl_jpgDatGrWert.Name = "lbl_jpgDatGrWert"
        Me.lbl_jpgDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_jpgDatGrWert.TabIndex = 11
        Me.lbl_jpgDatGrWert.Text = "-"
        Me.lbl_jpgDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trb_jpgQuali
        '
        Me.trb_jpgQuali.AutoSize = False
        Me.trb_jpgQuali.Location = New System.Drawing.Point(52, 51)
        Me.trb_jpgQuali.Maximum = 100
        Me.trb_jpgQuali.Name = "trb_jpgQuali"
        Me.trb_jpgQuali.Size = New System.Drawing.Size(95, 20)
        Me.trb_jpgQuali.TabIndex = 15
        '
        'nup_jpgQuali
        '
        Me.nup_jpgQuali.Location = New System.Drawing.Point(9, 51)
        Me.nup_jpgQuali.Name = "nup_jpgQuali"
        Me.nup_jpgQuali.Size = New System.Drawing.Size(40, 20)
        Me.nup_jpgQuali.TabIndex = 14
        '
        'lbl_jpgQuali
        '
        Me.lbl_jpgQuali.AutoSize = True
        Me.lbl_jpgQuali.Location = New System.Drawing.Point(6, 35)
        Me.lbl_jpgQuali.Name = "lbl_jpgQuali"
        Me.lbl_jpgQuali.Size = New System.Drawing.Size(145, 13)
        Me.lbl_jpgQuali.TabIndex = 13
        Me.lbl_jpgQuali.Text = "Qualität (0-100; 100=optimal):"
        Me.lbl_jpgQuali.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_jpgDatGrText
        '
        Me.lbl_jpgDatGrText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_jpgDatGrText.Location = New System.Drawing.Point(6, 144)
        Me.lbl_jpgDatGrText.Name = "lbl_jpgDatGrText"
        Me.lbl_jpgDatGrText.Size = New System.Drawing.Size(144, 13)
        Me.lbl_jpgDatGrText.TabIndex = 10
        Me.lbl_jpgDatGrText.Text = "Berechnete Dateigröße (kB):"
        Me.lbl_jpgDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_TIF
        '
        Me.tab_TIF.Controls.Add(Me.grp_vorTIF)
        Me.tab_TIF.Controls.Add(Me.grp_infoTIF)
        Me.tab_TIF.Location = New System.Drawing.Point(4, 4)
        Me.tab_TIF.Name = "tab_TIF"
        Me.tab_TIF.Size = New System.Drawing.Size(633, 186)
        Me.tab_TIF.TabIndex = 4
        Me.tab_TIF.Text = "TIF/TIFF"
        Me.tab_TIF.ToolTipText = "TIF/TIFF = Tagged Image File Format"
        Me.tab_TIF.UseVisualStyleBackColor = True
        '
        'grp_vorTIF
        '
        Me.grp_vorTIF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_vorTIF.Controls.Add(Me.pnl_TIF)
        Me.grp_vorTIF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_vorTIF.Location = New System.Drawing.Point(167, 6)
        Me.grp_vorTIF.Name = "grp_vorTIF"
        Me.grp_vorTIF.Size = New System.Drawing.Size(460, 174)
        Me.grp_vorTIF.TabIndex = 20
        Me.grp_vorTIF.TabStop = False
        Me.grp_vorTIF.Text = "Vorschau auf zu speichernde Grafik"
        '
        'pnl_TIF
        '
        Me.pnl_TIF.AutoScroll = True
        Me.pnl_TIF.Controls.Add(Me.pic_TIF)
        Me.pnl_TIF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_TIF.Location = New System.Drawing.Point(3, 16)
        Me.pnl_TIF.Name = "pnl_TIF"
        Me.pnl_TIF.Size = New System.Drawing.Size(454, 155)
        Me.pnl_TIF.TabIndex = 18
        '
        'pic_TIF
        '
        Me.pic_TIF.BackColor = System.Drawing.Color.White
        Me.pic_TIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_TIF.Location = New System.Drawing.Point(0, 0)
        Me.pic_TIF.Name = "pic_TIF"
        Me.pic_TIF.Size = New System.Drawing.Size(20, 20)
        Me.pic_TIF.TabIndex = 0
        Me.pic_TIF.TabStop = False
        '
        'grp_infoTIF
        '
        Me.grp_infoTIF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_infoTIF.Controls.Add(Me.lbl_tifBrHo)
        Me.grp_infoTIF.Controls.Add(Me.lbl_InfoTIF)
        Me.grp_infoTIF.Controls.Add(Me.lbl_tifDatGrText)
        Me.grp_infoTIF.Controls.Add(Me.cbo_tifCompr)
        Me.grp_infoTIF.Controls.Add(Me.lbl_tifDatGrWert)
        Me.grp_infoTIF.Controls.Add(Me.lbl_tifCompr)
        Me.grp_infoTIF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_infoTIF.Location = New System.Drawing.Point(6, 6)
        Me.grp_infoTIF.Name = "grp_infoTIF"
        Me.grp_infoTIF.Size = New System.Drawing.Size(155, 174)
        Me.grp_infoTIF.TabIndex = 19
        Me.grp_infoTIF.TabStop = False
        Me.grp_infoTIF.Text = " Einstellungen/Größe TIF"
        '
        'lbl_tifBrHo
        '
        Me.lbl_tifBrHo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_tifBrHo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_tifBrHo.Location = New System.Drawing.Point(6, 125)
        Me.lbl_tifBrHo.Name = "lbl_tifBrHo"
        Me.lbl_tifBrHo.Size = New System.Drawing.Size(144, 13)
        Me.lbl_tifBrHo.TabIndex = 18
        Me.lbl_tifBrHo.Text = "BxH (Pixel):"
        Me.lbl_tifBrHo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_InfoTIF
        '
        Me.lbl_InfoTIF.ForeColor = System.Drawing.Color.Green
        Me.lbl_InfoTIF.Location = New System.Drawing.Point(6, 16)
        Me.lbl_InfoTIF.Name = "lbl_InfoTIF"
        Me.lbl_InfoTIF.Size = New System.Drawing.Size(122, 13)
        Me.lbl_InfoTIF.TabIndex = 0
        Me.lbl_InfoTIF.Text = "Parameter:"
        '
        'lbl_tifDatGrText
        '
        Me.lbl_tifDatGrText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_tifDatGrText.Location = New System.Drawing.Point(6, 144)
        Me.lbl_tifDatGrText.Name = "lbl_tifDatGrText"
        Me.lbl_tifDatGrText.Size = New System.Drawing.Size(144, 13)
        Me.lbl_tifDatGrText.TabIndex = 16
        Me.lbl_tifDatGrText.Text = "Berechnete Dateigröße (kB):"
        Me.lbl_tifDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo_tifCompr
        '
        Me.cbo_tifCompr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_tifCompr.FormattingEnabled = True
        Me.cbo_tifCompr.Items.AddRange(New Object() {"Keine Komprimierung", "LZW (Lempel Ziv Welch)"})
        Me.cbo_tifCompr.Location = New System.Drawing.Point(6, 51)
        Me.cbo_tifCompr.Name = "cbo_tifCompr"
        Me.cbo_tifCompr.Size = New System.Drawing.Size(143, 21)
        Me.cbo_tifCompr.TabIndex = 15
        '
        'lbl_tifDatGrWert
        '
        Me.lbl_tifDatGrWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_tifDatGrWert.Location = New System.Drawing.Point(6, 156)
        Me.lbl_tifDatGrWert.Name = "lbl_tifDatGrWert"
        Me.lbl_tifDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_tifDatGrWert.TabIndex = 17
        Me.lbl_tifDatGrWert.Text = "-"
        Me.lbl_tifDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_tifCompr
        '
        Me.lbl_tifCompr.Location = New System.Drawing.Point(6, 35)
        Me.lbl_tifCompr.Name = "lbl_tifCompr"
        Me.lbl_tifCompr.Size = New System.Drawing.Size(129, 13)
        Me.lbl_tifCompr.TabIndex = 14
        Me.lbl_tifCompr.Text = "Komprimierungsverfahren:"
        Me.lbl_tifCompr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_Vgl
        '
        Me.tab_Vgl.Controls.Add(Me.grp_vergleich)
        Me.tab_Vgl.Location = New System.Drawing.Point(4, 4)
        Me.tab_Vgl.Name = "tab_Vgl"
        Me.tab_Vgl.Size = New System.Drawing.Size(633, 186)
        Me.tab_Vgl.TabIndex = 5
        Me.tab_Vgl.Text = "Vergleich"
        Me.tab_Vgl.ToolTipText = "Vergleich zwischen allen unterstützen Formaten"
        Me.tab_Vgl.UseVisualStyleBackColor = True
        '
        'grp_vergleich
        '
        Me.grp_vergleich.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_vergleich.Controls.Add(Me.btn_Vgl)
        Me.grp_vergleich.Location = New System.Drawing.Point(7, 3)
        Me.grp_vergleich.Name = "grp_vergleich"
        Me.grp_vergleich.Size = New System.Drawing.Size(620, 177)
        Me.grp_vergleich.TabIndex = 1
        Me.grp_vergleich.TabStop = False
        '
        'btn_Vgl
        '
        Me.btn_Vgl.Location = New System.Drawing.Point(139, 86)
        Me.btn_Vgl.Name = "btn_Vgl"
        Me.btn_Vgl.Size = New System.Drawing.Size(322, 23)
        Me.btn_Vgl.TabIndex = 0
        Me.btn_Vgl.Text = "Grafik in allen Formaten als Vorschau in neuem Fenster öffnen..."
        Me.btn_Vgl.UseVisualStyleBackColor = True
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(555, 531)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 4
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.tt.SetToolTip(Me.btn_Abbrechen, "Dialog abbrechen; Grafik wird nicht gespeichert")
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'btn_Speichern
        '
        Me.btn_Speichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Speichern.Location = New System.Drawing.Point(474, 531)
        Me.btn_Speichern.Name = "btn_Speichern"
        Me.btn_Speichern.Size = New System.Drawing.Size(75, 23)
        Me.btn_Speichern.TabIndex = 3
        Me.btn_Speichern.Text = "Speichern"
        Me.tt.SetToolTip(Me.btn_Speichern, "Grafik im aktuell festgelegten Format speichern")
        Me.btn_Speichern.UseVisualStyleBackColor = True
        '
        'lbl_format
        '
        Me.lbl_format.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_format.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_format.Location = New System.Drawing.Point(593, 496)
        Me.lbl_format.Name = "lbl_format"
        Me.lbl_format.Size = New System.Drawing.Size(35, 20)
        Me.lbl_format.TabIndex = 2
        Me.lbl_format.Text = ". bmp"
        Me.lbl_format.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo_datName
        '
        Me.cbo_datName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo_datName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo_datName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo_datName.FormattingEnabled = True
        Me.cbo_datName.Location = New System.Drawing.Point(360, 496)
        Me.cbo_datName.Name = "cbo_datName"
        Me.cbo_datName.Size = New System.Drawing.Size(231, 21)
        Me.cbo_datName.TabIndex = 1
        Me.tt.SetToolTip(Me.cbo_datName, "Dateiname der zu speichernden Grafik")
        '
        'cbo_MultiDate
        '
        Me.cbo_MultiDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_MultiDate.DropDownWidth = 87
        Me.cbo_MultiDate.FormattingEnabled = True
        Me.cbo_MultiDate.Items.AddRange(New Object() {"yyyy-MM-dd", "yy-MM-dd", "yyyyMMdd", "ddMMyyyy", "dd-MM-yyyy"})
        Me.cbo_MultiDate.Location = New System.Drawing.Point(101, 5)
        Me.cbo_MultiDate.Name = "cbo_MultiDate"
        Me.cbo_MultiDate.Size = New System.Drawing.Size(96, 21)
        Me.cbo_MultiDate.TabIndex = 7
        Me.tt.SetToolTip(Me.cbo_MultiDate, "Festlegung, wie der Datumsplatzhalter formatiert wird (d=Tag, M=Monat, y=Jahr)")
        '
        'nup_MultiNr
        '
        Me.nup_MultiNr.Location = New System.Drawing.Point(101, 28)
        Me.nup_MultiNr.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nup_MultiNr.Name = "nup_MultiNr"
        Me.nup_MultiNr.Size = New System.Drawing.Size(65, 20)
        Me.nup_MultiNr.TabIndex = 6
        Me.tt.SetToolTip(Me.nup_MultiNr, "Laufende Nummerierung startet mit der festgelegten Zahl")
        Me.nup_MultiNr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_MultiOrder
        '
        Me.btn_MultiOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_MultiOrder.Location = New System.Drawing.Point(112, 26)
        Me.btn_MultiOrder.Name = "btn_MultiOrder"
        Me.btn_MultiOrder.Size = New System.Drawing.Size(125, 23)
        Me.btn_MultiOrder.TabIndex = 7
        Me.btn_MultiOrder.Text = "Reihenfolge definieren"
        Me.tt.SetToolTip(Me.btn_MultiOrder, "Reihenfolge der Grafiken zum Speichern anpassen (wichtig für lfd. Nummer)")
        Me.btn_MultiOrder.UseVisualStyleBackColor = True
        '
        'txt_MTempl
        '
        Me.txt_MTempl.Location = New System.Drawing.Point(3, 24)
        Me.txt_MTempl.Name = "txt_MTempl"
        Me.txt_MTempl.Size = New System.Drawing.Size(200, 20)
        Me.txt_MTempl.TabIndex = 10
        Me.tt.SetToolTip(Me.txt_MTempl, "Vorlage für Dateiname, optional mit Platzhaltern {D} oder {#}")
        '
        'lbl_MDatEinf
        '
        Me.lbl_MDatEinf.AutoSize = True
        Me.lbl_MDatEinf.BackColor = System.Drawing.Color.LightCyan
        Me.lbl_MDatEinf.Location = New System.Drawing.Point(215, 8)
        Me.lbl_MDatEinf.Name = "lbl_MDatEinf"
        Me.lbl_MDatEinf.Size = New System.Drawing.Size(19, 13)
        Me.lbl_MDatEinf.TabIndex = 10
        Me.lbl_MDatEinf.Text = "<>"
        Me.tt.SetToolTip(Me.lbl_MDatEinf, "Doppelklick fügt die Zeichen '{D}' an der aktuellen Position im Textfeld zur Festl" & _
        "egung des Dateinamens ein")
        '
        'lbl_MNrEinf
        '
        Me.lbl_MNrEinf.AutoSize = True
        Me.lbl_MNrEinf.BackColor = System.Drawing.Color.LightCyan
        Me.lbl_MNrEinf.Location = New System.Drawing.Point(215, 30)
        Me.lbl_MNrEinf.Name = "lbl_MNrEinf"
        Me.lbl_MNrEinf.Size = New System.Drawing.Size(19, 13)
        Me.lbl_MNrEinf.TabIndex = 11
        Me.lbl_MNrEinf.Text = "<>"
        Me.tt.SetToolTip(Me.lbl_MNrEinf, "Doppelklick fügt die Zeichen '{#}' an der aktuellen Position im Textfeld zur Fest" & _
        "legung des Dateinamens ein")
        '
        'lbl_MTempl
        '
        Me.lbl_MTempl.AutoSize = True
        Me.lbl_MTempl.BackColor = System.Drawing.Color.LightCyan
        Me.lbl_MTempl.Location = New System.Drawing.Point(215, 27)
        Me.lbl_MTempl.Name = "lbl_MTempl"
        Me.lbl_MTempl.Size = New System.Drawing.Size(19, 13)
        Me.lbl_MTempl.TabIndex = 12
        Me.lbl_MTempl.Text = "<>"
        Me.tt.SetToolTip(Me.lbl_MTempl, "Doppelklick fügt den Text im Textfeld zur Festlegung des Dateinamens ein")
        '
        'chk_MMessage
        '
        Me.chk_MMessage.AutoSize = True
        Me.chk_MMessage.Location = New System.Drawing.Point(3, 26)
        Me.chk_MMessage.Name = "chk_MMessage"
        Me.chk_MMessage.Size = New System.Drawing.Size(228, 17)
        Me.chk_MMessage.TabIndex = 1
        Me.chk_MMessage.Text = "Meldungsfenster anzeigen nach Speichern"
        Me.tt.SetToolTip(Me.chk_MMessage, "Meldungsfenster mit Anzahl der gespeicherten Dateien anzeigen")
        Me.chk_MMessage.UseVisualStyleBackColor = True
        '
        'chk_MAutoOpen
        '
        Me.chk_MAutoOpen.AutoSize = True
        Me.chk_MAutoOpen.Location = New System.Drawing.Point(3, 6)
        Me.chk_MAutoOpen.Name = "chk_MAutoOpen"
        Me.chk_MAutoOpen.Size = New System.Drawing.Size(222, 17)
        Me.chk_MAutoOpen.TabIndex = 0
        Me.chk_MAutoOpen.Text = "Windows Explorer öffnen nach Speichern"
        Me.tt.SetToolTip(Me.chk_MAutoOpen, "Neues Fenster des Windows Explorers mit dem aktuellen Verzeichnispfad öffnen")
        Me.chk_MAutoOpen.UseVisualStyleBackColor = True
        '
        'lbl_DatNamInfo
        '
        Me.lbl_DatNamInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_DatNamInfo.AutoSize = True
        Me.lbl_DatNamInfo.Location = New System.Drawing.Point(293, 500)
        Me.lbl_DatNamInfo.Name = "lbl_DatNamInfo"
        Me.lbl_DatNamInfo.Size = New System.Drawing.Size(61, 13)
        Me.lbl_DatNamInfo.TabIndex = 0
        Me.lbl_DatNamInfo.Text = "&Dateiname:"
        '
        'imgL
        '
        Me.imgL.ImageStream = CType(resources.GetObject("imgL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgL.TransparentColor = System.Drawing.Color.Transparent
        Me.imgL.Images.SetKeyName(0, "Sortierung_Ab.png")
        Me.imgL.Images.SetKeyName(1, "Sortierung_Auf.png")
        '
        'tab_Multi
        '
        Me.tab_Multi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tab_Multi.Controls.Add(Me.tab_MPlatzh)
        Me.tab_Multi.Controls.Add(Me.tab_MTempl)
        Me.tab_Multi.Controls.Add(Me.tab_MOrder)
        Me.tab_Multi.Controls.Add(Me.tab_MOpt)
        Me.tab_Multi.Location = New System.Drawing.Point(7, 481)
        Me.tab_Multi.Multiline = True
        Me.tab_Multi.Name = "tab_Multi"
        Me.tab_Multi.SelectedIndex = 0
        Me.tab_Multi.Size = New System.Drawing.Size(248, 78)
        Me.tab_Multi.TabIndex = 7
        '
        'tab_MPlatzh
        '
        Me.tab_MPlatzh.Controls.Add(Me.lbl_MNrEinf)
        Me.tab_MPlatzh.Controls.Add(Me.lbl_MDatEinf)
        Me.tab_MPlatzh.Controls.Add(Me.cbo_MultiDate)
        Me.tab_MPlatzh.Controls.Add(Me.nup_MultiNr)
        Me.tab_MPlatzh.Controls.Add(Me.lbl_MultiNr)
        Me.tab_MPlatzh.Controls.Add(Me.lbl_MultiDate)
        Me.tab_MPlatzh.Location = New System.Drawing.Point(4, 22)
        Me.tab_MPlatzh.Name = "tab_MPlatzh"
        Me.tab_MPlatzh.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_MPlatzh.Size = New System.Drawing.Size(240, 52)
        Me.tab_MPlatzh.TabIndex = 0
        Me.tab_MPlatzh.Text = "Platzhalter"
        Me.tab_MPlatzh.UseVisualStyleBackColor = True
        '
        'lbl_MultiNr
        '
        Me.lbl_MultiNr.AutoSize = True
        Me.lbl_MultiNr.Location = New System.Drawing.Point(6, 30)
        Me.lbl_MultiNr.Name = "lbl_MultiNr"
        Me.lbl_MultiNr.Size = New System.Drawing.Size(90, 13)
        Me.lbl_MultiNr.TabIndex = 5
        Me.lbl_MultiNr.Text = "{#} = lfd. Nummer"
        '
        'lbl_MultiDate
        '
        Me.lbl_MultiDate.AutoSize = True
        Me.lbl_MultiDate.Location = New System.Drawing.Point(6, 8)
        Me.lbl_MultiDate.Name = "lbl_MultiDate"
        Me.lbl_MultiDate.Size = New System.Drawing.Size(87, 13)
        Me.lbl_MultiDate.TabIndex = 4
        Me.lbl_MultiDate.Text = "{D} = akt. Datum"
        '
        'tab_MTempl
        '
        Me.tab_MTempl.Controls.Add(Me.lbl_MTempl)
        Me.tab_MTempl.Controls.Add(Me.txt_MTempl)
        Me.tab_MTempl.Controls.Add(Me.lbl_MInfoTempl)
        Me.tab_MTempl.Location = New System.Drawing.Point(4, 22)
        Me.tab_MTempl.Name = "tab_MTempl"
        Me.tab_MTempl.Size = New System.Drawing.Size(240, 52)
        Me.tab_MTempl.TabIndex = 3
        Me.tab_MTempl.Text = "Vorlage"
        Me.tab_MTempl.UseVisualStyleBackColor = True
        '
        'lbl_MInfoTempl
        '
        Me.lbl_MInfoTempl.Location = New System.Drawing.Point(3, 3)
        Me.lbl_MInfoTempl.Name = "lbl_MInfoTempl"
        Me.lbl_MInfoTempl.Size = New System.Drawing.Size(231, 18)
        Me.lbl_MInfoTempl.TabIndex = 1
        Me.lbl_MInfoTempl.Text = "Vorlage für Dateiname mit Platzhaltern:"
        '
        'tab_MOrder
        '
        Me.tab_MOrder.Controls.Add(Me.btn_MultiOrder)
        Me.tab_MOrder.Controls.Add(Me.lbl_MInfoOrder)
        Me.tab_MOrder.Location = New System.Drawing.Point(4, 22)
        Me.tab_MOrder.Name = "tab_MOrder"
        Me.tab_MOrder.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_MOrder.Size = New System.Drawing.Size(240, 52)
        Me.tab_MOrder.TabIndex = 1
        Me.tab_MOrder.Text = "Reihenfolge"
        Me.tab_MOrder.UseVisualStyleBackColor = True
        '
        'lbl_MInfoOrder
        '
        Me.lbl_MInfoOrder.Location = New System.Drawing.Point(3, 6)
        Me.lbl_MInfoOrder.Name = "lbl_MInfoOrder"
        Me.lbl_MInfoOrder.Size = New System.Drawing.Size(231, 29)
        Me.lbl_MInfoOrder.TabIndex = 0
        Me.lbl_MInfoOrder.Text = "Anpassung der Reihenfolge, in der die Grafiken gespeichert werden"
        '
        'tab_MOpt
        '
        Me.tab_MOpt.Controls.Add(Me.chk_MMessage)
        Me.tab_MOpt.Controls.Add(Me.chk_MAutoOpen)
        Me.tab_MOpt.Location = New System.Drawing.Point(4, 22)
        Me.tab_MOpt.Name = "tab_MOpt"
        Me.tab_MOpt.Size = New System.Drawing.Size(240, 52)
        Me.tab_MOpt.TabIndex = 2
        Me.tab_MOpt.Text = "Optionen"
        Me.tab_MOpt.UseVisualStyleBackColor = True
        '
        'frm_Save
        '
        Me.AcceptButton = Me.btn_Speichern
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(642, 566)
        Me.Controls.Add(Me.tab_Multi)
        Me.Controls.Add(Me.cbo_datName)
        Me.Controls.Add(Me.spl_Dat_Opt)
        Me.Controls.Add(Me.lbl_DatNamInfo)
        Me.Controls.Add(Me.lbl_format)
        Me.Controls.Add(Me.btn_Speichern)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(575, 470)
        Me.Name = "frm_Save"
        Me.Text = "Datei speichern"
        Me.spl_Dat_Opt.Panel1.ResumeLayout(False)
        Me.spl_Dat_Opt.Panel2.ResumeLayout(False)
        Me.spl_Dat_Opt.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.spl_Vor.Panel1.ResumeLayout(False)
        Me.spl_Vor.Panel2.ResumeLayout(False)
        Me.spl_Vor.ResumeLayout(False)
        Me.tbl_Dateinamen.ResumeLayout(False)
        Me.tbl_Dateinamen.PerformLayout()
        Me.tbl_Vorschau.ResumeLayout(False)
        Me.tbl_Vorschau.PerformLayout()
        CType(Me.pic_vor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_Verz.ResumeLayout(False)
        Me.ts_Verz.PerformLayout()
        Me.ts_Std.ResumeLayout(False)
        Me.ts_Std.PerformLayout()
        Me.tab_Opt.ResumeLayout(False)
        Me.tab_BMP.ResumeLayout(False)
        Me.grp_vorBMP.ResumeLayout(False)
        Me.pnl_BMP.ResumeLayout(False)
        CType(Me.pic_BMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_infoBMP.ResumeLayout(False)
        Me.tab_PNG.ResumeLayout(False)
        Me.grp_vorPNG.ResumeLayout(False)
        Me.pnl_PNG.ResumeLayout(False)
        CType(Me.pic_PNG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_InfoPNG.ResumeLayout(False)
        Me.grp_InfoPNG.PerformLayout()
        CType(Me.pic_pngTransp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_GIF.ResumeLayout(False)
        Me.grp_vorGIF.ResumeLayout(False)
        Me.pnl_GIF.ResumeLayout(False)
        CType(Me.pic_GIF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_infoGIF.ResumeLayout(False)
        Me.grp_infoGIF.PerformLayout()
        CType(Me.pic_gifTransp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_JPG.ResumeLayout(False)
        Me.grp_vorJPG.ResumeLayout(False)
        Me.pnl_JPG.ResumeLayout(False)
        CType(Me.pic_JPG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_infoJPG.ResumeLayout(False)
        Me.grp_infoJPG.PerformLayout()
        CType(Me.trb_jpgQuali, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_jpgQuali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_TIF.ResumeLayout(False)
        Me.grp_vorTIF.ResumeLayout(False)
        Me.pnl_TIF.ResumeLayout(False)
        CType(Me.pic_TIF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_infoTIF.ResumeLayout(False)
        Me.tab_Vgl.ResumeLayout(False)
        Me.grp_vergleich.ResumeLayout(False)
        CType(Me.nup_MultiNr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Multi.ResumeLayout(False)
        Me.tab_MPlatzh.ResumeLayout(False)
        Me.tab_MPlatzh.PerformLayout()
        Me.tab_MTempl.ResumeLayout(False)
        Me.tab_MTempl.PerformLayout()
        Me.tab_MOrder.ResumeLayout(False)
        Me.tab_MOpt.ResumeLayout(False)
        Me.tab_MOpt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
