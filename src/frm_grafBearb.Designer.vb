<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_grafBearb
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_grafBearb))
        Me.nup_Zoom = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Zoom = New System.Windows.Forms.Label()
        Me.pic_Ori = New System.Windows.Forms.PictureBox()
        Me.pic_Bearb = New System.Windows.Forms.PictureBox()
        Me.tab_Ausw = New System.Windows.Forms.TabControl()
        Me.tab_groesse = New System.Windows.Forms.TabPage()
        Me.btn_grUebern = New System.Windows.Forms.Button()
        Me.lbl_grUebernahme = New System.Windows.Forms.Label()
        Me.grp_groesseOri = New System.Windows.Forms.GroupBox()
        Me.lbl_grFarbtOriMass = New System.Windows.Forms.Label()
        Me.lbl_grFarbtOri = New System.Windows.Forms.Label()
        Me.lbl_grAuflOriMass = New System.Windows.Forms.Label()
        Me.lbl_grAuflOri = New System.Windows.Forms.Label()
        Me.lbl_grFormatOriAkt = New System.Windows.Forms.Label()
        Me.lbl_grFormatOri = New System.Windows.Forms.Label()
        Me.lbl_grHoeheOriMass = New System.Windows.Forms.Label()
        Me.lbl_grHoeheOri = New System.Windows.Forms.Label()
        Me.lbl_grBreiteOriMass = New System.Windows.Forms.Label()
        Me.lbl_grBreiteOri = New System.Windows.Forms.Label()
        Me.grp_groesseBearb = New System.Windows.Forms.GroupBox()
        Me.grp_groesseBProz = New System.Windows.Forms.GroupBox()
        Me.nup_grBreiteBProz = New System.Windows.Forms.NumericUpDown()
        Me.lbl_grBreiteBProz = New System.Windows.Forms.Label()
        Me.lbl_grHoeheBProz = New System.Windows.Forms.Label()
        Me.nup_grHoeheBProz = New System.Windows.Forms.NumericUpDown()
        Me.grp_groesseBDruck = New System.Windows.Forms.GroupBox()
        Me.nup_grAuflBDruck = New System.Windows.Forms.NumericUpDown()
        Me.lbl_grAuflDruck = New System.Windows.Forms.Label()
        Me.nup_grBreiteBDruck = New System.Windows.Forms.NumericUpDown()
        Me.lbl_grBreiteBDruck = New System.Windows.Forms.Label()
        Me.lbl_grEinh = New System.Windows.Forms.Label()
        Me.cbo_grEinh = New System.Windows.Forms.ComboBox()
        Me.lbl_grHoeheBDruck = New System.Windows.Forms.Label()
        Me.nup_grHoeheBDruck = New System.Windows.Forms.NumericUpDown()
        Me.grp_groesseBPixel = New System.Windows.Forms.GroupBox()
        Me.nup_grBreiteBPixel = New System.Windows.Forms.NumericUpDown()
        Me.lbl_grBreiteBMPixel = New System.Windows.Forms.Label()
        Me.lbl_grHoeheBPixel = New System.Windows.Forms.Label()
        Me.nup_grHoeheBPixel = New System.Windows.Forms.NumericUpDown()
        Me.chk_groesseSeitenverh = New System.Windows.Forms.CheckBox()
        Me.btn_grZurueck = New System.Windows.Forms.Button()
        Me.tab_rot = New System.Windows.Forms.TabPage()
        Me.btn_rotUebern = New System.Windows.Forms.Button()
        Me.lbl_rotUebernahme = New System.Windows.Forms.Label()
        Me.grp_rotOri = New System.Windows.Forms.GroupBox()
        Me.lbl_rotFarbtOriMass = New System.Windows.Forms.Label()
        Me.lbl_rotFarbtOri = New System.Windows.Forms.Label()
        Me.lbl_rotFormatOriAkt = New System.Windows.Forms.Label()
        Me.lbl_rotFormatOri = New System.Windows.Forms.Label()
        Me.lbl_rotHoeheOriMass = New System.Windows.Forms.Label()
        Me.lbl_rotHoeheOri = New System.Windows.Forms.Label()
        Me.lbl_rotBreiteOriMass = New System.Windows.Forms.Label()
        Me.lbl_rotBreiteOri = New System.Windows.Forms.Label()
        Me.grp_rotBearb = New System.Windows.Forms.GroupBox()
        Me.grp_rotKipp = New System.Windows.Forms.GroupBox()
        Me.pic_rotKippHoriVert = New System.Windows.Forms.PictureBox()
        Me.opt_rotKippHoriVert = New System.Windows.Forms.RadioButton()
        Me.pic_rotKippVert = New System.Windows.Forms.PictureBox()
        Me.pic_rotKippHori = New System.Windows.Forms.PictureBox()
        Me.pic_rotKippNo = New System.Windows.Forms.PictureBox()
        Me.opt_rotKippVert = New System.Windows.Forms.RadioButton()
        Me.opt_rotKippHori = New System.Windows.Forms.RadioButton()
        Me.opt_rotKippNo = New System.Windows.Forms.RadioButton()
        Me.grp_rotDrehen = New System.Windows.Forms.GroupBox()
        Me.pic_rot270 = New System.Windows.Forms.PictureBox()
        Me.pic_rot180 = New System.Windows.Forms.PictureBox()
        Me.pic_rot090 = New System.Windows.Forms.PictureBox()
        Me.pic_rot000 = New System.Windows.Forms.PictureBox()
        Me.nup_rotFrei = New System.Windows.Forms.NumericUpDown()
        Me.opt_rotBel = New System.Windows.Forms.RadioButton()
        Me.opt_rot270 = New System.Windows.Forms.RadioButton()
        Me.lbl_rotFreiGrad = New System.Windows.Forms.Label()
        Me.opt_rot180 = New System.Windows.Forms.RadioButton()
        Me.opt_rot090 = New System.Windows.Forms.RadioButton()
        Me.opt_rot000 = New System.Windows.Forms.RadioButton()
        Me.btn_rotZurueck = New System.Windows.Forms.Button()
        Me.imgTab = New System.Windows.Forms.ImageList(Me.components)
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_AendInfo = New System.Windows.Forms.Button()
        Me.lbl_infOri = New System.Windows.Forms.Label()
        Me.lbl_infBearb = New System.Windows.Forms.Label()
        Me.spl_contHori = New System.Windows.Forms.SplitContainer()
        Me.spl_contGraf = New System.Windows.Forms.SplitContainer()
        CType(Me.nup_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Ori, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Bearb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Ausw.SuspendLayout()
        Me.tab_groesse.SuspendLayout()
        Me.grp_groesseOri.SuspendLayout()
        Me.grp_groesseBearb.SuspendLayout()
        Me.grp_groesseBProz.SuspendLayout()
        CType(Me.nup_grBreiteBProz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_grHoeheBProz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_groesseBDruck.SuspendLayout()
        CType(Me.nup_grAuflBDruck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_grBreiteBDruck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_grHoeheBDruck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_groesseBPixel.SuspendLayout()
        CType(Me.nup_grBreiteBPixel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_grHoeheBPixel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_rot.SuspendLayout()
        Me.grp_rotOri.SuspendLayout()
        Me.grp_rotBearb.SuspendLayout()
        Me.grp_rotKipp.SuspendLayout()
        CType(Me.pic_rotKippHoriVert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_rotKippVert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_rotKippHori, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_rotKippNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_rotDrehen.SuspendLayout()
        CType(Me.pic_rot270, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_rot180, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_rot090, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_rot000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_rotFrei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spl_contHori.Panel1.SuspendLayout()
        Me.spl_contHori.Panel2.SuspendLayout()
        Me.spl_contHori.SuspendLayout()
        Me.spl_contGraf.Panel1.SuspendLayout()
        Me.spl_contGraf.Panel2.SuspendLayout()
        Me.spl_contGraf.SuspendLayout()
        Me.SuspendLayout()
        '
        'nup_Zoom
        '
        Me.nup_Zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nup_Zoom.Location = New System.Drawing.Point(76, 484)
        Me.nup_Zoom.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nup_Zoom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nup_Zoom.Name = "nup_Zoom"
        Me.nup_Zoom.Size = New System.Drawing.Size(40, 20)
        Me.nup_Zoom.TabIndex = 3
        Me.nup_Zoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nup_Zoom.Visible = False
        '
        'lbl_Zoom
        '
        Me.lbl_Zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Zoom.AutoSize = True
        Me.lbl_Zoom.Location = New System.Drawing.Point(6, 486)
        Me.lbl_Zoom.Name = "lbl_Zoom"
        Me.lbl_Zoom.Size = New System.Drawing.Size(64, 13)
        Me.lbl_Zoom.TabIndex = 2
        Me.lbl_Zoom.Text = "Zoomfaktor:"
        Me.lbl_Zoom.Visible = False
        '
        'pic_Ori
        '
        Me.pic_Ori.BackColor = System.Drawing.Color.Transparent
        Me.pic_Ori.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_Ori.Location = New System.Drawing.Point(3, 3)
        Me.pic_Ori.Name = "pic_Ori"
        Me.pic_Ori.Size = New System.Drawing.Size(25, 25)
        Me.pic_Ori.TabIndex = 3
        Me.pic_Ori.TabStop = False
        '
        'pic_Bearb
        '
        Me.pic_Bearb.BackColor = System.Drawing.Color.Transparent
        Me.pic_Bearb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_Bearb.Location = New System.Drawing.Point(3, 3)
        Me.pic_Bearb.Name = "pic_Bearb"
        Me.pic_Bearb.Size = New System.Drawing.Size(25, 25)
        Me.pic_Bearb.TabIndex = 0
        Me.pic_Bearb.TabStop = False
        '
        'tab_Ausw
        '
        Me.tab_Ausw.Controls.Add(Me.tab_groesse)
        Me.tab_Ausw.Controls.Add(Me.tab_rot)
        Me.tab_Ausw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab_Ausw.ImageList = Me.imgTab
        Me.tab_Ausw.Location = New System.Drawing.Point(0, 0)
        Me.tab_Ausw.Multiline = True
        Me.tab_Ausw.Name = "tab_Ausw"
        Me.tab_Ausw.SelectedIndex = 0
        Me.tab_Ausw.Size = New System.Drawing.Size(595, 260)
        Me.tab_Ausw.TabIndex = 0
        '
        'tab_groesse
        '
        Me.tab_groesse.BackColor = System.Drawing.Color.Transparent
        Me.tab_groesse.Controls.Add(Me.btn_grUebern)
        Me.tab_groesse.Controls.Add(Me.lbl_grUebernahme)
        Me.tab_groesse.Controls.Add(Me.grp_groesseOri)
        Me.tab_groesse.Controls.Add(Me.grp_groesseBearb)
        Me.tab_groesse.Controls.Add(Me.btn_grZurueck)
        Me.tab_groesse.ImageIndex = 0
        Me.tab_groesse.Location = New System.Drawing.Point(4, 23)
        Me.tab_groesse.Name = "tab_groesse"
        Me.tab_groesse.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_groesse.Size = New System.Drawing.Size(587, 233)
        Me.tab_groesse.TabIndex = 0
        Me.tab_groesse.Text = "Skalieren"
        Me.tab_groesse.UseVisualStyleBackColor = True
        '
        'btn_grUebern
        '
        Me.btn_grUebern.Enabled = False
        Me.btn_grUebern.Location = New System.Drawing.Point(185, 200)
        Me.btn_grUebern.Name = "btn_grUebern"
        Me.btn_grUebern.Size = New System.Drawing.Size(85, 23)
        Me.btn_grUebern.TabIndex = 3
        Me.btn_grUebern.Text = "Übernehmen"
        Me.tt.SetToolTip(Me.btn_grUebern, "Übernehmen der skalierten Grafik zur weiteren Bearbeitung (Grafik rechts => links" & _
        ")")
        Me.btn_grUebern.UseVisualStyleBackColor = True
        '
        'lbl_grUebernahme
        '
        Me.lbl_grUebernahme.AutoSize = True
        Me.lbl_grUebernahme.Location = New System.Drawing.Point(185, 184)
        Me.lbl_grUebernahme.Name = "lbl_grUebernahme"
        Me.lbl_grUebernahme.Size = New System.Drawing.Size(91, 13)
        Me.lbl_grUebernahme.TabIndex = 2
        Me.lbl_grUebernahme.Text = "Skalierte Grafik ..."
        '
        'grp_groesseOri
        '
        Me.grp_groesseOri.Controls.Add(Me.lbl_grFarbtOriMass)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grFarbtOri)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grAuflOriMass)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grAuflOri)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grFormatOriAkt)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grFormatOri)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grHoeheOriMass)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grHoeheOri)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grBreiteOriMass)
        Me.grp_groesseOri.Controls.Add(Me.lbl_grBreiteOri)
        Me.grp_groesseOri.Location = New System.Drawing.Point(3, 6)
        Me.grp_groesseOri.Name = "grp_groesseOri"
        Me.grp_groesseOri.Size = New System.Drawing.Size(179, 91)
        Me.grp_groesseOri.TabIndex = 0
        Me.grp_groesseOri.TabStop = False
        Me.grp_groesseOri.Text = "Daten Übernahmegrafik"
        '
        'lbl_grFarbtOriMass
        '
        Me.lbl_grFarbtOriMass.AutoSize = True
        Me.lbl_grFarbtOriMass.Location = New System.Drawing.Point(66, 76)
        Me.lbl_grFarbtOriMass.Name = "lbl_grFarbtOriMass"
        Me.lbl_grFarbtOriMass.Size = New System.Drawing.Size(25, 13)
        Me.lbl_grFarbtOriMass.TabIndex = 9
        Me.lbl_grFarbtOriMass.Text = "256"
        '
        'lbl_grFarbtOri
        '
        Me.lbl_grFarbtOri.AutoSize = True
        Me.lbl_grFarbtOri.Location = New System.Drawing.Point(3, 76)
        Me.lbl_grFarbtOri.Name = "lbl_grFarbtOri"
        Me.lbl_grFarbtOri.Size = New System.Drawing.Size(62, 13)
        Me.lbl_grFarbtOri.TabIndex = 8
        Me.lbl_grFarbtOri.Text = "Farbanzahl:"
        '
        'lbl_grAuflOriMass
        '
        Me.lbl_grAuflOriMass.AutoSize = True
        Me.lbl_grAuflOriMass.Location = New System.Drawing.Point(66, 61)
        Me.lbl_grAuflOriMass.Name = "lbl_grAuflOriMass"
        Me.lbl_grAuflOriMass.Size = New System.Drawing.Size(75, 13)
        Me.lbl_grAuflOriMass.TabIndex = 7
        Me.lbl_grAuflOriMass.Text = "0,00 Pixel/Zoll"
        '
        'lbl_grAuflOri
        '
        Me.lbl_grAuflOri.AutoSize = True
        Me.lbl_grAuflOri.Location = New System.Drawing.Point(3, 61)
        Me.lbl_grAuflOri.Name = "lbl_grAuflOri"
        Me.lbl_grAuflOri.Size = New System.Drawing.Size(57, 13)
        Me.lbl_grAuflOri.TabIndex = 6
        Me.lbl_grAuflOri.Text = "Auflösung:"
        '
        'lbl_grFormatOriAkt
        '
        Me.lbl_grFormatOriAkt.AutoSize = True
        Me.lbl_grFormatOriAkt.Location = New System.Drawing.Point(66, 46)
        Me.lbl_grFormatOriAkt.Name = "lbl_grFormatOriAkt"
        Me.lbl_grFormatOriAkt.Size = New System.Drawing.Size(101, 13)
        Me.lbl_grFormatOriAkt.TabIndex = 5
        Me.lbl_grFormatOriAkt.Text = "Unbekannt => BMP"
        '
        'lbl_grFormatOri
        '
        Me.lbl_grFormatOri.AutoSize = True
        Me.lbl_grFormatOri.Location = New System.Drawing.Point(3, 46)
        Me.lbl_grFormatOri.Name = "lbl_grFormatOri"
        Me.lbl_grFormatOri.Size = New System.Drawing.Size(64, 13)
        Me.lbl_grFormatOri.TabIndex = 4
        Me.lbl_grFormatOri.Text = "Dateiformat:"
        '
        'lbl_grHoeheOriMass
        '
        Me.lbl_grHoeheOriMass.AutoSize = True
        Me.lbl_grHoeheOriMass.Location = New System.Drawing.Point(66, 31)
        Me.lbl_grHoeheOriMass.Name = "lbl_grHoeheOriMass"
        Me.lbl_grHoeheOriMass.Size = New System.Drawing.Size(28, 13)
        Me.lbl_grHoeheOriMass.TabIndex = 3
        Me.lbl_grHoeheOriMass.Text = "0,00"
        '
        'lbl_grHoeheOri
        '
        Me.lbl_grHoeheOri.AutoSize = True
        Me.lbl_grHoeheOri.Location = New System.Drawing.Point(3, 31)
        Me.lbl_grHoeheOri.Name = "lbl_grHoeheOri"
        Me.lbl_grHoeheOri.Size = New System.Drawing.Size(36, 13)
        Me.lbl_grHoeheOri.TabIndex = 2
        Me.lbl_grHoeheOri.Text = "Höhe:"
        '
        'lbl_grBreiteOriMass
        '
        Me.lbl_grBreiteOriMass.AutoSize = True
        Me.lbl_grBreiteOriMass.Location = New System.Drawing.Point(66, 16)
        Me.lbl_grBreiteOriMass.Name = "lbl_grBreiteOriMass"
        Me.lbl_grBreiteOriMass.Size = New System.Drawing.Size(28, 13)
        Me.lbl_grBreiteOriMass.TabIndex = 1
        Me.lbl_grBreiteOriMass.Text = "0,00"
        '
        'lbl_grBreiteOri
        '
        Me.lbl_grBreiteOri.AutoSize = True
        Me.lbl_grBreiteOri.Location = New System.Drawing.Point(3, 16)
        Me.lbl_grBreiteOri.Name = "lbl_grBreiteOri"
        Me.lbl_grBreiteOri.Size = New System.Drawing.Size(37, 13)
        Me.lbl_grBreiteOri.TabIndex = 0
        Me.lbl_grBreiteOri.Text = "Breite:"
        '
        'grp_groesseBearb
        '
        Me.grp_groesseBearb.Controls.Add(Me.grp_groesseBProz)
        Me.grp_groesseBearb.Controls.Add(Me.grp_groesseBDruck)
        Me.grp_groesseBearb.Controls.Add(Me.grp_groesseBPixel)
        Me.grp_groesseBearb.Controls.Add(Me.chk_groesseSeitenverh)
        Me.grp_groesseBearb.Location = New System.Drawing.Point(188, 6)
        Me.grp_groesseBearb.Name = "grp_groesseBearb"
        Me.grp_groesseBearb.Size = New System.Drawing.Size(322, 175)
        Me.grp_groesseBearb.TabIndex = 1
        Me.grp_groesseBearb.TabStop = False
        Me.grp_groesseBearb.Text = "Grafik skalieren (verkleinern/vergrößern)"
        '
        'grp_groesseBProz
        '
        Me.grp_groesseBProz.Controls.Add(Me.nup_grBreiteBProz)
        Me.grp_groesseBProz.Controls.Add(Me.lbl_grBreiteBProz)
        Me.grp_groesseBProz.Controls.Add(Me.lbl_grHoeheBProz)
        Me.grp_groesseBProz.Controls.Add(Me.nup_grHoeheBProz)
        Me.grp_groesseBProz.Location = New System.Drawing.Point(6, 97)
        Me.grp_groesseBProz.Name = "grp_groesseBProz"
        Me.grp_groesseBProz.Size = New System.Drawing.Size(145, 72)
        Me.grp_groesseBProz.TabIndex = 2
        Me.grp_groesseBProz.TabStop = False
        Me.grp_groesseBProz.Text = "Prozentuale Größe"
        '
        'nup_grBreiteBProz
        '
        Me.nup_grBreiteBProz.Location = New System.Drawing.Point(75, 19)
        Me.nup_grBreiteBProz.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nup_grBreiteBProz.Name = "nup_grBreiteBProz"
        Me.nup_grBreiteBProz.Size = New System.Drawing.Size(60, 20)
        Me.nup_grBreiteBProz.TabIndex = 1
        '
        'lbl_grBreiteBProz
        '
        Me.lbl_grBreiteBProz.AutoSize = True
        Me.lbl_grBreiteBProz.Location = New System.Drawing.Point(3, 21)
        Me.lbl_grBreiteBProz.Name = "lbl_grBreiteBProz"
        Me.lbl_grBreiteBProz.Size = New System.Drawing.Size(54, 13)
        Me.lbl_grBreiteBProz.TabIndex = 0
        Me.lbl_grBreiteBProz.Text = "Breite (%):"
        '
        'lbl_grHoeheBProz
        '
        Me.lbl_grHoeheBProz.AutoSize = True
        Me.lbl_grHoeheBProz.Location = New System.Drawing.Point(3, 47)
        Me.lbl_grHoeheBProz.Name = "lbl_grHoeheBProz"
        Me.lbl_grHoeheBProz.Size = New System.Drawing.Size(53, 13)
        Me.lbl_grHoeheBProz.TabIndex = 2
        Me.lbl_grHoeheBProz.Text = "Höhe (%):"
        '
        'nup_grHoeheBProz
        '
        Me.nup_grHoeheBProz.Location = New System.Drawing.Point(75, 45)
        Me.nup_grHoeheBProz.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nup_grHoeheBProz.Name = "nup_grHoeheBProz"
        Me.nup_grHoeheBProz.Size = New System.Drawing.Size(60, 20)
        Me.nup_grHoeheBProz.TabIndex = 3
        '
        'grp_groesseBDruck
        '
        Me.grp_groesseBDruck.Controls.Add(Me.nup_grAuflBDruck)
        Me.grp_groesseBDruck.Controls.Add(Me.lbl_grAuflDruck)
        Me.grp_groesseBDruck.Controls.Add(Me.nup_grBreiteBDruck)
        Me.grp_groesseBDruck.Controls.Add(Me.lbl_grBreiteBDruck)
        Me.grp_groesseBDruck.Controls.Add(Me.lbl_grEinh)
        Me.grp_groesseBDruck.Controls.Add(Me.cbo_grEinh)
        Me.grp_groesseBDruck.Controls.Add(Me.lbl_grHoeheBDruck)
        Me.grp_groesseBDruck.Controls.Add(Me.nup_grHoeheBDruck)
        Me.grp_groesseBDruck.Location = New System.Drawing.Point(156, 45)
        Me.grp_groesseBDruck.Name = "grp_groesseBDruck"
        Me.grp_groesseBDruck.Size = New System.Drawing.Size(160, 124)
        Me.grp_groesseBDruck.TabIndex = 3
        Me.grp_groesseBDruck.TabStop = False
        Me.grp_groesseBDruck.Text = "Druckgröße"
        '
        'nup_grAuflBDruck
        '
        Me.nup_grAuflBDruck.DecimalPlaces = 2
        Me.nup_grAuflBDruck.Enabled = False
        Me.nup_grAuflBDruck.Location = New System.Drawing.Point(85, 45)
        Me.nup_grAuflBDruck.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nup_grAuflBDruck.Name = "nup_grAuflBDruck"
        Me.nup_grAuflBDruck.Size = New System.Drawing.Size(60, 20)
        Me.nup_grAuflBDruck.TabIndex = 3
        '
        'lbl_grAuflDruck
        '
        Me.lbl_grAuflDruck.AutoSize = True
        Me.lbl_grAuflDruck.Enabled = False
        Me.lbl_grAuflDruck.Location = New System.Drawing.Point(3, 47)
        Me.lbl_grAuflDruck.Name = "lbl_grAuflDruck"
        Me.lbl_grAuflDruck.Size = New System.Drawing.Size(83, 13)
        Me.lbl_grAuflDruck.TabIndex = 2
        Me.lbl_grAuflDruck.Text = "Aufl. (Pixel/mm):"
        '
        'nup_grBreiteBDruck
        '
        Me.nup_grBreiteBDruck.DecimalPlaces = 2
        Me.nup_grBreiteBDruck.Location = New System.Drawing.Point(85, 71)
        Me.nup_grBreiteBDruck.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nup_grBreiteBDruck.Name = "nup_grBreiteBDruck"
        Me.nup_grBreiteBDruck.Size = New System.Drawing.Size(60, 20)
        Me.nup_grBreiteBDruck.TabIndex = 5
        '
        'lbl_grBreiteBDruck
        '
        Me.lbl_grBreiteBDruck.AutoSize = True
        Me.lbl_grBreiteBDruck.Location = New System.Drawing.Point(3, 73)
        Me.lbl_grBreiteBDruck.Name = "lbl_grBreiteBDruck"
        Me.lbl_grBreiteBDruck.Size = New System.Drawing.Size(62, 13)
        Me.lbl_grBreiteBDruck.TabIndex = 4
        Me.lbl_grBreiteBDruck.Text = "Breite (mm):"
        '
        'lbl_grEinh
        '
        Me.lbl_grEinh.AutoSize = True
        Me.lbl_grEinh.Location = New System.Drawing.Point(3, 21)
        Me.lbl_grEinh.Name = "lbl_grEinh"
        Me.lbl_grEinh.Size = New System.Drawing.Size(62, 13)
        Me.lbl_grEinh.TabIndex = 0
        Me.lbl_grEinh.Text = "Maßeinheit:"
        '
        'cbo_grEinh
        '
        Me.cbo_grEinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_grEinh.FormattingEnabled = True
        Me.cbo_grEinh.Items.AddRange(New Object() {"mm", "cm", "Zoll"})
        Me.cbo_grEinh.Location = New System.Drawing.Point(85, 18)
        Me.cbo_grEinh.Name = "cbo_grEinh"
        Me.cbo_grEinh.Size = New System.Drawing.Size(60, 21)
        Me.cbo_grEinh.TabIndex = 1
        '
        'lbl_grHoeheBDruck
        '
        Me.lbl_grHoeheBDruck.AutoSize = True
        Me.lbl_grHoeheBDruck.Location = New System.Drawing.Point(3, 99)
        Me.lbl_grHoeheBDruck.Name = "lbl_grHoeheBDruck"
        Me.lbl_grHoeheBDruck.Size = New System.Drawing.Size(61, 13)
        Me.lbl_grHoeheBDruck.TabIndex = 6
        Me.lbl_grHoeheBDruck.Text = "Höhe (mm):"
        '
        'nup_grHoeheBDruck
        '
        Me.nup_grHoeheBDruck.DecimalPlaces = 2
        Me.nup_grHoeheBDruck.Location = New System.Drawing.Point(85, 97)
        Me.nup_grHoeheBDruck.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nup_grHoeheBDruck.Name = "nup_grHoeheBDruck"
        Me.nup_grHoeheBDruck.Size = New System.Drawing.Size(60, 20)
        Me.nup_grHoeheBDruck.TabIndex = 7
        '
        'grp_groesseBPixel
        '
        Me.grp_groesseBPixel.Controls.Add(Me.nup_grBreiteBPixel)
        Me.grp_groesseBPixel.Controls.Add(Me.lbl_grBreiteBMPixel)
        Me.grp_groesseBPixel.Controls.Add(Me.lbl_grHoeheBPixel)
        Me.grp_groesseBPixel.Controls.Add(Me.nup_grHoeheBPixel)
        Me.grp_groesseBPixel.Location = New System.Drawing.Point(6, 19)
        Me.grp_groesseBPixel.Name = "grp_groesseBPixel"
        Me.grp_groesseBPixel.Size = New System.Drawing.Size(145, 72)
        Me.grp_groesseBPixel.TabIndex = 0
        Me.grp_groesseBPixel.TabStop = False
        Me.grp_groesseBPixel.Text = "Pixelgröße"
        '
        'nup_grBreiteBPixel
        '
        Me.nup_grBreiteBPixel.Location = New System.Drawing.Point(75, 19)
        Me.nup_grBreiteBPixel.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nup_grBreiteBPixel.Name = "nup_grBreiteBPixel"
        Me.nup_grBreiteBPixel.Size = New System.Drawing.Size(60, 20)
        Me.nup_grBreiteBPixel.TabIndex = 1
        '
        'lbl_grBreiteBMPixel
        '
        Me.lbl_grBreiteBMPixel.AutoSize = True
        Me.lbl_grBreiteBMPixel.Location = New System.Drawing.Point(3, 21)
        Me.lbl_grBreiteBMPixel.Name = "lbl_grBreiteBMPixel"
        Me.lbl_grBreiteBMPixel.Size = New System.Drawing.Size(68, 13)
        Me.lbl_grBreiteBMPixel.TabIndex = 0
        Me.lbl_grBreiteBMPixel.Text = "Breite (Pixel):"
        '
        'lbl_grHoeheBPixel
        '
        Me.lbl_grHoeheBPixel.AutoSize = True
        Me.lbl_grHoeheBPixel.Location = New System.Drawing.Point(3, 47)
        Me.lbl_grHoeheBPixel.Name = "lbl_grHoeheBPixel"
        Me.lbl_grHoeheBPixel.Size = New System.Drawing.Size(67, 13)
        Me.lbl_grHoeheBPixel.TabIndex = 2
        Me.lbl_grHoeheBPixel.Text = "Höhe (Pixel):"
        '
        'nup_grHoeheBPixel
        '
        Me.nup_grHoeheBPixel.Location = New System.Drawing.Point(75, 45)
        Me.nup_grHoeheBPixel.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nup_grHoeheBPixel.Name = "nup_grHoeheBPixel"
        Me.nup_grHoeheBPixel.Size = New System.Drawing.Size(60, 20)
        Me.nup_grHoeheBPixel.TabIndex = 3
        '
        'chk_groesseSeitenverh
        '
        Me.chk_groesseSeitenverh.AutoSize = True
        Me.chk_groesseSeitenverh.Checked = True
        Me.chk_groesseSeitenverh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_groesseSeitenverh.Location = New System.Drawing.Point(162, 19)
        Me.chk_groesseSeitenverh.Name = "chk_groesseSeitenverh"
        Me.chk_groesseSeitenverh.Size = New System.Drawing.Size(159, 17)
        Me.chk_groesseSeitenverh.TabIndex = 1
        Me.chk_groesseSeitenverh.Text = "Seitenverhältnis beibehalten"
        Me.chk_groesseSeitenverh.UseVisualStyleBackColor = True
        '
        'btn_grZurueck
        '
        Me.btn_grZurueck.Enabled = False
        Me.btn_grZurueck.Location = New System.Drawing.Point(276, 200)
        Me.btn_grZurueck.Name = "btn_grZurueck"
        Me.btn_grZurueck.Size = New System.Drawing.Size(85, 23)
        Me.btn_grZurueck.TabIndex = 4
        Me.btn_grZurueck.Text = "Zurücksetzen"
        Me.tt.SetToolTip(Me.btn_grZurueck, "Zurücksetzen auf Originalgrafik in Originalgröße")
        Me.btn_grZurueck.UseVisualStyleBackColor = True
        '
        'tab_rot
        '
        Me.tab_rot.BackColor = System.Drawing.Color.Transparent
        Me.tab_rot.Controls.Add(Me.btn_rotUebern)
        Me.tab_rot.Controls.Add(Me.lbl_rotUebernahme)
        Me.tab_rot.Controls.Add(Me.grp_rotOri)
        Me.tab_rot.Controls.Add(Me.grp_rotBearb)
        Me.tab_rot.Controls.Add(Me.btn_rotZurueck)
        Me.tab_rot.ImageIndex = 1
        Me.tab_rot.Location = New System.Drawing.Point(4, 23)
        Me.tab_rot.Name = "tab_rot"
        Me.tab_rot.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_rot.Size = New System.Drawing.Size(587, 233)
        Me.tab_rot.TabIndex = 1
        Me.tab_rot.Text = "Rotation/Kippen"
        Me.tab_rot.UseVisualStyleBackColor = True
        '
        'btn_rotUebern
        '
        Me.btn_rotUebern.Enabled = False
        Me.btn_rotUebern.Location = New System.Drawing.Point(185, 200)
        Me.btn_rotUebern.Name = "btn_rotUebern"
        Me.btn_rotUebern.Size = New System.Drawing.Size(85, 23)
        Me.btn_rotUebern.TabIndex = 8
        Me.btn_rotUebern.Text = "Übernehmen"
        Me.tt.SetToolTip(Me.btn_rotUebern, "Übernehmen der gedrehten/gekippten Grafik zur weiteren Bearbeitung (Grafik rechts" & _
        " => links)")
        Me.btn_rotUebern.UseVisualStyleBackColor = True
        '
        'lbl_rotUebernahme
        '
        Me.lbl_rotUebernahme.AutoSize = True
        Me.lbl_rotUebernahme.Location = New System.Drawing.Point(185, 184)
        Me.lbl_rotUebernahme.Name = "lbl_rotUebernahme"
        Me.lbl_rotUebernahme.Size = New System.Drawing.Size(148, 13)
        Me.lbl_rotUebernahme.TabIndex = 7
        Me.lbl_rotUebernahme.Text = "Gedrehte / Gekippte Grafik ..."
        '
        'grp_rotOri
        '
        Me.grp_rotOri.Controls.Add(Me.lbl_rotFarbtOriMass)
        Me.grp_rotOri.Controls.Add(Me.lbl_rotFarbtOri)
        Me.grp_rotOri.Controls.Add(Me.lbl_rotFormatOriAkt)
        Me.grp_rotOri.Controls.Add(Me.lbl_rotFormatOri)
        Me.grp_rotOri.Controls.Add(Me.lbl_rotHoeheOriMass)
        Me.grp_rotOri.Controls.Add(Me.lbl_rotHoeheOri)
        Me.grp_rotOri.Controls.Add(Me.lbl_rotBreiteOriMass)
        Me.grp_rotOri.Controls.Add(Me.lbl_rotBreiteOri)
        Me.grp_rotOri.Location = New System.Drawing.Point(3, 6)
        Me.grp_rotOri.Name = "grp_rotOri"
        Me.grp_rotOri.Size = New System.Drawing.Size(179, 91)
        Me.grp_rotOri.TabIndex = 5
        Me.grp_rotOri.TabStop = False
        Me.grp_rotOri.Text = "Daten Übernahmegrafik"
        '
        'lbl_rotFarbtOriMass
        '
        Me.lbl_rotFarbtOriMass.AutoSize = True
        Me.lbl_rotFarbtOriMass.Location = New System.Drawing.Point(66, 61)
        Me.lbl_rotFarbtOriMass.Name = "lbl_rotFarbtOriMass"
        Me.lbl_rotFarbtOriMass.Size = New System.Drawing.Size(25, 13)
        Me.lbl_rotFarbtOriMass.TabIndex = 9
        Me.lbl_rotFarbtOriMass.Text = "256"
        '
        'lbl_rotFarbtOri
        '
        Me.lbl_rotFarbtOri.AutoSize = True
        Me.lbl_rotFarbtOri.Location = New System.Drawing.Point(3, 61)
        Me.lbl_rotFarbtOri.Name = "lbl_rotFarbtOri"
        Me.lbl_rotFarbtOri.Size = New System.Drawing.Size(62, 13)
        Me.lbl_rotFarbtOri.TabIndex = 8
        Me.lbl_rotFarbtOri.Text = "Farbanzahl:"
        '
        'lbl_rotFormatOriAkt
        '
        Me.lbl_rotFormatOriAkt.AutoSize = True
        Me.lbl_rotFormatOriAkt.Location = New System.Drawing.Point(66, 46)
        Me.lbl_rotFormatOriAkt.Name = "lbl_rotFormatOriAkt"
        Me.lbl_rotFormatOriAkt.Size = New System.Drawing.Size(101, 13)
        Me.lbl_rotFormatOriAkt.TabIndex = 5
        Me.lbl_rotFormatOriAkt.Text = "Unbekannt => BMP"
        '
        'lbl_rotFormatOri
        '
        Me.lbl_rotFormatOri.AutoSize = True
        Me.lbl_rotFormatOri.Location = New System.Drawing.Point(3, 46)
        Me.lbl_rotFormatOri.Name = "lbl_rotFormatOri"
        Me.lbl_rotFormatOri.Size = New System.Drawing.Size(64, 13)
        Me.lbl_rotFormatOri.TabIndex = 4
        Me.lbl_rotFormatOri.Text = "Dateiformat:"
        '
        'lbl_rotHoeheOriMass
        '
        Me.lbl_rotHoeheOriMass.AutoSize = True
        Me.lbl_rotHoeheOriMass.Location = New System.Drawing.Point(66, 31)
        Me.lbl_rotHoeheOriMass.Name = "lbl_rotHoeheOriMass"
        Me.lbl_rotHoeheOriMass.Size = New System.Drawing.Size(28, 13)
        Me.lbl_rotHoeheOriMass.TabIndex = 3
        Me.lbl_rotHoeheOriMass.Text = "0,00"
        '
        'lbl_rotHoeheOri
        '
        Me.lbl_rotHoeheOri.AutoSize = True
        Me.lbl_rotHoeheOri.Location = New System.Drawing.Point(3, 31)
        Me.lbl_rotHoeheOri.Name = "lbl_rotHoeheOri"
        Me.lbl_rotHoeheOri.Size = New System.Drawing.Size(36, 13)
        Me.lbl_rotHoeheOri.TabIndex = 2
        Me.lbl_rotHoeheOri.Text = "Höhe:"
        '
        'lbl_rotBreiteOriMass
        '
        Me.lbl_rotBreiteOriMass.AutoSize = True
        Me.lbl_rotBreiteOriMass.Location = New System.Drawing.Point(66, 16)
        Me.lbl_rotBreiteOriMass.Name = "lbl_rotBreiteOriMass"
        Me.lbl_rotBreiteOriMass.Size = New System.Drawing.Size(28, 13)
        Me.lbl_rotBreiteOriMass.TabIndex = 1
        Me.lbl_rotBreiteOriMass.Text = "0,00"
        '
        'lbl_rotBreiteOri
        '
        Me.lbl_rotBreiteOri.AutoSize = True
        Me.lbl_rotBreiteOri.Location = New System.Drawing.Point(3, 16)
        Me.lbl_rotBreiteOri.Name = "lbl_rotBreiteOri"
        Me.lbl_rotBreiteOri.Size = New System.Drawing.Size(37, 13)
        Me.lbl_rotBreiteOri.TabIndex = 0
        Me.lbl_rotBreiteOri.Text = "Breite:"
        '
        'grp_rotBearb
        '
        Me.grp_rotBearb.Controls.Add(Me.grp_rotKipp)
        Me.grp_rotBearb.Controls.Add(Me.grp_rotDrehen)
        Me.grp_rotBearb.Location = New System.Drawing.Point(188, 6)
        Me.grp_rotBearb.Name = "grp_rotBearb"
        Me.grp_rotBearb.Size = New System.Drawing.Size(396, 175)
        Me.grp_rotBearb.TabIndex = 6
        Me.grp_rotBearb.TabStop = False
        Me.grp_rotBearb.Text = "Grafik drehen und kippen (spiegeln)"
        '
        'grp_rotKipp
        '
        Me.grp_rotKipp.Controls.Add(Me.pic_rotKippHoriVert)
        Me.grp_rotKipp.Controls.Add(Me.opt_rotKippHoriVert)
        Me.grp_rotKipp.Controls.Add(Me.pic_rotKippVert)
        Me.grp_rotKipp.Controls.Add(Me.pic_rotKippHori)
        Me.grp_rotKipp.Controls.Add(Me.pic_rotKippNo)
        Me.grp_rotKipp.Controls.Add(Me.opt_rotKippVert)
        Me.grp_rotKipp.Controls.Add(Me.opt_rotKippHori)
        Me.grp_rotKipp.Controls.Add(Me.opt_rotKippNo)
        Me.grp_rotKipp.Location = New System.Drawing.Point(232, 19)
        Me.grp_rotKipp.Name = "grp_rotKipp"
        Me.grp_rotKipp.Size = New System.Drawing.Size(158, 150)
        Me.grp_rotKipp.TabIndex = 3
        Me.grp_rotKipp.TabStop = False
        Me.grp_rotKipp.Text = "Kippen"
        '
        'pic_rotKippHoriVert
        '
        Me.pic_rotKippHoriVert.Image = CType(resources.GetObject("pic_rotKippHoriVert.Image"), System.Drawing.Image)
        Me.pic_rotKippHoriVert.Location = New System.Drawing.Point(133, 89)
        Me.pic_rotKippHoriVert.Name = "pic_rotKippHoriVert"
        Me.pic_rotKippHoriVert.Size = New System.Drawing.Size(16, 16)
        Me.pic_rotKippHoriVert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_rotKippHoriVert.TabIndex = 10
        Me.pic_rotKippHoriVert.TabStop = False
        '
        'opt_rotKippHoriVert
        '
        Me.opt_rotKippHoriVert.AutoSize = True
        Me.opt_rotKippHoriVert.Location = New System.Drawing.Point(6, 88)
        Me.opt_rotKippHoriVert.Name = "opt_rotKippHoriVert"
        Me.opt_rotKippHoriVert.Size = New System.Drawing.Size(124, 17)
        Me.opt_rotKippHoriVert.TabIndex = 9
        Me.opt_rotKippHoriVert.Text = "Horiz.+Vertik. Kippen"
        Me.opt_rotKippHoriVert.UseVisualStyleBackColor = True
        '
        'pic_rotKippVert
        '
        Me.pic_rotKippVert.Image = CType(resources.GetObject("pic_rotKippVert.Image"), System.Drawing.Image)
        Me.pic_rotKippVert.Location = New System.Drawing.Point(133, 66)
        Me.pic_rotKippVert.Name = "pic_rotKippVert"
        Me.pic_rotKippVert.Size = New System.Drawing.Size(16, 16)
        Me.pic_rotKippVert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_rotKippVert.TabIndex = 8
        Me.pic_rotKippVert.TabStop = False
        '
        'pic_rotKippHori
        '
        Me.pic_rotKippHori.Image = CType(resources.GetObject("pic_rotKippHori.Image"), System.Drawing.Image)
        Me.pic_rotKippHori.Location = New System.Drawing.Point(133, 43)
        Me.pic_rotKippHori.Name = "pic_rotKippHori"
        Me.pic_rotKippHori.Size = New System.Drawing.Size(16, 16)
        Me.pic_rotKippHori.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_rotKippHori.TabIndex = 7
        Me.pic_rotKippHori.TabStop = False
        '
        'pic_rotKippNo
        '
        Me.pic_rotKippNo.Image = CType(resources.GetObject("pic_rotKippNo.Image"), System.Drawing.Image)
        Me.pic_rotKippNo.Location = New System.Drawing.Point(133, 20)
        Me.pic_rotKippNo.Name = "pic_rotKippNo"
        Me.pic_rotKippNo.Size = New System.Drawing.Size(16, 16)
        Me.pic_rotKippNo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_rotKippNo.TabIndex = 6
        Me.pic_rotKippNo.TabStop = False
        '
        'opt_rotKippVert
        '
        Me.opt_rotKippVert.AutoSize = True
        Me.opt_rotKippVert.Location = New System.Drawing.Point(6, 65)
        Me.opt_rotKippVert.Name = "opt_rotKippVert"
        Me.opt_rotKippVert.Size = New System.Drawing.Size(107, 17)
        Me.opt_rotKippVert.TabIndex = 5
        Me.opt_rotKippVert.Text = "Vertikales Kippen"
        Me.opt_rotKippVert.UseVisualStyleBackColor = True
        '
        'opt_rotKippHori
        '
        Me.opt_rotKippHori.AutoSize = True
        Me.opt_rotKippHori.Location = New System.Drawing.Point(6, 42)
        Me.opt_rotKippHori.Name = "opt_rotKippHori"
        Me.opt_rotKippHori.Size = New System.Drawing.Size(119, 17)
        Me.opt_rotKippHori.TabIndex = 4
        Me.opt_rotKippHori.Text = "Horizontales Kippen"
        Me.opt_rotKippHori.UseVisualStyleBackColor = True
        '
        'opt_rotKippNo
        '
        Me.opt_rotKippNo.AutoSize = True
        Me.opt_rotKippNo.Checked = True
        Me.opt_rotKippNo.Location = New System.Drawing.Point(6, 19)
        Me.opt_rotKippNo.Name = "opt_rotKippNo"
        Me.opt_rotKippNo.Size = New System.Drawing.Size(82, 17)
        Me.opt_rotKippNo.TabIndex = 3
        Me.opt_rotKippNo.TabStop = True
        Me.opt_rotKippNo.Text = "Kein Kippen"
        Me.opt_rotKippNo.UseVisualStyleBackColor = True
        '
        'grp_rotDrehen
        '
        Me.grp_rotDrehen.Controls.Add(Me.pic_rot270)
        Me.grp_rotDrehen.Controls.Add(Me.pic_rot180)
        Me.grp_rotDrehen.Controls.Add(Me.pic_rot090)
        Me.grp_rotDrehen.Controls.Add(Me.pic_rot000)
        Me.grp_rotDrehen.Controls.Add(Me.nup_rotFrei)
        Me.grp_rotDrehen.Controls.Add(Me.opt_rotBel)
        Me.grp_rotDrehen.Controls.Add(Me.opt_rot270)
        Me.grp_rotDrehen.Controls.Add(Me.lbl_rotFreiGrad)
        Me.grp_rotDrehen.Controls.Add(Me.opt_rot180)
        Me.grp_rotDrehen.Controls.Add(Me.opt_rot090)
        Me.grp_rotDrehen.Controls.Add(Me.opt_rot000)
        Me.grp_rotDrehen.Location = New System.Drawing.Point(6, 19)
        Me.grp_rotDrehen.Name = "grp_rotDrehen"
        Me.grp_rotDrehen.Size = New System.Drawing.Size(220, 150)
        Me.grp_rotDrehen.TabIndex = 0
        Me.grp_rotDrehen.TabStop = False
        Me.grp_rotDrehen.Text = "Drehen (90°, 180° und 270° verlustfrei)"
        '
        'pic_rot270
        '
        Me.pic_rot270.Image = CType(resources.GetObject("pic_rot270.Image"), System.Drawing.Image)
        Me.pic_rot270.Location = New System.Drawing.Point(198, 89)
        Me.pic_rot270.Name = "pic_rot270"
        Me.pic_rot270.Size = New System.Drawing.Size(16, 16)
        Me.pic_rot270.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_rot270.TabIndex = 8
        Me.pic_rot270.TabStop = False
        '
        'pic_rot180
        '
        Me.pic_rot180.Image = CType(resources.GetObject("pic_rot180.Image"), System.Drawing.Image)
        Me.pic_rot180.Location = New System.Drawing.Point(198, 66)
        Me.pic_rot180.Name = "pic_rot180"
        Me.pic_rot180.Size = New System.Drawing.Size(16, 16)
        Me.pic_rot180.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_rot180.TabIndex = 7
        Me.pic_rot180.TabStop = False
        '
        'pic_rot090
        '
        Me.pic_rot090.Image = CType(resources.GetObject("pic_rot090.Image"), System.Drawing.Image)
        Me.pic_rot090.Location = New System.Drawing.Point(198, 43)
        Me.pic_rot090.Name = "pic_rot090"
        Me.pic_rot090.Size = New System.Drawing.Size(16, 16)
        Me.pic_rot090.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_rot090.TabIndex = 6
        Me.pic_rot090.TabStop = False
        '
        'pic_rot000
        '
        Me.pic_rot000.Image = CType(resources.GetObject("pic_rot000.Image"), System.Drawing.Image)
        Me.pic_rot000.Location = New System.Drawing.Point(198, 20)
        Me.pic_rot000.Name = "pic_rot000"
        Me.pic_rot000.Size = New System.Drawing.Size(16, 16)
        Me.pic_rot000.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_rot000.TabIndex = 5
        Me.pic_rot000.TabStop = False
        '
        'nup_rotFrei
        '
        Me.nup_rotFrei.DecimalPlaces = 1
        Me.nup_rotFrei.Enabled = False
        Me.nup_rotFrei.Location = New System.Drawing.Point(124, 111)
        Me.nup_rotFrei.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nup_rotFrei.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.nup_rotFrei.Name = "nup_rotFrei"
        Me.nup_rotFrei.Size = New System.Drawing.Size(50, 20)
        Me.nup_rotFrei.TabIndex = 3
        '
        'opt_rotBel
        '
        Me.opt_rotBel.AutoSize = True
        Me.opt_rotBel.Enabled = False
        Me.opt_rotBel.Location = New System.Drawing.Point(6, 111)
        Me.opt_rotBel.Name = "opt_rotBel"
        Me.opt_rotBel.Size = New System.Drawing.Size(112, 17)
        Me.opt_rotBel.TabIndex = 4
        Me.opt_rotBel.Text = "Beliebige Drehung"
        Me.opt_rotBel.UseVisualStyleBackColor = True
        '
        'opt_rot270
        '
        Me.opt_rot270.AutoSize = True
        Me.opt_rot270.Location = New System.Drawing.Point(6, 88)
        Me.opt_rot270.Name = "opt_rot270"
        Me.opt_rot270.Size = New System.Drawing.Size(188, 17)
        Me.opt_rot270.TabIndex = 3
        Me.opt_rot270.Text = "Drehung um 270° im Uhrzeigersinn"
        Me.opt_rot270.UseVisualStyleBackColor = True
        '
        'lbl_rotFreiGrad
        '
        Me.lbl_rotFreiGrad.AutoSize = True
        Me.lbl_rotFreiGrad.Enabled = False
        Me.lbl_rotFreiGrad.Location = New System.Drawing.Point(176, 113)
        Me.lbl_rotFreiGrad.Name = "lbl_rotFreiGrad"
        Me.lbl_rotFreiGrad.Size = New System.Drawing.Size(30, 13)
        Me.lbl_rotFreiGrad.TabIndex = 0
        Me.lbl_rotFreiGrad.Text = "Grad"
        '
        'opt_rot180
        '
        Me.opt_rot180.AutoSize = True
        Me.opt_rot180.Location = New System.Drawing.Point(6, 65)
        Me.opt_rot180.Name = "opt_rot180"
        Me.opt_rot180.Size = New System.Drawing.Size(108, 17)
        Me.opt_rot180.TabIndex = 2
        Me.opt_rot180.Text = "Drehung um 180°"
        Me.opt_rot180.UseVisualStyleBackColor = True
        '
        'opt_rot090
        '
        Me.opt_rot090.AutoSize = True
        Me.opt_rot090.Location = New System.Drawing.Point(6, 42)
        Me.opt_rot090.Name = "opt_rot090"
        Me.opt_rot090.Size = New System.Drawing.Size(182, 17)
        Me.opt_rot090.TabIndex = 1
        Me.opt_rot090.Text = "Drehung um 90° im Uhrzeigersinn"
        Me.opt_rot090.UseVisualStyleBackColor = True
        '
        'opt_rot000
        '
        Me.opt_rot000.AutoSize = True
        Me.opt_rot000.Checked = True
        Me.opt_rot000.Location = New System.Drawing.Point(6, 19)
        Me.opt_rot000.Name = "opt_rot000"
        Me.opt_rot000.Size = New System.Drawing.Size(115, 17)
        Me.opt_rot000.TabIndex = 0
        Me.opt_rot000.TabStop = True
        Me.opt_rot000.Text = "Keine Drehung (0°)"
        Me.opt_rot000.UseVisualStyleBackColor = True
        '
        'btn_rotZurueck
        '
        Me.btn_rotZurueck.Enabled = False
        Me.btn_rotZurueck.Location = New System.Drawing.Point(276, 200)
        Me.btn_rotZurueck.Name = "btn_rotZurueck"
        Me.btn_rotZurueck.Size = New System.Drawing.Size(85, 23)
        Me.btn_rotZurueck.TabIndex = 9
        Me.btn_rotZurueck.Text = "Zurücksetzen"
        Me.tt.SetToolTip(Me.btn_rotZurueck, "Zurücksetzen auf Originalgrafik in Originalausrichtung")
        Me.btn_rotZurueck.UseVisualStyleBackColor = True
        '
        'imgTab
        '
        Me.imgTab.ImageStream = CType(resources.GetObject("imgTab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTab.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTab.Images.SetKeyName(0, "TabGroesse.png")
        Me.imgTab.Images.SetKeyName(1, "TabRot.png")
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(505, 481)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 5
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.tt.SetToolTip(Me.btn_Abbrechen, "Alle Änderungen verwerfen und Fenster schliessen")
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(424, 481)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "OK"
        Me.tt.SetToolTip(Me.btn_OK, "Änderungen übernehmen und Fenster schliessen")
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_AendInfo
        '
        Me.btn_AendInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_AendInfo.Enabled = False
        Me.btn_AendInfo.Location = New System.Drawing.Point(234, 481)
        Me.btn_AendInfo.Name = "btn_AendInfo"
        Me.btn_AendInfo.Size = New System.Drawing.Size(85, 23)
        Me.btn_AendInfo.TabIndex = 11
        Me.btn_AendInfo.Text = "Änderungsinfo"
        Me.tt.SetToolTip(Me.btn_AendInfo, "Textuelle Auflistung aller Änderungen gegenüber der Originalgrafik")
        Me.btn_AendInfo.UseVisualStyleBackColor = True
        '
        'lbl_infOri
        '
        Me.lbl_infOri.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_infOri.AutoSize = True
        Me.lbl_infOri.ForeColor = System.Drawing.Color.Green
        Me.lbl_infOri.Location = New System.Drawing.Point(338, 465)
        Me.lbl_infOri.Name = "lbl_infOri"
        Me.lbl_infOri.Size = New System.Drawing.Size(251, 13)
        Me.lbl_infOri.TabIndex = 0
        Me.lbl_infOri.Text = "Vorschau auf Grafik zur Übernahme in Hauptfenster"
        '
        'lbl_infBearb
        '
        Me.lbl_infBearb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_infBearb.AutoSize = True
        Me.lbl_infBearb.ForeColor = System.Drawing.Color.Blue
        Me.lbl_infBearb.Location = New System.Drawing.Point(1, 465)
        Me.lbl_infBearb.Name = "lbl_infBearb"
        Me.lbl_infBearb.Size = New System.Drawing.Size(197, 13)
        Me.lbl_infBearb.TabIndex = 1
        Me.lbl_infBearb.Text = "Vorschau auf aktuelle Grafikbearbeitung"
        '
        'spl_contHori
        '
        Me.spl_contHori.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spl_contHori.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spl_contHori.IsSplitterFixed = True
        Me.spl_contHori.Location = New System.Drawing.Point(0, 0)
        Me.spl_contHori.Name = "spl_contHori"
        Me.spl_contHori.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spl_contHori.Panel1
        '
        Me.spl_contHori.Panel1.Controls.Add(Me.tab_Ausw)
        Me.spl_contHori.Panel1MinSize = 260
        '
        'spl_contHori.Panel2
        '
        Me.spl_contHori.Panel2.Controls.Add(Me.spl_contGraf)
        Me.spl_contHori.Size = New System.Drawing.Size(595, 462)
        Me.spl_contHori.SplitterDistance = 260
        Me.spl_contHori.TabIndex = 10
        '
        'spl_contGraf
        '
        Me.spl_contGraf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spl_contGraf.Location = New System.Drawing.Point(0, 0)
        Me.spl_contGraf.Name = "spl_contGraf"
        '
        'spl_contGraf.Panel1
        '
        Me.spl_contGraf.Panel1.AutoScroll = True
        Me.spl_contGraf.Panel1.BackColor = System.Drawing.Color.White
        Me.spl_contGraf.Panel1.Controls.Add(Me.pic_Bearb)
        '
        'spl_contGraf.Panel2
        '
        Me.spl_contGraf.Panel2.AutoScroll = True
        Me.spl_contGraf.Panel2.BackColor = System.Drawing.Color.White
        Me.spl_contGraf.Panel2.Controls.Add(Me.pic_Ori)
        Me.spl_contGraf.Size = New System.Drawing.Size(595, 198)
        Me.spl_contGraf.SplitterDistance = 295
        Me.spl_contGraf.TabIndex = 0
        '
        'frm_grafBearb
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(592, 516)
        Me.Controls.Add(Me.btn_AendInfo)
        Me.Controls.Add(Me.spl_contHori)
        Me.Controls.Add(Me.lbl_infBearb)
        Me.Controls.Add(Me.lbl_infOri)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.lbl_Zoom)
        Me.Controls.Add(Me.nup_Zoom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(600, 550)
        Me.Name = "frm_grafBearb"
        Me.Text = "Grafik bearbeiten"
        CType(Me.nup_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Ori, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Bearb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Ausw.ResumeLayout(False)
        Me.tab_groesse.ResumeLayout(False)
        Me.tab_groesse.PerformLayout()
        Me.grp_groesseOri.ResumeLayout(False)
        Me.grp_groesseOri.PerformLayout()
        Me.grp_groesseBearb.ResumeLayout(False)
        Me.grp_groesseBearb.PerformLayout()
        Me.grp_groesseBProz.ResumeLayout(False)
        Me.grp_groesseBProz.PerformLayout()
        CType(Me.nup_grBreiteBProz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_grHoeheBProz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_groesseBDruck.ResumeLayout(False)
        Me.grp_groesseBDruck.PerformLayout()
        CType(Me.nup_grAuflBDruck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_grBreiteBDruck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_grHoeheBDruck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_groesseBPixel.ResumeLayout(False)
        Me.grp_groesseBPixel.PerformLayout()
        CType(Me.nup_grBreiteBPixel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_grHoeheBPixel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_rot.ResumeLayout(False)
        Me.tab_rot.PerformLayout()
        Me.grp_rotOri.ResumeLayout(False)
        Me.grp_rotOri.PerformLayout()
        Me.grp_rotBearb.ResumeLayout(False)
        Me.grp_rotKipp.ResumeLayout(False)
        Me.grp_rotKipp.PerformLayout()
        CType(Me.pic_rotKippHoriVert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_rotKippVert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_rotKippHori, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_rotKippNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_rotDrehen.ResumeLayout(False)
        Me.grp_rotDrehen.PerformLayout()
        CType(Me.pic_rot270, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_rot180, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_rot090, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_rot000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_rotFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl_contHori.Panel1.ResumeLayout(False)
        Me.spl_contHori.Panel2.ResumeLayout(False)
        Me.spl_contHori.ResumeLayout(False)
        Me.spl_contGraf.Panel1.ResumeLayout(False)
        Me.spl_contGraf.Panel2.ResumeLayout(False)
        Me.spl_contGraf.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nup_Zoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Zoom As System.Windows.Forms.Label
    Friend WithEvents pic_Ori As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Bearb As System.Windows.Forms.PictureBox
    Friend WithEvents tab_Ausw As System.Windows.Forms.TabControl
    Friend WithEvents tab_groesse As System.Windows.Forms.TabPage
    Friend WithEvents tab_rot As System.Windows.Forms.TabPage
    Friend WithEvents grp_groesseBearb As System.Windows.Forms.GroupBox
    Friend WithEvents btn_grZurueck As System.Windows.Forms.Button
    Friend WithEvents nup_grBreiteBPixel As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_grBreiteBMPixel As System.Windows.Forms.Label
    Friend WithEvents chk_groesseSeitenverh As System.Windows.Forms.CheckBox
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents lbl_infOri As System.Windows.Forms.Label
    Friend WithEvents lbl_infBearb As System.Windows.Forms.Label
    Friend WithEvents spl_contHori As System.Windows.Forms.SplitContainer
    Friend WithEvents spl_contGraf As System.Windows.Forms.SplitContainer
    Friend WithEvents grp_groesseOri As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_grBreiteOri As System.Windows.Forms.Label
    Friend WithEvents lbl_grHoeheOriMass As System.Windows.Forms.Label
    Friend WithEvents lbl_grHoeheOri As System.Windows.Forms.Label
    Friend WithEvents lbl_grBreiteOriMass As System.Windows.Forms.Label
    Friend WithEvents cbo_grEinh As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_grEinh As System.Windows.Forms.Label
    Friend WithEvents lbl_grFormatOriAkt As System.Windows.Forms.Label
    Friend WithEvents lbl_grFormatOri As System.Windows.Forms.Label
    Friend WithEvents lbl_grAuflOriMass As System.Windows.Forms.Label
    Friend WithEvents lbl_grAuflOri As System.Windows.Forms.Label
    Friend WithEvents lbl_grFarbtOriMass As System.Windows.Forms.Label
    Friend WithEvents lbl_grFarbtOri As System.Windows.Forms.Label
    Friend WithEvents nup_grHoeheBPixel As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_grHoeheBPixel As System.Windows.Forms.Label
    Friend WithEvents grp_groesseBDruck As System.Windows.Forms.GroupBox
    Friend WithEvents nup_grBreiteBDruck As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_grBreiteBDruck As System.Windows.Forms.Label
    Friend WithEvents lbl_grHoeheBDruck As System.Windows.Forms.Label
    Friend WithEvents nup_grHoeheBDruck As System.Windows.Forms.NumericUpDown
    Friend WithEvents grp_groesseBPixel As System.Windows.Forms.GroupBox
    Friend WithEvents grp_groesseBProz As System.Windows.Forms.GroupBox
    Friend WithEvents nup_grBreiteBProz As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_grBreiteBProz As System.Windows.Forms.Label
    Friend WithEvents lbl_grHoeheBProz As System.Windows.Forms.Label
    Friend WithEvents nup_grHoeheBProz As System.Windows.Forms.NumericUpDown
    Friend WithEvents nup_grAuflBDruck As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_grAuflDruck As System.Windows.Forms.Label
    Friend WithEvents lbl_grUebernahme As System.Windows.Forms.Label
    Friend WithEvents btn_grUebern As System.Windows.Forms.Button
    Friend WithEvents btn_AendInfo As System.Windows.Forms.Button
    Friend WithEvents imgTab As System.Windows.Forms.ImageList
    Friend WithEvents btn_rotUebern As System.Windows.Forms.Button
    Friend WithEvents lbl_rotUebernahme As System.Windows.Forms.Label
    Friend WithEvents grp_rotOri As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_rotFarbtOriMass As System.Windows.Forms.Label
    Friend WithEvents lbl_rotFarbtOri As System.Windows.Forms.Label
    Friend WithEvents lbl_rotFormatOriAkt As System.Windows.Forms.Label
    Friend WithEvents lbl_rotFormatOri As System.Windows.Forms.Label
    Friend WithEvents lbl_rotHoeheOriMass As System.Windows.Forms.Label
    Friend WithEvents lbl_rotHoeheOri As System.Windows.Forms.Label
    Friend WithEvents lbl_rotBreiteOriMass As System.Windows.Forms.Label
    Friend WithEvents lbl_rotBreiteOri As System.Windows.Forms.Label
    Friend WithEvents grp_rotBearb As System.Windows.Forms.GroupBox
    Friend WithEvents grp_rotKipp As System.Windows.Forms.GroupBox
    Friend WithEvents nup_rotFrei As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_rotFreiGrad As System.Windows.Forms.Label
    Friend WithEvents grp_rotDrehen As System.Windows.Forms.GroupBox
    Friend WithEvents btn_rotZurueck As System.Windows.Forms.Button
    Friend WithEvents opt_rot000 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_rot090 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_rot270 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_rot180 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_rotBel As System.Windows.Forms.RadioButton
    Friend WithEvents opt_rotKippVert As System.Windows.Forms.RadioButton
    Friend WithEvents opt_rotKippHori As System.Windows.Forms.RadioButton
    Friend WithEvents opt_rotKippNo As System.Windows.Forms.RadioButton
    Friend WithEvents pic_rotKippNo As System.Windows.Forms.PictureBox
    Friend WithEvents pic_rot270 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_rot180 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_rot090 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_rot000 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_rotKippVert As System.Windows.Forms.PictureBox
    Friend WithEvents pic_rotKippHori As System.Windows.Forms.PictureBox
    Friend WithEvents pic_rotKippHoriVert As System.Windows.Forms.PictureBox
    Friend WithEvents opt_rotKippHoriVert As System.Windows.Forms.RadioButton
End Class
