<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SpOpt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SpOpt))
        Me.grp_jpg = New System.Windows.Forms.GroupBox()
        Me.lbl_jpgDatGrWert = New System.Windows.Forms.Label()
        Me.cbo_jpgTrafo = New System.Windows.Forms.ComboBox()
        Me.lbl_jpgDatGrText = New System.Windows.Forms.Label()
        Me.lbl_jpgTrafo = New System.Windows.Forms.Label()
        Me.pnl_VorJPG = New System.Windows.Forms.Panel()
        Me.pic_vorJPG = New System.Windows.Forms.PictureBox()
        Me.lbl_jpgVor = New System.Windows.Forms.Label()
        Me.lbl_jpgQuali = New System.Windows.Forms.Label()
        Me.nup_jpgQuali = New System.Windows.Forms.NumericUpDown()
        Me.trb_jpgQuali = New System.Windows.Forms.TrackBar()
        Me.lbl_Zoom = New System.Windows.Forms.Label()
        Me.nup_Zoom = New System.Windows.Forms.NumericUpDown()
        Me.pic_ori = New System.Windows.Forms.PictureBox()
        Me.cbo_tifFrame = New System.Windows.Forms.ComboBox()
        Me.lbl_tifFrame = New System.Windows.Forms.Label()
        Me.cbo_tifCompr = New System.Windows.Forms.ComboBox()
        Me.lbl_tifCompr = New System.Windows.Forms.Label()
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.pnl_ori = New System.Windows.Forms.Panel()
        Me.grp_tif = New System.Windows.Forms.GroupBox()
        Me.lbl_tifDatGrWert = New System.Windows.Forms.Label()
        Me.lbl_tifDatGrText = New System.Windows.Forms.Label()
        Me.pnl_vorTIF = New System.Windows.Forms.Panel()
        Me.pic_VorTIF = New System.Windows.Forms.PictureBox()
        Me.lbl_tifVor = New System.Windows.Forms.Label()
        Me.grp_bmp = New System.Windows.Forms.GroupBox()
        Me.lbl_bmpDatGrWert = New System.Windows.Forms.Label()
        Me.lbl_bmpDatGrText = New System.Windows.Forms.Label()
        Me.pnl_vorBMP = New System.Windows.Forms.Panel()
        Me.pic_VorBMP = New System.Windows.Forms.PictureBox()
        Me.lbl_bmpVor = New System.Windows.Forms.Label()
        Me.grp_png = New System.Windows.Forms.GroupBox()
        Me.lbl_pngDatGrWert = New System.Windows.Forms.Label()
        Me.lbl_pngDatGrText = New System.Windows.Forms.Label()
        Me.pnl_vorPNG = New System.Windows.Forms.Panel()
        Me.pic_VorPNG = New System.Windows.Forms.PictureBox()
        Me.lbl_pngVor = New System.Windows.Forms.Label()
        Me.grp_gif = New System.Windows.Forms.GroupBox()
        Me.lbl_gifDatGrWert = New System.Windows.Forms.Label()
        Me.lbl_gifDatGrText = New System.Windows.Forms.Label()
        Me.pnl_vorGIF = New System.Windows.Forms.Panel()
        Me.pic_VorGIF = New System.Windows.Forms.PictureBox()
        Me.lbl_gifVor = New System.Windows.Forms.Label()
        Me.grp_Ori = New System.Windows.Forms.GroupBox()
        Me.nl_bkgOri = New System.Windows.Forms.Panel()
        Me.lbl_OriInfo = New System.Windows.Forms.Label()
        Me.cbo_gifDith = New System.Windows.Forms.ComboBox()
        Me.lbl_gifDith = New System.Windows.Forms.Label()
        Me.grp_jpg.SuspendLayout()
        Me.pnl_VorJPG.SuspendLayout()
        CType(Me.pic_vorJPG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_jpgQuali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trb_jpgQuali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_ori, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_ori.SuspendLayout()
        Me.grp_tif.SuspendLayout()
        Me.pnl_vorTIF.SuspendLayout()
        CType(Me.pic_VorTIF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_bmp.SuspendLayout()
        Me.pnl_vorBMP.SuspendLayout()
        CType(Me.pic_VorBMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_png.SuspendLayout()
        Me.pnl_vorPNG.SuspendLayout()
        CType(Me.pic_VorPNG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_gif.SuspendLayout()
        Me.pnl_vorGIF.SuspendLayout()
        CType(Me.pic_VorGIF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Ori.SuspendLayout()
        Me.nl_bkgOri.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_jpg
        '
        Me.grp_jpg.Controls.Add(Me.lbl_jpgDatGrWert)
        Me.grp_jpg.Controls.Add(Me.cbo_jpgTrafo)
        Me.grp_jpg.Controls.Add(Me.lbl_jpgDatGrText)
        Me.grp_jpg.Controls.Add(Me.lbl_jpgTrafo)
        Me.grp_jpg.Controls.Add(Me.pnl_VorJPG)
        Me.grp_jpg.Controls.Add(Me.lbl_jpgVor)
        Me.grp_jpg.Controls.Add(Me.lbl_jpgQuali)
        Me.grp_jpg.Controls.Add(Me.nup_jpgQuali)
        Me.grp_jpg.Controls.Add(Me.trb_jpgQuali)
        Me.grp_jpg.Location = New System.Drawing.Point(208, 241)
        Me.grp_jpg.Name = "grp_jpg"
        Me.grp_jpg.Size = New System.Drawing.Size(192, 336)
        Me.grp_jpg.TabIndex = 3
        Me.grp_jpg.TabStop = False
        Me.grp_jpg.Text = "JPG (*.jpg; *.jpeg)"
        '
        'lbl_jpgDatGrWert
        '
        Me.lbl_jpgDatGrWert.Location = New System.Drawing.Point(135, 191)
        Me.lbl_jpgDatGrWert.Name = "lbl_jpgDatGrWert"
        Me.lbl_jpgDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_jpgDatGrWert.TabIndex = 9
        Me.lbl_jpgDatGrWert.Text = "-"
        Me.lbl_jpgDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo_jpgTrafo
        '
        Me.cbo_jpgTrafo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_jpgTrafo.FormattingEnabled = True
        Me.cbo_jpgTrafo.Items.AddRange(New Object() {"Keine Rotation oder Spiegelung", "90° Drehung im Uhrzeigersinn", "180° Drehung", "270° Drehung im Uhrzeigersinn", "Spiegelung um horizontale Achse", "Spiegelung um vertikale Achse"})
        Me.cbo_jpgTrafo.Location = New System.Drawing.Point(9, 305)
        Me.cbo_jpgTrafo.Name = "cbo_jpgTrafo"
        Me.cbo_jpgTrafo.Size = New System.Drawing.Size(175, 21)
        Me.cbo_jpgTrafo.TabIndex = 11
        '
        'lbl_jpgDatGrText
        '
        Me.lbl_jpgDatGrText.AutoSize = True
        Me.lbl_jpgDatGrText.Location = New System.Drawing.Point(6, 189)
        Me.lbl_jpgDatGrText.Name = "lbl_jpgDatGrText"
        Me.lbl_jpgDatGrText.Size = New System.Drawing.Size(127, 13)
        Me.lbl_jpgDatGrText.TabIndex = 8
        Me.lbl_jpgDatGrText.Text = "vorauss. Dateigröße (kB):"
        Me.lbl_jpgDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_jpgTrafo
        '
        Me.lbl_jpgTrafo.AutoSize = True
        Me.lbl_jpgTrafo.Location = New System.Drawing.Point(6, 289)
        Me.lbl_jpgTrafo.Name = "lbl_jpgTrafo"
        Me.lbl_jpgTrafo.Size = New System.Drawing.Size(169, 13)
        Me.lbl_jpgTrafo.TabIndex = 10
        Me.lbl_jpgTrafo.Text = "Verlustfreie Rotation / Spiegelung:"
        Me.lbl_jpgTrafo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_VorJPG
        '
        Me.pnl_VorJPG.AutoScroll = True
        Me.pnl_VorJPG.Controls.Add(Me.pic_vorJPG)
        Me.pnl_VorJPG.Location = New System.Drawing.Point(9, 32)
        Me.pnl_VorJPG.Name = "pnl_VorJPG"
        Me.pnl_VorJPG.Size = New System.Drawing.Size(175, 150)
        Me.pnl_VorJPG.TabIndex = 5
        '
        'pic_vorJPG
        '
        Me.pic_vorJPG.BackColor = System.Drawing.Color.White
        Me.pic_vorJPG.Location = New System.Drawing.Point(0, 0)
        Me.pic_vorJPG.Name = "pic_vorJPG"
        Me.pic_vorJPG.Size = New System.Drawing.Size(16, 16)
        Me.pic_vorJPG.TabIndex = 4
        Me.pic_vorJPG.TabStop = False
        '
        'lbl_jpgVor
        '
        Me.lbl_jpgVor.AutoSize = True
        Me.lbl_jpgVor.Location = New System.Drawing.Point(6, 16)
        Me.lbl_jpgVor.Name = "lbl_jpgVor"
        Me.lbl_jpgVor.Size = New System.Drawing.Size(117, 13)
        Me.lbl_jpgVor.TabIndex = 3
        Me.lbl_jpgVor.Text = "Vorschau auf Ergebnis:"
        Me.lbl_jpgVor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_jpgQuali
        '
        Me.lbl_jpgQuali.AutoSize = True
        Me.lbl_jpgQuali.Location = New System.Drawing.Point(6, 225)
        Me.lbl_jpgQuali.Name = "lbl_jpgQuali"
        Me.lbl_jpgQuali.Size = New System.Drawing.Size(145, 13)
        Me.lbl_jpgQuali.TabIndex = 0
        Me.lbl_jpgQuali.Text = "Qualität (0-100; 100=optimal):"
        Me.lbl_jpgQuali.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nup_jpgQuali
        '
        Me.nup_jpgQuali.Location = New System.Drawing.Point(9, 249)
        Me.nup_jpgQuali.Name = "nup_jpgQuali"
        Me.nup_jpgQuali.Size = New System.Drawing.Size(40, 20)
        Me.nup_jpgQuali.TabIndex = 1
        '
        'trb_jpgQuali
        '
        Me.trb_jpgQuali.AutoSize = False
        Me.trb_jpgQuali.Location = New System.Drawing.Point(55, 241)
        Me.trb_jpgQuali.Maximum = 100
        Me.trb_jpgQuali.Name = "trb_jpgQuali"
        Me.trb_jpgQuali.Size = New System.Drawing.Size(129, 34)
        Me.trb_jpgQuali.TabIndex = 2
        '
        'lbl_Zoom
        '
        Me.lbl_Zoom.AutoSize = True
        Me.lbl_Zoom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Zoom.Location = New System.Drawing.Point(20, 187)
        Me.lbl_Zoom.Name = "lbl_Zoom"
        Me.lbl_Zoom.Size = New System.Drawing.Size(64, 13)
        Me.lbl_Zoom.TabIndex = 7
        Me.lbl_Zoom.Text = "Zoomfaktor:"
        '
        'nup_Zoom
        '
        Me.nup_Zoom.Location = New System.Drawing.Point(90, 185)
        Me.nup_Zoom.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nup_Zoom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nup_Zoom.Name = "nup_Zoom"
        Me.nup_Zoom.Size = New System.Drawing.Size(40, 20)
        Me.nup_Zoom.TabIndex = 6
        Me.nup_Zoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pic_ori
        '
        Me.pic_ori.BackColor = System.Drawing.Color.White
        Me.pic_ori.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_ori.Location = New System.Drawing.Point(0, 0)
        Me.pic_ori.Name = "pic_ori"
        Me.pic_ori.Size = New System.Drawing.Size(16, 16)
        Me.pic_ori.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_ori.TabIndex = 5
        Me.pic_ori.TabStop = False
        '
        'cbo_tifFrame
        '
        Me.cbo_tifFrame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_tifFrame.FormattingEnabled = True
        Me.cbo_tifFrame.Items.AddRange(New Object() {"Keine Seitenoption", "Flush", "Frame Dimension Page", "Last Frame", "Multi Frame"})
        Me.cbo_tifFrame.Location = New System.Drawing.Point(9, 305)
        Me.cbo_tifFrame.Name = "cbo_tifFrame"
        Me.cbo_tifFrame.Size = New System.Drawing.Size(175, 21)
        Me.cbo_tifFrame.TabIndex = 8
        '
        'lbl_tifFrame
        '
        Me.lbl_tifFrame.AutoSize = True
        Me.lbl_tifFrame.Location = New System.Drawing.Point(6, 289)
        Me.lbl_tifFrame.Name = "lbl_tifFrame"
        Me.lbl_tifFrame.Size = New System.Drawing.Size(81, 13)
        Me.lbl_tifFrame.TabIndex = 7
        Me.lbl_tifFrame.Text = "Seitenoptionen:"
        Me.lbl_tifFrame.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo_tifCompr
        '
        Me.cbo_tifCompr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_tifCompr.FormattingEnabled = True
        Me.cbo_tifCompr.Items.AddRange(New Object() {"Keine Komprimierung", "LZW (Lempel Ziv Welch)"})
        Me.cbo_tifCompr.Location = New System.Drawing.Point(9, 241)
        Me.cbo_tifCompr.Name = "cbo_tifCompr"
        Me.cbo_tifCompr.Size = New System.Drawing.Size(175, 21)
        Me.cbo_tifCompr.TabIndex = 6
        '
        'lbl_tifCompr
        '
        Me.lbl_tifCompr.AutoSize = True
        Me.lbl_tifCompr.Location = New System.Drawing.Point(6, 225)
        Me.lbl_tifCompr.Name = "lbl_tifCompr"
        Me.lbl_tifCompr.Size = New System.Drawing.Size(129, 13)
        Me.lbl_tifCompr.TabIndex = 5
        Me.lbl_tifCompr.Text = "Komprimierungsverfahren:"
        Me.lbl_tifCompr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(707, 525)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 5
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        Me.btn_Abbrechen.Visible = False
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(707, 554)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'pnl_ori
        '
        Me.pnl_ori.AutoScroll = True
        Me.pnl_ori.Controls.Add(Me.pic_ori)
        Me.pnl_ori.Location = New System.Drawing.Point(9, 32)
        Me.pnl_ori.Name = "pnl_ori"
        Me.pnl_ori.Size = New System.Drawing.Size(175, 150)
        Me.pnl_ori.TabIndex = 8
        '
        'grp_tif
        '
        Me.grp_tif.Controls.Add(Me.cbo_tifFrame)
        Me.grp_tif.Controls.Add(Me.lbl_tifFrame)
        Me.grp_tif.Controls.Add(Me.lbl_tifDatGrWert)
        Me.grp_tif.Controls.Add(Me.lbl_tifDatGrText)
        Me.grp_tif.Controls.Add(Me.pnl_vorTIF)
        Me.grp_tif.Controls.Add(Me.cbo_tifCompr)
        Me.grp_tif.Controls.Add(Me.lbl_tifVor)
        Me.grp_tif.Controls.Add(Me.lbl_tifCompr)
        Me.grp_tif.Location = New System.Drawing.Point(406, 241)
        Me.grp_tif.Name = "grp_tif"
        Me.grp_tif.Size = New System.Drawing.Size(193, 336)
        Me.grp_tif.TabIndex = 10
        Me.grp_tif.TabStop = False
        Me.grp_tif.Text = "TIF (*.tif; *.tiff)"
        '
        'lbl_tifDatGrWert
        '
        Me.lbl_tifDatGrWert.Location = New System.Drawing.Point(135, 189)
        Me.lbl_tifDatGrWert.Name = "lbl_tifDatGrWert"
        Me.lbl_tifDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_tifDatGrWert.TabIndex = 9
        Me.lbl_tifDatGrWert.Text = "-"
        Me.lbl_tifDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_tifDatGrText
        '
        Me.lbl_tifDatGrText.AutoSize = True
        Me.lbl_tifDatGrText.Location = New System.Drawing.Point(6, 189)
        Me.lbl_tifDatGrText.Name = "lbl_tifDatGrText"
        Me.lbl_tifDatGrText.Size = New System.Drawing.Size(127, 13)
        Me.lbl_tifDatGrText.TabIndex = 8
        Me.lbl_tifDatGrText.Text = "vorauss. Dateigröße (kB):"
        Me.lbl_tifDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_vorTIF
        '
        Me.pnl_vorTIF.AutoScroll = True
        Me.pnl_vorTIF.Controls.Add(Me.pic_VorTIF)
        Me.pnl_vorTIF.Location = New System.Drawing.Point(9, 32)
        Me.pnl_vorTIF.Name = "pnl_vorTIF"
        Me.pnl_vorTIF.Size = New System.Drawing.Size(175, 150)
        Me.pnl_vorTIF.TabIndex = 5
        '
        'pic_VorTIF
        '
        Me.pic_VorTIF.BackColor = System.Drawing.Color.White
        Me.pic_VorTIF.Location = New System.Drawing.Point(0, 0)
        Me.pic_VorTIF.Name = "pic_VorTIF"
        Me.pic_VorTIF.Size = New System.Drawing.Size(16, 16)
        Me.pic_VorTIF.TabIndex = 4
        Me.pic_VorTIF.TabStop = False
        '
        'lbl_tifVor
        '
        Me.lbl_tifVor.AutoSize = True
        Me.lbl_tifVor.Location = New System.Drawing.Point(6, 16)
        Me.lbl_tifVor.Name = "lbl_tifVor"
        Me.lbl_tifVor.Size = New System.Drawing.Size(117, 13)
        Me.lbl_tifVor.TabIndex = 3
        Me.lbl_tifVor.Text = "Vorschau auf Ergebnis:"
        Me.lbl_tifVor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_bmp
        '
        Me.grp_bmp.Controls.Add(Me.lbl_bmpDatGrWert)
        Me.grp_bmp.Controls.Add(Me.lbl_bmpDatGrText)
        Me.grp_bmp.Controls.Add(Me.pnl_vorBMP)
        Me.grp_bmp.Controls.Add(Me.lbl_bmpVor)
        Me.grp_bmp.Location = New System.Drawing.Point(208, 12)
        Me.grp_bmp.Name = "grp_bmp"
        Me.grp_bmp.Size = New System.Drawing.Size(192, 209)
        Me.grp_bmp.TabIndex = 11
        Me.grp_bmp.TabStop = False
        Me.grp_bmp.Text = "Bitmap (*.bmp)"
        '
        'lbl_bmpDatGrWert
        '
        Me.lbl_bmpDatGrWert.Location = New System.Drawing.Point(135, 189)
        Me.lbl_bmpDatGrWert.Name = "lbl_bmpDatGrWert"
        Me.lbl_bmpDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_bmpDatGrWert.TabIndex = 9
        Me.lbl_bmpDatGrWert.Text = "-"
        Me.lbl_bmpDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_bmpDatGrText
        '
        Me.lbl_bmpDatGrText.AutoSize = True
        Me.lbl_bmpDatGrText.Location = New System.Drawing.Point(6, 189)
        Me.lbl_bmpDatGrText.Name = "lbl_bmpDatGrText"
        Me.lbl_bmpDatGrText.Size = New System.Drawing.Size(127, 13)
        Me.lbl_bmpDatGrText.TabIndex = 8
        Me.lbl_bmpDatGrText.Text = "vorauss. Dateigröße (kB):"
        Me.lbl_bmpDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_vorBMP
        '
        Me.pnl_vorBMP.AutoScroll = True
        Me.pnl_vorBMP.Controls.Add(Me.pic_VorBMP)
        Me.pnl_vorBMP.Location = New System.Drawing.Point(9, 32)
        Me.pnl_vorBMP.Name = "pnl_vorBMP"
        Me.pnl_vorBMP.Size = New System.Drawing.Size(175, 150)
        Me.pnl_vorBMP.TabIndex = 5
        '
        'pic_VorBMP
        '
        Me.pic_VorBMP.BackColor = System.Drawing.Color.White
        Me.pic_VorBMP.Location = New System.Drawing.Point(0, 0)
        Me.pic_VorBMP.Name = "pic_VorBMP"
        Me.pic_VorBMP.Size = New System.Drawing.Size(16, 16)
        Me.pic_VorBMP.TabIndex = 4
        Me.pic_VorBMP.TabStop = False
        '
        'lbl_bmpVor
        '
        Me.lbl_bmpVor.AutoSize = True
        Me.lbl_bmpVor.Location = New System.Drawing.Point(6, 16)
        Me.lbl_bmpVor.Name = "lbl_bmpVor"
        Me.lbl_bmpVor.Size = New System.Drawing.Size(117, 13)
        Me.lbl_bmpVor.TabIndex = 3
        Me.lbl_bmpVor.Text = "Vorschau auf Ergebnis:"
        Me.lbl_bmpVor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_png
        '
        Me.grp_png.Controls.Add(Me.lbl_pngDatGrWert)
        Me.grp_png.Controls.Add(Me.lbl_pngDatGrText)
        Me.grp_png.Controls.Add(Me.pnl_vorPNG)
        Me.grp_png.Controls.Add(Me.lbl_pngVor)
        Me.grp_png.Location = New System.Drawing.Point(406, 12)
        Me.grp_png.Name = "grp_png"
        Me.grp_png.Size = New System.Drawing.Size(192, 209)
        Me.grp_png.TabIndex = 12
        Me.grp_png.TabStop = False
        Me.grp_png.Text = "Portable Network Graphics (*.png)"
        '
        'lbl_pngDatGrWert
        '
        Me.lbl_pngDatGrWert.Location = New System.Drawing.Point(135, 189)
        Me.lbl_pngDatGrWert.Name = "lbl_pngDatGrWert"
        Me.lbl_pngDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_pngDatGrWert.TabIndex = 9
        Me.lbl_pngDatGrWert.Text = "-"
        Me.lbl_pngDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_pngDatGrText
        '
        Me.lbl_pngDatGrText.AutoSize = True
        Me.lbl_pngDatGrText.Location = New System.Drawing.Point(6, 189)
        Me.lbl_pngDatGrText.Name = "lbl_pngDatGrText"
        Me.lbl_pngDatGrText.Size = New System.Drawing.Size(127, 13)
        Me.lbl_pngDatGrText.TabIndex = 8
        Me.lbl_pngDatGrText.Text = "vorauss. Dateigröße (kB):"
        Me.lbl_pngDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_vorPNG
        '
        Me.pnl_vorPNG.AutoScroll = True
        Me.pnl_vorPNG.Controls.Add(Me.pic_VorPNG)
        Me.pnl_vorPNG.Location = New System.Drawing.Point(9, 32)
        Me.pnl_vorPNG.Name = "pnl_vorPNG"
        Me.pnl_vorPNG.Size = New System.Drawing.Size(175, 150)
        Me.pnl_vorPNG.TabIndex = 5
        '
        'pic_VorPNG
        '
        Me.pic_VorPNG.BackColor = System.Drawing.Color.White
        Me.pic_VorPNG.Location = New System.Drawing.Point(0, 0)
        Me.pic_VorPNG.Name = "pic_VorPNG"
        Me.pic_VorPNG.Size = New System.Drawing.Size(16, 16)
        Me.pic_VorPNG.TabIndex = 4
        Me.pic_VorPNG.TabStop = False
        '
        'lbl_pngVor
        '
        Me.lbl_pngVor.AutoSize = True
        Me.lbl_pngVor.Location = New System.Drawing.Point(6, 16)
        Me.lbl_pngVor.Name = "lbl_pngVor"
        Me.lbl_pngVor.Size = New System.Drawing.Size(117, 13)
        Me.lbl_pngVor.TabIndex = 3
        Me.lbl_pngVor.Text = "Vorschau auf Ergebnis:"
        Me.lbl_pngVor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_gif
        '
        Me.grp_gif.Controls.Add(Me.cbo_gifDith)
        Me.grp_gif.Controls.Add(Me.lbl_gifDith)
        Me.grp_gif.Controls.Add(Me.lbl_gifDatGrWert)
        Me.grp_gif.Controls.Add(Me.lbl_gifDatGrText)
        Me.grp_gif.Controls.Add(Me.pnl_vorGIF)
        Me.grp_gif.Controls.Add(Me.lbl_gifVor)
        Me.grp_gif.Location = New System.Drawing.Point(604, 12)
        Me.grp_gif.Name = "grp_gif"
        Me.grp_gif.Size = New System.Drawing.Size(192, 258)
        Me.grp_gif.TabIndex = 13
        Me.grp_gif.TabStop = False
        Me.grp_gif.Text = "Graphics Interchange Format (*.gif)"
        '
        'lbl_gifDatGrWert
        '
        Me.lbl_gifDatGrWert.Location = New System.Drawing.Point(135, 189)
        Me.lbl_gifDatGrWert.Name = "lbl_gifDatGrWert"
        Me.lbl_gifDatGrWert.Size = New System.Drawing.Size(50, 13)
        Me.lbl_gifDatGrWert.TabIndex = 9
        Me.lbl_gifDatGrWert.Text = "-"
        Me.lbl_gifDatGrWert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_gifDatGrText
        '
        Me.lbl_gifDatGrText.AutoSize = True
        Me.lbl_gifDatGrText.Location = New System.Drawing.Point(6, 189)
        Me.lbl_gifDatGrText.Name = "lbl_gifDatGrText"
        Me.lbl_gifDatGrText.Size = New System.Drawing.Size(127, 13)
        Me.lbl_gifDatGrText.TabIndex = 8
        Me.lbl_gifDatGrText.Text = "vorauss. Dateigröße (kB):"
        Me.lbl_gifDatGrText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_vorGIF
        '
        Me.pnl_vorGIF.AutoScroll = True
        Me.pnl_vorGIF.Controls.Add(Me.pic_VorGIF)
        Me.pnl_vorGIF.Location = New System.Drawing.Point(9, 32)
        Me.pnl_vorGIF.Name = "pnl_vorGIF"
        Me.pnl_vorGIF.Size = New System.Drawing.Size(175, 150)
        Me.pnl_vorGIF.TabIndex = 5
        '
        'pic_VorGIF
        '
        Me.pic_VorGIF.BackColor = System.Drawing.Color.White
        Me.pic_VorGIF.Location = New System.Drawing.Point(0, 0)
        Me.pic_VorGIF.Name = "pic_VorGIF"
        Me.pic_VorGIF.Size = New System.Drawing.Size(16, 16)
        Me.pic_VorGIF.TabIndex = 4
        Me.pic_VorGIF.TabStop = False
        '
        'lbl_gifVor
        '
        Me.lbl_gifVor.AutoSize = True
        Me.lbl_gifVor.Location = New System.Drawing.Point(6, 16)
        Me.lbl_gifVor.Name = "lbl_gifVor"
        Me.lbl_gifVor.Size = New System.Drawing.Size(117, 13)
        Me.lbl_gifVor.TabIndex = 3
        Me.lbl_gifVor.Text = "Vorschau auf Ergebnis:"
        Me.lbl_gifVor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Ori
        '
        Me.grp_Ori.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.grp_Ori.Controls.Add(Me.pnl_ori)
        Me.grp_Ori.Controls.Add(Me.nup_Zoom)
        Me.grp_Ori.Controls.Add(Me.lbl_Zoom)
        Me.grp_Ori.ForeColor = System.Drawing.Color.Red
        Me.grp_Ori.Location = New System.Drawing.Point(3, 9)
        Me.grp_Ori.Name = "grp_Ori"
        Me.grp_Ori.Size = New System.Drawing.Size(192, 209)
        Me.grp_Ori.TabIndex = 14
        Me.grp_Ori.TabStop = False
        Me.grp_Ori.Text = "Originalgrafik"
        '
        'nl_bkgOri
        '
        Me.nl_bkgOri.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.nl_bkgOri.Controls.Add(Me.lbl_OriInfo)
        Me.nl_bkgOri.Controls.Add(Me.grp_Ori)
        Me.nl_bkgOri.Location = New System.Drawing.Point(2, 3)
        Me.nl_bkgOri.Name = "nl_bkgOri"
        Me.nl_bkgOri.Size = New System.Drawing.Size(200, 583)
        Me.nl_bkgOri.TabIndex = 15
        '
        'lbl_OriInfo
        '
        Me.lbl_OriInfo.ForeColor = System.Drawing.Color.Green
        Me.lbl_OriInfo.Location = New System.Drawing.Point(3, 221)
        Me.lbl_OriInfo.Name = "lbl_OriInfo"
        Me.lbl_OriInfo.Size = New System.Drawing.Size(192, 29)
        Me.lbl_OriInfo.TabIndex = 15
        Me.lbl_OriInfo.Text = "Originalgrafik zoomen/verschieben => Vorschaugrafik(en) entsprechend"
        '
        'cbo_gifDith
        '
        Me.cbo_gifDith.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_gifDith.FormattingEnabled = True
        Me.cbo_gifDith.Items.AddRange(New Object() {"Standard (Microsoft)", "Quantisierung"})
        Me.cbo_gifDith.Location = New System.Drawing.Point(9, 228)
        Me.cbo_gifDith.Name = "cbo_gifDith"
        Me.cbo_gifDith.Size = New System.Drawing.Size(175, 21)
        Me.cbo_gifDith.TabIndex = 11
        '
        'lbl_gifDith
        '
        Me.lbl_gifDith.AutoSize = True
        Me.lbl_gifDith.Location = New System.Drawing.Point(6, 212)
        Me.lbl_gifDith.Name = "lbl_gifDith"
        Me.lbl_gifDith.Size = New System.Drawing.Size(103, 13)
        Me.lbl_gifDith.TabIndex = 10
        Me.lbl_gifDith.Text = "Farbmischverfahren:"
        Me.lbl_gifDith.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm_SpOpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 586)
        Me.Controls.Add(Me.nl_bkgOri)
        Me.Controls.Add(Me.grp_gif)
        Me.Controls.Add(Me.grp_png)
        Me.Controls.Add(Me.grp_bmp)
        Me.Controls.Add(Me.grp_tif)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.grp_jpg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_SpOpt"
        Me.Text = "Optionen/Auswirkungen beim Speichern der Grafik"
        Me.grp_jpg.ResumeLayout(False)
        Me.grp_jpg.PerformLayout()
        Me.pnl_VorJPG.ResumeLayout(False)
        CType(Me.pic_vorJPG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_jpgQuali, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trb_jpgQuali, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_ori, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_ori.ResumeLayout(False)
        Me.grp_tif.ResumeLayout(False)
        Me.grp_tif.PerformLayout()
        Me.pnl_vorTIF.ResumeLayout(False)
        CType(Me.pic_VorTIF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_bmp.ResumeLayout(False)
        Me.grp_bmp.PerformLayout()
        Me.pnl_vorBMP.ResumeLayout(False)
        CType(Me.pic_VorBMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_png.ResumeLayout(False)
        Me.grp_png.PerformLayout()
        Me.pnl_vorPNG.ResumeLayout(False)
        CType(Me.pic_VorPNG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_gif.ResumeLayout(False)
        Me.grp_gif.PerformLayout()
        Me.pnl_vorGIF.ResumeLayout(False)
        CType(Me.pic_VorGIF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Ori.ResumeLayout(False)
        Me.grp_Ori.PerformLayout()
        Me.nl_bkgOri.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_jpg As System.Windows.Forms.GroupBox
    Friend WithEvents trb_jpgQuali As System.Windows.Forms.TrackBar
    Friend WithEvents nup_jpgQuali As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_jpgQuali As System.Windows.Forms.Label
    Friend WithEvents lbl_jpgVor As System.Windows.Forms.Label
    Friend WithEvents cbo_tifCompr As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_tifCompr As System.Windows.Forms.Label
    Friend WithEvents cbo_tifFrame As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_tifFrame As System.Windows.Forms.Label
    Friend WithEvents btn_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents pic_vorJPG As System.Windows.Forms.PictureBox
    Friend WithEvents pnl_VorJPG As System.Windows.Forms.Panel
    Friend WithEvents pic_ori As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Zoom As System.Windows.Forms.Label
    Friend WithEvents nup_Zoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_jpgDatGrText As System.Windows.Forms.Label
    Friend WithEvents lbl_jpgDatGrWert As System.Windows.Forms.Label
    Friend WithEvents cbo_jpgTrafo As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_jpgTrafo As System.Windows.Forms.Label
    Friend WithEvents pnl_ori As System.Windows.Forms.Panel
    Friend WithEvents grp_tif As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_tifDatGrWert As System.Windows.Forms.Label
    Friend WithEvents lbl_tifDatGrText As System.Windows.Forms.Label
    Friend WithEvents pnl_vorTIF As System.Windows.Forms.Panel
    Friend WithEvents pic_VorTIF As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_tifVor As System.Windows.Forms.Label
    Friend WithEvents grp_bmp As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_bmpDatGrWert As System.Windows.Forms.Label
    Friend WithEvents lbl_bmpDatGrText As System.Windows.Forms.Label
    Friend WithEvents pnl_vorBMP As System.Windows.Forms.Panel
    Friend WithEvents pic_VorBMP As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_bmpVor As System.Windows.Forms.Label
    Friend WithEvents grp_png As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_pngDatGrWert As System.Windows.Forms.Label
    Friend WithEvents lbl_pngDatGrText As System.Windows.Forms.Label
    Friend WithEvents pnl_vorPNG As System.Windows.Forms.Panel
    Friend WithEvents pic_VorPNG As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_pngVor As System.Windows.Forms.Label
    Friend WithEvents grp_gif As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_gifDatGrWert As System.Windows.Forms.Label
    Friend WithEvents lbl_gifDatGrText As System.Windows.Forms.Label
    Friend WithEvents pnl_vorGIF As System.Windows.Forms.Panel
    Friend WithEvents pic_VorGIF As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_gifVor As System.Windows.Forms.Label
    Friend WithEvents grp_Ori As System.Windows.Forms.GroupBox
    Friend WithEvents nl_bkgOri As System.Windows.Forms.Panel
    Friend WithEvents lbl_OriInfo As System.Windows.Forms.Label
    Friend WithEvents cbo_gifDith As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_gifDith As System.Windows.Forms.Label
End Class
