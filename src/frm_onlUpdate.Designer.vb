<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_onlUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_onlUpdate))
        Me.lbl_00KompInfo = New System.Windows.Forms.Label()
        Me.lbl_01KompInfoExe = New System.Windows.Forms.Label()
        Me.lbl_02KompInfoHilfe = New System.Windows.Forms.Label()
        Me.lbl_03KompInfoVw = New System.Windows.Forms.Label()
        Me.lbl_00LokalInfo = New System.Windows.Forms.Label()
        Me.lbl_01LokalExe = New System.Windows.Forms.Label()
        Me.lbl_02LokalHilfe = New System.Windows.Forms.Label()
        Me.lbl_03LokalVw = New System.Windows.Forms.Label()
        Me.picLokal = New System.Windows.Forms.PictureBox()
        Me.pic_Internet = New System.Windows.Forms.PictureBox()
        Me.lbl_03InternetVw = New System.Windows.Forms.Label()
        Me.lbl_02InternetHilfe = New System.Windows.Forms.Label()
        Me.lbl_01InternetExe = New System.Windows.Forms.Label()
        Me.lbl_00InternetInfo = New System.Windows.Forms.Label()
        Me.lbl_00UpdateInfo = New System.Windows.Forms.Label()
        Me.chk_UpdateExe = New System.Windows.Forms.CheckBox()
        Me.chk_UpdateHilfe = New System.Windows.Forms.CheckBox()
        Me.chk_UpdateVw = New System.Windows.Forms.CheckBox()
        Me.lbl_01BemExe = New System.Windows.Forms.Label()
        Me.lbl_02BemHilfe = New System.Windows.Forms.Label()
        Me.lbl_03BemVw = New System.Windows.Forms.Label()
        Me.btn_Update = New System.Windows.Forms.Button()
        Me.btn_Status = New System.Windows.Forms.Button()
        Me.btn_Schliessen = New System.Windows.Forms.Button()
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.prg_Exe = New System.Windows.Forms.ProgressBar()
        Me.prg_Hilfe = New System.Windows.Forms.ProgressBar()
        Me.prg_Vw = New System.Windows.Forms.ProgressBar()
        Me.lbl_00LokalInfo2 = New System.Windows.Forms.Label()
        Me.lbl_00InternetInfo2 = New System.Windows.Forms.Label()
        Me.lbl_PfeilExe = New System.Windows.Forms.Label()
        Me.lbl_PfeilHilfe = New System.Windows.Forms.Label()
        Me.lbl_PfeilVw = New System.Windows.Forms.Label()
        Me.btn_ProbInfo = New System.Windows.Forms.Button()
        Me.btn_info = New System.Windows.Forms.Button()
        Me.lbl_download = New System.Windows.Forms.LinkLabel()
        Me.lbl_downloadInfo = New System.Windows.Forms.Label()
        Me.btn_infoZus = New System.Windows.Forms.Button()
        Me.lbl_PfeilZus = New System.Windows.Forms.Label()
        Me.prg_Zus = New System.Windows.Forms.ProgressBar()
        Me.lbl_01aBemZus = New System.Windows.Forms.Label()
        Me.chk_UpdateZus = New System.Windows.Forms.CheckBox()
        Me.lbl_01aInternetZus = New System.Windows.Forms.Label()
        Me.lbl_01aLokalZus = New System.Windows.Forms.Label()
        Me.lbl_01aKompInfoZus = New System.Windows.Forms.Label()
        CType(Me.picLokal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Internet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_00KompInfo
        '
        Me.lbl_00KompInfo.AutoSize = True
        Me.lbl_00KompInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_00KompInfo.Location = New System.Drawing.Point(12, 43)
        Me.lbl_00KompInfo.Name = "lbl_00KompInfo"
        Me.lbl_00KompInfo.Size = New System.Drawing.Size(131, 13)
        Me.lbl_00KompInfo.TabIndex = 0
        Me.lbl_00KompInfo.Text = "JaldaVo-Komponente"
        '
        'lbl_01KompInfoExe
        '
        Me.lbl_01KompInfoExe.AutoSize = True
        Me.lbl_01KompInfoExe.Location = New System.Drawing.Point(12, 83)
        Me.lbl_01KompInfoExe.Name = "lbl_01KompInfoExe"
        Me.lbl_01KompInfoExe.Size = New System.Drawing.Size(107, 13)
        Me.lbl_01KompInfoExe.TabIndex = 6
        Me.lbl_01KompInfoExe.Text = "Ausführbare Dateien "
        '
        'lbl_02KompInfoHilfe
        '
        Me.lbl_02KompInfoHilfe.AutoSize = True
        Me.lbl_02KompInfoHilfe.Location = New System.Drawing.Point(12, 140)
        Me.lbl_02KompInfoHilfe.Name = "lbl_02KompInfoHilfe"
        Me.lbl_02KompInfoHilfe.Size = New System.Drawing.Size(136, 13)
        Me.lbl_02KompInfoHilfe.TabIndex = 13
        Me.lbl_02KompInfoHilfe.Text = "Online-Hilfe (JaldaVo.chm)"
        '
        'lbl_03KompInfoVw
        '
        Me.lbl_03KompInfoVw.AutoSize = True
        Me.lbl_03KompInfoVw.Location = New System.Drawing.Point(12, 160)
        Me.lbl_03KompInfoVw.Name = "lbl_03KompInfoVw"
        Me.lbl_03KompInfoVw.Size = New System.Drawing.Size(164, 26)
        Me.lbl_03KompInfoVw.TabIndex = 20
        Me.lbl_03KompInfoVw.Text = "Vorgehensweisen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(JaldaVo_Vorgehensweisen.pdf)"
        '
        'lbl_00LokalInfo
        '
        Me.lbl_00LokalInfo.AutoSize = True
        Me.lbl_00LokalInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_00LokalInfo.Location = New System.Drawing.Point(224, 43)
        Me.lbl_00LokalInfo.Name = "lbl_00LokalInfo"
        Me.lbl_00LokalInfo.Size = New System.Drawing.Size(101, 13)
        Me.lbl_00LokalInfo.TabIndex = 1
        Me.lbl_00LokalInfo.Text = "Lokaler Rechner"
        '
        'lbl_01LokalExe
        '
        Me.lbl_01LokalExe.AutoSize = True
        Me.lbl_01LokalExe.Location = New System.Drawing.Point(224, 83)
        Me.lbl_01LokalExe.Name = "lbl_01LokalExe"
        Me.lbl_01LokalExe.Size = New System.Drawing.Size(38, 13)
        Me.lbl_01LokalExe.TabIndex = 8
        Me.lbl_01LokalExe.Text = "V?.?.?"
        '
        'lbl_02LokalHilfe
        '
        Me.lbl_02LokalHilfe.AutoSize = True
        Me.lbl_02LokalHilfe.Location = New System.Drawing.Point(224, 140)
        Me.lbl_02LokalHilfe.Name = "lbl_02LokalHilfe"
        Me.lbl_02LokalHilfe.Size = New System.Drawing.Size(61, 13)
        Me.lbl_02LokalHilfe.TabIndex = 15
        Me.lbl_02LokalHilfe.Text = "??.??.????"
        '
        'lbl_03LokalVw
        '
        Me.lbl_03LokalVw.AutoSize = True
        Me.lbl_03LokalVw.Location = New System.Drawing.Point(224, 173)
        Me.lbl_03LokalVw.Name = "lbl_03LokalVw"
        Me.lbl_03LokalVw.Size = New System.Drawing.Size(61, 13)
        Me.lbl_03LokalVw.TabIndex = 22
        Me.lbl_03LokalVw.Text = "??.??.????"
        '
        'picLokal
        '
        Me.picLokal.Image = CType(resources.GetObject("picLokal.Image"), System.Drawing.Image)
        Me.picLokal.Location = New System.Drawing.Point(261, 12)
        Me.picLokal.Name = "picLokal"
        Me.picLokal.Size = New System.Drawing.Size(32, 26)
        Me.picLokal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLokal.TabIndex = 8
        Me.picLokal.TabStop = False
        '
        'pic_Internet
        '
        Me.pic_Internet.Image = CType(resources.GetObject("pic_Internet.Image"), System.Drawing.Image)
        Me.pic_Internet.Location = New System.Drawing.Point(586, 7)
        Me.pic_Internet.Name = "pic_Internet"
        Me.pic_Internet.Size = New System.Drawing.Size(32, 32)
        Me.pic_Internet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_Internet.TabIndex = 13
        Me.pic_Internet.TabStop = False
        '
        'lbl_03InternetVw
        '
        Me.lbl_03InternetVw.AutoSize = True
        Me.lbl_03InternetVw.Location = New System.Drawing.Point(549, 173)
        Me.lbl_03InternetVw.Name = "lbl_03InternetVw"
        Me.lbl_03InternetVw.Size = New System.Drawing.Size(98, 13)
        Me.lbl_03InternetVw.TabIndex = 25
        Me.lbl_03InternetVw.Text = "??.??.?? (???? kB)"
        '
        'lbl_02InternetHilfe
        '
        Me.lbl_02InternetHilfe.AutoSize = True
        Me.lbl_02InternetHilfe.Location = New System.Drawing.Point(549, 140)
        Me.lbl_02InternetHilfe.Name = "lbl_02InternetHilfe"
        Me.lbl_02InternetHilfe.Size = New System.Drawing.Size(98, 13)
        Me.lbl_02InternetHilfe.TabIndex = 18
        Me.lbl_02InternetHilfe.Text = "??.??.?? (???? kB)"
        '
        'lbl_01InternetExe
        '
        Me.lbl_01InternetExe.AutoSize = True
        Me.lbl_01InternetExe.Location = New System.Drawing.Point(549, 83)
        Me.lbl_01InternetExe.Name = "lbl_01InternetExe"
        Me.lbl_01InternetExe.Size = New System.Drawing.Size(87, 13)
        Me.lbl_01InternetExe.TabIndex = 11
        Me.lbl_01InternetExe.Text = "V?.?.? (???? kB)"
        '
        'lbl_00InternetInfo
        '
        Me.lbl_00InternetInfo.AutoSize = True
        Me.lbl_00InternetInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_00InternetInfo.Location = New System.Drawing.Point(578, 43)
        Me.lbl_00InternetInfo.Name = "lbl_00InternetInfo"
        Me.lbl_00InternetInfo.Size = New System.Drawing.Size(51, 13)
        Me.lbl_00InternetInfo.TabIndex = 3
        Me.lbl_00InternetInfo.Text = "Internet"
        '
        'lbl_00UpdateInfo
        '
        Me.lbl_00UpdateInfo.AutoSize = True
        Me.lbl_00UpdateInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_00UpdateInfo.Location = New System.Drawing.Point(669, 43)
        Me.lbl_00UpdateInfo.Name = "lbl_00UpdateInfo"
        Me.lbl_00UpdateInfo.Size = New System.Drawing.Size(48, 13)
        Me.lbl_00UpdateInfo.TabIndex = 5
        Me.lbl_00UpdateInfo.Text = "Update"
        '
        'chk_UpdateExe
        '
        Me.chk_UpdateExe.AutoSize = True
        Me.chk_UpdateExe.Location = New System.Drawing.Point(689, 83)
        Me.chk_UpdateExe.Name = "chk_UpdateExe"
        Me.chk_UpdateExe.Size = New System.Drawing.Size(15, 14)
        Me.chk_UpdateExe.TabIndex = 12
        Me.chk_UpdateExe.UseVisualStyleBackColor = True
        '
        'chk_UpdateHilfe
        '
        Me.chk_UpdateHilfe.AutoSize = True
        Me.chk_UpdateHilfe.Location = New System.Drawing.Point(689, 140)
        Me.chk_UpdateHilfe.Name = "chk_UpdateHilfe"
        Me.chk_UpdateHilfe.Size = New System.Drawing.Size(15, 14)
        Me.chk_UpdateHilfe.TabIndex = 19
        Me.chk_UpdateHilfe.UseVisualStyleBackColor = True
        '
        'chk_UpdateVw
        '
        Me.chk_UpdateVw.AutoSize = True
        Me.chk_UpdateVw.Location = New System.Drawing.Point(689, 173)
        Me.chk_UpdateVw.Name = "chk_UpdateVw"
        Me.chk_UpdateVw.Size = New System.Drawing.Size(15, 14)
        Me.chk_UpdateVw.TabIndex = 26
        Me.chk_UpdateVw.UseVisualStyleBackColor = True
        '
        'lbl_01BemExe
        '
        Me.lbl_01BemExe.AutoSize = True
        Me.lbl_01BemExe.Location = New System.Drawing.Point(342, 84)
        Me.lbl_01BemExe.Name = "lbl_01BemExe"
        Me.lbl_01BemExe.Size = New System.Drawing.Size(109, 13)
        Me.lbl_01BemExe.TabIndex = 9
        Me.lbl_01BemExe.Text = "Kein Status verfügbar"
        '
        'lbl_02BemHilfe
        '
        Me.lbl_02BemHilfe.AutoSize = True
        Me.lbl_02BemHilfe.Location = New System.Drawing.Point(342, 141)
        Me.lbl_02BemHilfe.Name = "lbl_02BemHilfe"
        Me.lbl_02BemHilfe.Size = New System.Drawing.Size(109, 13)
        Me.lbl_02BemHilfe.TabIndex = 16
        Me.lbl_02BemHilfe.Text = "Kein Status verfügbar"
        '
        'lbl_03BemVw
        '
        Me.lbl_03BemVw.AutoSize = True
        Me.lbl_03BemVw.Location = New System.Drawing.Point(342, 173)
        Me.lbl_03BemVw.Name = "lbl_03BemVw"
        Me.lbl_03BemVw.Size = New System.Drawing.Size(109, 13)
        Me.lbl_03BemVw.TabIndex = 23
        Me.lbl_03BemVw.Text = "Kein Status verfügbar"
        '
        'btn_Update
        '
        Me.btn_Update.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Update.Location = New System.Drawing.Point(456, 277)
        Me.btn_Update.Name = "btn_Update"
        Me.btn_Update.Size = New System.Drawing.Size(130, 23)
        Me.btn_Update.TabIndex = 29
        Me.btn_Update.Text = "Update(s) herunterladen"
        Me.btn_Update.UseVisualStyleBackColor = True
        '
        'btn_Status
        '
        Me.btn_Status.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Status.Location = New System.Drawing.Point(320, 277)
        Me.btn_Status.Name = "btn_Status"
        Me.btn_Status.Size = New System.Drawing.Size(130, 23)
        Me.btn_Status.TabIndex = 28
        Me.btn_Status.Text = "Online-Status prüfen"
        Me.btn_Status.UseVisualStyleBackColor = True
        '
        'btn_Schliessen
        '
        Me.btn_Schliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Schliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Schliessen.Location = New System.Drawing.Point(592, 277)
        Me.btn_Schliessen.Name = "btn_Schliessen"
        Me.btn_Schliessen.Size = New System.Drawing.Size(130, 23)
        Me.btn_Schliessen.TabIndex = 30
        Me.btn_Schliessen.Text = "Fenster schliessen"
        Me.btn_Schliessen.UseVisualStyleBackColor = True
        '
        'lbl_Info
        '
        Me.lbl_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info.ForeColor = System.Drawing.Color.Green
        Me.lbl_Info.Location = New System.Drawing.Point(227, 206)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(495, 55)
        Me.lbl_Info.TabIndex = 27
        '
        'prg_Exe
        '
        Me.prg_Exe.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.prg_Exe.Location = New System.Drawing.Point(345, 84)
        Me.prg_Exe.Name = "prg_Exe"
        Me.prg_Exe.Size = New System.Drawing.Size(175, 13)
        Me.prg_Exe.TabIndex = 10
        Me.prg_Exe.Visible = False
        '
        'prg_Hilfe
        '
        Me.prg_Hilfe.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.prg_Hilfe.Location = New System.Drawing.Point(345, 140)
        Me.prg_Hilfe.Name = "prg_Hilfe"
        Me.prg_Hilfe.Size = New System.Drawing.Size(175, 13)
        Me.prg_Hilfe.TabIndex = 17
        Me.prg_Hilfe.Visible = False
        '
        'prg_Vw
        '
        Me.prg_Vw.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.prg_Vw.Location = New System.Drawing.Point(345, 173)
        Me.prg_Vw.Name = "prg_Vw"
        Me.prg_Vw.Size = New System.Drawing.Size(175, 13)
        Me.prg_Vw.TabIndex = 24
        Me.prg_Vw.Visible = False
        '
        'lbl_00LokalInfo2
        '
        Me.lbl_00LokalInfo2.AutoSize = True
        Me.lbl_00LokalInfo2.Location = New System.Drawing.Point(232, 58)
        Me.lbl_00LokalInfo2.Name = "lbl_00LokalInfo2"
        Me.lbl_00LokalInfo2.Size = New System.Drawing.Size(78, 13)
        Me.lbl_00LokalInfo2.TabIndex = 2
        Me.lbl_00LokalInfo2.Text = "Version/Datum"
        '
        'lbl_00InternetInfo2
        '
        Me.lbl_00InternetInfo2.AutoSize = True
        Me.lbl_00InternetInfo2.Location = New System.Drawing.Point(549, 58)
        Me.lbl_00InternetInfo2.Name = "lbl_00InternetInfo2"
        Me.lbl_00InternetInfo2.Size = New System.Drawing.Size(116, 13)
        Me.lbl_00InternetInfo2.TabIndex = 4
        Me.lbl_00InternetInfo2.Text = "Version/Datum (Größe)"
        '
        'lbl_PfeilExe
        '
        Me.lbl_PfeilExe.AutoSize = True
        Me.lbl_PfeilExe.Location = New System.Drawing.Point(187, 83)
        Me.lbl_PfeilExe.Name = "lbl_PfeilExe"
        Me.lbl_PfeilExe.Size = New System.Drawing.Size(19, 13)
        Me.lbl_PfeilExe.TabIndex = 7
        Me.lbl_PfeilExe.Text = "- >"
        Me.lbl_PfeilExe.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_PfeilHilfe
        '
        Me.lbl_PfeilHilfe.AutoSize = True
        Me.lbl_PfeilHilfe.Location = New System.Drawing.Point(152, 140)
        Me.lbl_PfeilHilfe.Name = "lbl_PfeilHilfe"
        Me.lbl_PfeilHilfe.Size = New System.Drawing.Size(55, 13)
        Me.lbl_PfeilHilfe.TabIndex = 14
        Me.lbl_PfeilHilfe.Text = "- - - - - - - >"
        Me.lbl_PfeilHilfe.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_PfeilVw
        '
        Me.lbl_PfeilVw.AutoSize = True
        Me.lbl_PfeilVw.Location = New System.Drawing.Point(182, 173)
        Me.lbl_PfeilVw.Name = "lbl_PfeilVw"
        Me.lbl_PfeilVw.Size = New System.Drawing.Size(25, 13)
        Me.lbl_PfeilVw.TabIndex = 21
        Me.lbl_PfeilVw.Text = "- - >"
        Me.lbl_PfeilVw.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btn_ProbInfo
        '
        Me.btn_ProbInfo.AutoSize = True
        Me.btn_ProbInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_ProbInfo.Image = CType(resources.GetObject("btn_ProbInfo.Image"), System.Drawing.Image)
        Me.btn_ProbInfo.Location = New System.Drawing.Point(199, 206)
        Me.btn_ProbInfo.Name = "btn_ProbInfo"
        Me.btn_ProbInfo.Size = New System.Drawing.Size(22, 22)
        Me.btn_ProbInfo.TabIndex = 31
        Me.btn_ProbInfo.UseVisualStyleBackColor = True
        Me.btn_ProbInfo.Visible = False
        '
        'btn_info
        '
        Me.btn_info.AutoSize = True
        Me.btn_info.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_info.Image = CType(resources.GetObject("btn_info.Image"), System.Drawing.Image)
        Me.btn_info.Location = New System.Drawing.Point(706, 79)
        Me.btn_info.Name = "btn_info"
        Me.btn_info.Size = New System.Drawing.Size(22, 22)
        Me.btn_info.TabIndex = 32
        Me.btn_info.UseVisualStyleBackColor = True
        Me.btn_info.Visible = False
        '
        'lbl_download
        '
        Me.lbl_download.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_download.AutoSize = True
        Me.lbl_download.BackColor = System.Drawing.Color.Transparent
        Me.lbl_download.Location = New System.Drawing.Point(82, 282)
        Me.lbl_download.Name = "lbl_download"
        Me.lbl_download.Size = New System.Drawing.Size(90, 13)
        Me.lbl_download.TabIndex = 33
        Me.lbl_download.TabStop = True
        Me.lbl_download.Text = "Download starten"
        '
        'lbl_downloadInfo
        '
        Me.lbl_downloadInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_downloadInfo.AutoSize = True
        Me.lbl_downloadInfo.Location = New System.Drawing.Point(12, 269)
        Me.lbl_downloadInfo.Name = "lbl_downloadInfo"
        Me.lbl_downloadInfo.Size = New System.Drawing.Size(142, 26)
        Me.lbl_downloadInfo.TabIndex = 34
        Me.lbl_downloadInfo.Text = "Download der Komponenten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "als zip-Archiv:"
        '
        'btn_infoZus
        '
        Me.btn_infoZus.AutoSize = True
        Me.btn_infoZus.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_infoZus.Image = CType(resources.GetObject("btn_infoZus.Image"), System.Drawing.Image)
        Me.btn_infoZus.Location = New System.Drawing.Point(706, 104)
        Me.btn_infoZus.Name = "btn_infoZus"
        Me.btn_infoZus.Size = New System.Drawing.Size(22, 22)
        Me.btn_infoZus.TabIndex = 42
        Me.btn_infoZus.UseVisualStyleBackColor = True
        Me.btn_infoZus.Visible = False
        '
        'lbl_PfeilZus
        '
        Me.lbl_PfeilZus.AutoSize = True
        Me.lbl_PfeilZus.Location = New System.Drawing.Point(176, 108)
        Me.lbl_PfeilZus.Name = "lbl_PfeilZus"
        Me.lbl_PfeilZus.Size = New System.Drawing.Size(31, 13)
        Me.lbl_PfeilZus.TabIndex = 36
        Me.lbl_PfeilZus.Text = "- - - >"
        Me.lbl_PfeilZus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'prg_Zus
        '
        Me.prg_Zus.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.prg_Zus.Location = New System.Drawing.Point(345, 109)
        Me.prg_Zus.Name = "prg_Zus"
        Me.prg_Zus.Size = New System.Drawing.Size(175, 13)
        Me.prg_Zus.TabIndex = 39
        Me.prg_Zus.Visible = False
        '
        'lbl_01aBemZus
        '
        Me.lbl_01aBemZus.AutoSize = True
        Me.lbl_01aBemZus.Location = New System.Drawing.Point(342, 109)
        Me.lbl_01aBemZus.Name = "lbl_01aBemZus"
        Me.lbl_01aBemZus.Size = New System.Drawing.Size(109, 13)
        Me.lbl_01aBemZus.TabIndex = 38
        Me.lbl_01aBemZus.Text = "Kein Status verfügbar"
        '
        'chk_UpdateZus
        '
        Me.chk_UpdateZus.AutoSize = True
        Me.chk_UpdateZus.Location = New System.Drawing.Point(689, 108)
        Me.chk_UpdateZus.Name = "chk_UpdateZus"
        Me.chk_UpdateZus.Size = New System.Drawing.Size(15, 14)
        Me.chk_UpdateZus.TabIndex = 41
        Me.chk_UpdateZus.UseVisualStyleBackColor = True
        '
        'lbl_01aInternetZus
        '
        Me.lbl_01aInternetZus.AutoSize = True
        Me.lbl_01aInternetZus.Location = New System.Drawing.Point(549, 108)
        Me.lbl_01aInternetZus.Name = "lbl_01aInternetZus"
        Me.lbl_01aInternetZus.Size = New System.Drawing.Size(89, 13)
        Me.lbl_01aInternetZus.TabIndex = 40
        Me.lbl_01aInternetZus.Text = "Anz.: ? (???? kB)"
        '
        'lbl_01aLokalZus
        '
        Me.lbl_01aLokalZus.AutoSize = True
        Me.lbl_01aLokalZus.Location = New System.Drawing.Point(224, 108)
        Me.lbl_01aLokalZus.Name = "lbl_01aLokalZus"
        Me.lbl_01aLokalZus.Size = New System.Drawing.Size(40, 13)
        Me.lbl_01aLokalZus.TabIndex = 37
        Me.lbl_01aLokalZus.Text = "Anz.: ?"
        '
        'lbl_01aKompInfoZus
        '
        Me.lbl_01aKompInfoZus.AutoSize = True
        Me.lbl_01aKompInfoZus.Location = New System.Drawing.Point(12, 108)
        Me.lbl_01aKompInfoZus.Name = "lbl_01aKompInfoZus"
        Me.lbl_01aKompInfoZus.Size = New System.Drawing.Size(104, 13)
        Me.lbl_01aKompInfoZus.TabIndex = 35
        Me.lbl_01aKompInfoZus.Text = "Zusatzkomponenten"
        '
        'frm_onlUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Schliessen
        Me.ClientSize = New System.Drawing.Size(734, 312)
        Me.Controls.Add(Me.btn_infoZus)
        Me.Controls.Add(Me.lbl_PfeilZus)
        Me.Controls.Add(Me.prg_Zus)
        Me.Controls.Add(Me.lbl_01aBemZus)
        Me.Controls.Add(Me.chk_UpdateZus)
        Me.Controls.Add(Me.lbl_01aInternetZus)
        Me.Controls.Add(Me.lbl_01aLokalZus)
        Me.Controls.Add(Me.lbl_01aKompInfoZus)
        Me.Controls.Add(Me.lbl_download)
        Me.Controls.Add(Me.btn_info)
        Me.Controls.Add(Me.btn_ProbInfo)
        Me.Controls.Add(Me.lbl_PfeilVw)
        Me.Controls.Add(Me.lbl_PfeilHilfe)
        Me.Controls.Add(Me.lbl_PfeilExe)
        Me.Controls.Add(Me.lbl_00InternetInfo2)
        Me.Controls.Add(Me.lbl_00LokalInfo2)
        Me.Controls.Add(Me.prg_Vw)
        Me.Controls.Add(Me.prg_Hilfe)
        Me.Controls.Add(Me.prg_Exe)
        Me.Controls.Add(Me.lbl_Info)
        Me.Controls.Add(Me.btn_Schliessen)
        Me.Controls.Add(Me.btn_Status)
        Me.Controls.Add(Me.btn_Update)
        Me.Controls.Add(Me.lbl_03BemVw)
        Me.Controls.Add(Me.lbl_02BemHilfe)
        Me.Controls.Add(Me.lbl_01BemExe)
        Me.Controls.Add(Me.chk_UpdateVw)
        Me.Controls.Add(Me.chk_UpdateHilfe)
        Me.Controls.Add(Me.chk_UpdateExe)
        Me.Controls.Add(Me.lbl_00UpdateInfo)
        Me.Controls.Add(Me.pic_Internet)
        Me.Controls.Add(Me.lbl_03InternetVw)
        Me.Controls.Add(Me.lbl_02InternetHilfe)
        Me.Controls.Add(Me.lbl_01InternetExe)
        Me.Controls.Add(Me.lbl_00InternetInfo)
        Me.Controls.Add(Me.picLokal)
        Me.Controls.Add(Me.lbl_03LokalVw)
        Me.Controls.Add(Me.lbl_02LokalHilfe)
        Me.Controls.Add(Me.lbl_01LokalExe)
        Me.Controls.Add(Me.lbl_00LokalInfo)
        Me.Controls.Add(Me.lbl_03KompInfoVw)
        Me.Controls.Add(Me.lbl_02KompInfoHilfe)
        Me.Controls.Add(Me.lbl_01KompInfoExe)
        Me.Controls.Add(Me.lbl_00KompInfo)
        Me.Controls.Add(Me.lbl_downloadInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_onlUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Online-Update"
        CType(Me.picLokal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Internet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_00KompInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_01KompInfoExe As System.Windows.Forms.Label
    Friend WithEvents lbl_02KompInfoHilfe As System.Windows.Forms.Label
    Friend WithEvents lbl_03KompInfoVw As System.Windows.Forms.Label
    Friend WithEvents lbl_00LokalInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_01LokalExe As System.Windows.Forms.Label
    Friend WithEvents lbl_02LokalHilfe As System.Windows.Forms.Label
    Friend WithEvents lbl_03LokalVw As System.Windows.Forms.Label
    Friend WithEvents picLokal As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Internet As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_03InternetVw As System.Windows.Forms.Label
    Friend WithEvents lbl_02InternetHilfe As System.Windows.Forms.Label
    Friend WithEvents lbl_01InternetExe As System.Windows.Forms.Label
    Friend WithEvents lbl_00InternetInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_00UpdateInfo As System.Windows.Forms.Label
    Friend WithEvents chk_UpdateExe As System.Windows.Forms.CheckBox
    Friend WithEvents chk_UpdateHilfe As System.Windows.Forms.CheckBox
    Friend WithEvents chk_UpdateVw As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_01BemExe As System.Windows.Forms.Label
    Friend WithEvents lbl_02BemHilfe As System.Windows.Forms.Label
    Friend WithEvents lbl_03BemVw As System.Windows.Forms.Label
    Friend WithEvents btn_Update As System.Windows.Forms.Button
    Friend WithEvents btn_Status As System.Windows.Forms.Button
    Friend WithEvents btn_Schliessen As System.Windows.Forms.Button
    Friend WithEvents lbl_Info As System.Windows.Forms.Label
    Friend WithEvents prg_Exe As System.Windows.Forms.ProgressBar
    Friend WithEvents prg_Hilfe As System.Windows.Forms.ProgressBar
    Friend WithEvents prg_Vw As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_00LokalInfo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_00InternetInfo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_PfeilExe As System.Windows.Forms.Label
    Friend WithEvents lbl_PfeilHilfe As System.Windows.Forms.Label
    Friend WithEvents lbl_PfeilVw As System.Windows.Forms.Label
    Friend WithEvents btn_ProbInfo As System.Windows.Forms.Button
    Friend WithEvents btn_info As System.Windows.Forms.Button
    Friend WithEvents lbl_download As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_downloadInfo As System.Windows.Forms.Label
    Friend WithEvents btn_infoZus As System.Windows.Forms.Button
    Friend WithEvents lbl_PfeilZus As System.Windows.Forms.Label
    Friend WithEvents prg_Zus As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_01aBemZus As System.Windows.Forms.Label
    Friend WithEvents chk_UpdateZus As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_01aInternetZus As System.Windows.Forms.Label
    Friend WithEvents lbl_01aLokalZus As System.Windows.Forms.Label
    Friend WithEvents lbl_01aKompInfoZus As System.Windows.Forms.Label
End Class
