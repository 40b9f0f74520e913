<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_risslinie
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_risslinie))
        Me.lst_RissAuswahl = New System.Windows.Forms.ListBox()
        Me.lbl_lstInfo = New System.Windows.Forms.Label()
        Me.lbl_BereichGroesse = New System.Windows.Forms.Label()
        Me.nup_BereichGroesse = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LinieDicke = New System.Windows.Forms.Label()
        Me.nup_LinieDicke = New System.Windows.Forms.NumericUpDown()
        Me.lbl_FarbeRisslinieBsp = New System.Windows.Forms.Label()
        Me.lbl_FarbeRisslinie = New System.Windows.Forms.Label()
        Me.btn_FarbeRisslinieAend = New System.Windows.Forms.Button()
        Me.btn_Zurueck = New System.Windows.Forms.Button()
        Me.lbl_FarbeBereichBsp = New System.Windows.Forms.Label()
        Me.lbl_FarbeBereich = New System.Windows.Forms.Label()
        Me.btn_FarbeBereichAend = New System.Windows.Forms.Button()
        Me.grp_Einstellungen = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_EinstSpeichern = New System.Windows.Forms.CheckBox()
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.pic_Vorschau = New System.Windows.Forms.PictureBox()
        Me.opt_Hori = New System.Windows.Forms.RadioButton()
        Me.opt_Vert = New System.Windows.Forms.RadioButton()
        Me.grp_Vorschau = New System.Windows.Forms.GroupBox()
        CType(Me.nup_BereichGroesse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_LinieDicke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Einstellungen.SuspendLayout()
        CType(Me.pic_Vorschau, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Vorschau.SuspendLayout()
        Me.SuspendLayout()
        '
        'lst_RissAuswahl
        '
        Me.lst_RissAuswahl.FormattingEnabled = True
        Me.lst_RissAuswahl.Items.AddRange(New Object() {"Ohne Bereich und Linie", "Keine Linie", "Durchgehende Linie", "Gestrichelte Linie", "Gepunktete Linie", "Strichpunktierte Linie", "Gezackte Linie", "Gewellte Linie"})
        Me.lst_RissAuswahl.Location = New System.Drawing.Point(15, 25)
        Me.lst_RissAuswahl.Name = "lst_RissAuswahl"
        Me.lst_RissAuswahl.Size = New System.Drawing.Size(138, 134)
        Me.lst_RissAuswahl.TabIndex = 1
        '
        'lbl_lstInfo
        '
        Me.lbl_lstInfo.AutoSize = True
        Me.lbl_lstInfo.Location = New System.Drawing.Point(12, 9)
        Me.lbl_lstInfo.Name = "lbl_lstInfo"
        Me.lbl_lstInfo.Size = New System.Drawing.Size(139, 13)
        Me.lbl_lstInfo.TabIndex = 0
        Me.lbl_lstInfo.Text = "Darstellung der Bruchkante:"
        '
        'lbl_BereichGroesse
        '
        Me.lbl_BereichGroesse.AutoSize = True
        Me.lbl_BereichGroesse.Location = New System.Drawing.Point(6, 21)
        Me.lbl_BereichGroesse.Name = "lbl_BereichGroesse"
        Me.lbl_BereichGroesse.Size = New System.Drawing.Size(290, 13)
        Me.lbl_BereichGroesse.TabIndex = 0
        Me.lbl_BereichGroesse.Text = "Größe des Bereichs zwischen den Bruchkanten (5-50 Pixel):"
        '
        'nup_BereichGroesse
        '
        Me.nup_BereichGroesse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nup_BereichGroesse.Location = New System.Drawing.Point(310, 19)
        Me.nup_BereichGroesse.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nup_BereichGroesse.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nup_BereichGroesse.Name = "nup_BereichGroesse"
        Me.nup_BereichGroesse.Size = New System.Drawing.Size(40, 20)
        Me.nup_BereichGroesse.TabIndex = 1
        Me.nup_BereichGroesse.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'lbl_LinieDicke
        '
        Me.lbl_LinieDicke.AutoSize = True
        Me.lbl_LinieDicke.Location = New System.Drawing.Point(6, 45)
        Me.lbl_LinieDicke.Name = "lbl_LinieDicke"
        Me.lbl_LinieDicke.Size = New System.Drawing.Size(169, 13)
        Me.lbl_LinieDicke.TabIndex = 2
        Me.lbl_LinieDicke.Text = "Dicke der Bruchkante (1 - 5 Pixel):"
        '
        'nup_LinieDicke
        '
        Me.nup_LinieDicke.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nup_LinieDicke.Location = New System.Drawing.Point(310, 43)
        Me.nup_LinieDicke.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nup_LinieDicke.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nup_LinieDicke.Name = "nup_LinieDicke"
        Me.nup_LinieDicke.Size = New System.Drawing.Size(40, 20)
        Me.nup_LinieDicke.TabIndex = 3
        Me.nup_LinieDicke.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_FarbeRisslinieBsp
        '
        Me.lbl_FarbeRisslinieBsp.BackColor = System.Drawing.Color.Black
        Me.lbl_FarbeRisslinieBsp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_FarbeRisslinieBsp.Location = New System.Drawing.Point(9, 70)
        Me.lbl_FarbeRisslinieBsp.Name = "lbl_FarbeRisslinieBsp"
        Me.lbl_FarbeRisslinieBsp.Size = New System.Drawing.Size(20, 10)
        Me.lbl_FarbeRisslinieBsp.TabIndex = 4
        '
        'lbl_FarbeRisslinie
        '
        Me.lbl_FarbeRisslinie.AutoSize = True
        Me.lbl_FarbeRisslinie.Location = New System.Drawing.Point(31, 68)
        Me.lbl_FarbeRisslinie.Name = "lbl_FarbeRisslinie"
        Me.lbl_FarbeRisslinie.Size = New System.Drawing.Size(110, 13)
        Me.lbl_FarbeRisslinie.TabIndex = 5
        Me.lbl_FarbeRisslinie.Text = "Farbe der Bruchkante"
        '
        'btn_FarbeRisslinieAend
        '
        Me.btn_FarbeRisslinieAend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_FarbeRisslinieAend.Location = New System.Drawing.Point(275, 66)
        Me.btn_FarbeRisslinieAend.Name = "btn_FarbeRisslinieAend"
        Me.btn_FarbeRisslinieAend.Size = New System.Drawing.Size(75, 23)
        Me.btn_FarbeRisslinieAend.TabIndex = 6
        Me.btn_FarbeRisslinieAend.Text = "Ändern..."
        Me.btn_FarbeRisslinieAend.UseVisualStyleBackColor = True
        '
        'btn_Zurueck
        '
        Me.btn_Zurueck.Location = New System.Drawing.Point(6, 149)
        Me.btn_Zurueck.Name = "btn_Zurueck"
        Me.btn_Zurueck.Size = New System.Drawing.Size(80, 23)
        Me.btn_Zurueck.TabIndex = 11
        Me.btn_Zurueck.Text = "Zurücksetzen"
        Me.btn_Zurueck.UseVisualStyleBackColor = True
        '
        'lbl_FarbeBereichBsp
        '
        Me.lbl_FarbeBereichBsp.BackColor = System.Drawing.Color.White
        Me.lbl_FarbeBereichBsp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_FarbeBereichBsp.Location = New System.Drawing.Point(9, 98)
        Me.lbl_FarbeBereichBsp.Name = "lbl_FarbeBereichBsp"
        Me.lbl_FarbeBereichBsp.Size = New System.Drawing.Size(20, 10)
        Me.lbl_FarbeBereichBsp.TabIndex = 7
        '
        'lbl_FarbeBereich
        '
        Me.lbl_FarbeBereich.AutoSize = True
        Me.lbl_FarbeBereich.Location = New System.Drawing.Point(31, 96)
        Me.lbl_FarbeBereich.Name = "lbl_FarbeBereich"
        Me.lbl_FarbeBereich.Size = New System.Drawing.Size(243, 13)
        Me.lbl_FarbeBereich.TabIndex = 8
        Me.lbl_FarbeBereich.Text = "Füllfarbe des Bereichs zwischen den Bruchkanten"
        '
        'btn_FarbeBereichAend
        '
        Me.btn_FarbeBereichAend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_FarbeBereichAend.Location = New System.Drawing.Point(275, 91)
        Me.btn_FarbeBereichAend.Name = "btn_FarbeBereichAend"
        Me.btn_FarbeBereichAend.Size = New System.Drawing.Size(75, 23)
        Me.btn_FarbeBereichAend.TabIndex = 9
        Me.btn_FarbeBereichAend.Text = "Ändern..."
        Me.btn_FarbeBereichAend.UseVisualStyleBackColor = True
        '
        'grp_Einstellungen
        '
        Me.grp_Einstellungen.Controls.Add(Me.Label1)
        Me.grp_Einstellungen.Controls.Add(Me.chk_EinstSpeichern)
        Me.grp_Einstellungen.Controls.Add(Me.lbl_BereichGroesse)
        Me.grp_Einstellungen.Controls.Add(Me.btn_Zurueck)
        Me.grp_Einstellungen.Controls.Add(Me.lbl_FarbeBereichBsp)
        Me.grp_Einstellungen.Controls.Add(Me.nup_BereichGroesse)
        Me.grp_Einstellungen.Controls.Add(Me.lbl_FarbeBereich)
        Me.grp_Einstellungen.Controls.Add(Me.nup_LinieDicke)
        Me.grp_Einstellungen.Controls.Add(Me.btn_FarbeBereichAend)
        Me.grp_Einstellungen.Controls.Add(Me.lbl_LinieDicke)
        Me.grp_Einstellungen.Controls.Add(Me.lbl_FarbeRisslinieBsp)
        Me.grp_Einstellungen.Controls.Add(Me.btn_FarbeRisslinieAend)
        Me.grp_Einstellungen.Controls.Add(Me.lbl_FarbeRisslinie)
        Me.grp_Einstellungen.Location = New System.Drawing.Point(12, 170)
        Me.grp_Einstellungen.Name = "grp_Einstellungen"
        Me.grp_Einstellungen.Size = New System.Drawing.Size(356, 180)
        Me.grp_Einstellungen.TabIndex = 3
        Me.grp_Einstellungen.TabStop = False
        Me.grp_Einstellungen.Text = "Einstellungen für Darstellung der Bruchkante"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(92, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(258, 26)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Default: Gewellte Linie, Bereichsgröße=8, Dicke=1, Farbe Bruchkante=Schwarz, Farbe" &
    " Füllbereich=Weiß"
        '
        'chk_EinstSpeichern
        '
        Me.chk_EinstSpeichern.AutoSize = True
        Me.chk_EinstSpeichern.Location = New System.Drawing.Point(9, 126)
        Me.chk_EinstSpeichern.Name = "chk_EinstSpeichern"
        Me.chk_EinstSpeichern.Size = New System.Drawing.Size(290, 17)
        Me.chk_EinstSpeichern.TabIndex = 10
        Me.chk_EinstSpeichern.Text = "Einstellungen beim Beenden des Programms speichern?"
        Me.chk_EinstSpeichern.UseVisualStyleBackColor = True
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(297, 363)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 5
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(213, 363)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'pic_Vorschau
        '
        Me.pic_Vorschau.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_Vorschau.Image = CType(resources.GetObject("pic_Vorschau.Image"), System.Drawing.Image)
        Me.pic_Vorschau.Location = New System.Drawing.Point(21, 19)
        Me.pic_Vorschau.Name = "pic_Vorschau"
        Me.pic_Vorschau.Size = New System.Drawing.Size(158, 100)
        Me.pic_Vorschau.TabIndex = 17
        Me.pic_Vorschau.TabStop = False
        '
        'opt_Hori
        '
        Me.opt_Hori.Image = CType(resources.GetObject("opt_Hori.Image"), System.Drawing.Image)
        Me.opt_Hori.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.opt_Hori.Location = New System.Drawing.Point(11, 121)
        Me.opt_Hori.Name = "opt_Hori"
        Me.opt_Hori.Size = New System.Drawing.Size(90, 25)
        Me.opt_Hori.TabIndex = 0
        Me.opt_Hori.TabStop = True
        Me.opt_Hori.Tag = "h"
        Me.opt_Hori.Text = "Horizontal"
        Me.opt_Hori.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_Hori.UseVisualStyleBackColor = True
        '
        'opt_Vert
        '
        Me.opt_Vert.Image = CType(resources.GetObject("opt_Vert.Image"), System.Drawing.Image)
        Me.opt_Vert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.opt_Vert.Location = New System.Drawing.Point(105, 121)
        Me.opt_Vert.Name = "opt_Vert"
        Me.opt_Vert.Size = New System.Drawing.Size(80, 25)
        Me.opt_Vert.TabIndex = 1
        Me.opt_Vert.TabStop = True
        Me.opt_Vert.Tag = "v"
        Me.opt_Vert.Text = "Vertikal"
        Me.opt_Vert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_Vert.UseVisualStyleBackColor = True
        '
        'grp_Vorschau
        '
        Me.grp_Vorschau.Controls.Add(Me.pic_Vorschau)
        Me.grp_Vorschau.Controls.Add(Me.opt_Vert)
        Me.grp_Vorschau.Controls.Add(Me.opt_Hori)
        Me.grp_Vorschau.Location = New System.Drawing.Point(164, 10)
        Me.grp_Vorschau.Name = "grp_Vorschau"
        Me.grp_Vorschau.Size = New System.Drawing.Size(204, 151)
        Me.grp_Vorschau.TabIndex = 2
        Me.grp_Vorschau.TabStop = False
        Me.grp_Vorschau.Text = "Vorschau (158 Pixel x 100 Pixel; 100%)"
        '
        'frm_risslinie
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(384, 398)
        Me.Controls.Add(Me.grp_Vorschau)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.grp_Einstellungen)
        Me.Controls.Add(Me.lbl_lstInfo)
        Me.Controls.Add(Me.lst_RissAuswahl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_risslinie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen Bruchkante für Ausschnitt"
        CType(Me.nup_BereichGroesse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_LinieDicke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Einstellungen.ResumeLayout(False)
        Me.grp_Einstellungen.PerformLayout()
        CType(Me.pic_Vorschau, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Vorschau.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lst_RissAuswahl As ListBox
    Friend WithEvents lbl_lstInfo As Label
    Friend WithEvents lbl_BereichGroesse As Label
    Friend WithEvents nup_BereichGroesse As NumericUpDown
    Friend WithEvents lbl_LinieDicke As Label
    Friend WithEvents nup_LinieDicke As NumericUpDown
    Friend WithEvents lbl_FarbeRisslinieBsp As Label
    Friend WithEvents lbl_FarbeRisslinie As Label
    Friend WithEvents btn_FarbeRisslinieAend As Button
    Friend WithEvents btn_Zurueck As Button
    Friend WithEvents lbl_FarbeBereichBsp As Label
    Friend WithEvents lbl_FarbeBereich As Label
    Friend WithEvents btn_FarbeBereichAend As Button
    Friend WithEvents grp_Einstellungen As GroupBox
    Friend WithEvents chk_EinstSpeichern As CheckBox
    Friend WithEvents btn_Abbrechen As Button
    Friend WithEvents btn_OK As Button
    Friend WithEvents pic_Vorschau As PictureBox
    Friend WithEvents opt_Hori As RadioButton
    Friend WithEvents opt_Vert As RadioButton
    Friend WithEvents grp_Vorschau As GroupBox
    Friend WithEvents Label1 As Label
End Class
