<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ScrOpt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ScrOpt))
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.chk_CountDAnzeige = New System.Windows.Forms.CheckBox()
        Me.chk_CountDown = New System.Windows.Forms.CheckBox()
        Me.chk_Cursor = New System.Windows.Forms.CheckBox()
        Me.nup_CountDown = New System.Windows.Forms.NumericUpDown()
        Me.grp_EinstScreenshot = New System.Windows.Forms.GroupBox()
        Me.lbl_SekInfo = New System.Windows.Forms.Label()
        CType(Me.nup_CountDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_EinstScreenshot.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(147, 131)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 3
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(66, 131)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'chk_CountDAnzeige
        '
        Me.chk_CountDAnzeige.Image = CType(resources.GetObject("chk_CountDAnzeige.Image"), System.Drawing.Image)
        Me.chk_CountDAnzeige.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_CountDAnzeige.Location = New System.Drawing.Point(24, 82)
        Me.chk_CountDAnzeige.Name = "chk_CountDAnzeige"
        Me.chk_CountDAnzeige.Size = New System.Drawing.Size(182, 25)
        Me.chk_CountDAnzeige.TabIndex = 8
        Me.chk_CountDAnzeige.Text = "      Countdown-Fenster anzeigen"
        Me.tt.SetToolTip(Me.chk_CountDAnzeige, "Fensteranzeige aktivieren/deaktivieren")
        Me.chk_CountDAnzeige.UseVisualStyleBackColor = True
        '
        'chk_CountDown
        '
        Me.chk_CountDown.Image = CType(resources.GetObject("chk_CountDown.Image"), System.Drawing.Image)
        Me.chk_CountDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_CountDown.Location = New System.Drawing.Point(6, 37)
        Me.chk_CountDown.Name = "chk_CountDown"
        Me.chk_CountDown.Size = New System.Drawing.Size(200, 25)
        Me.chk_CountDown.TabIndex = 7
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
        Me.chk_Cursor.TabIndex = 6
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
        Me.nup_CountDown.TabIndex = 4
        Me.tt.SetToolTip(Me.nup_CountDown, "Sekunden, bevor Screenshotfunktionalität möglich ist")
        '
        'grp_EinstScreenshot
        '
        Me.grp_EinstScreenshot.Controls.Add(Me.lbl_SekInfo)
        Me.grp_EinstScreenshot.Controls.Add(Me.chk_CountDAnzeige)
        Me.grp_EinstScreenshot.Controls.Add(Me.chk_CountDown)
        Me.grp_EinstScreenshot.Controls.Add(Me.chk_Cursor)
        Me.grp_EinstScreenshot.Controls.Add(Me.nup_CountDown)
        Me.grp_EinstScreenshot.Location = New System.Drawing.Point(12, 12)
        Me.grp_EinstScreenshot.Name = "grp_EinstScreenshot"
        Me.grp_EinstScreenshot.Size = New System.Drawing.Size(210, 108)
        Me.grp_EinstScreenshot.TabIndex = 5
        Me.grp_EinstScreenshot.TabStop = False
        Me.grp_EinstScreenshot.Text = "Screenshot-Optionen"
        '
        'lbl_SekInfo
        '
        Me.lbl_SekInfo.AutoSize = True
        Me.lbl_SekInfo.Location = New System.Drawing.Point(70, 66)
        Me.lbl_SekInfo.Name = "lbl_SekInfo"
        Me.lbl_SekInfo.Size = New System.Drawing.Size(97, 13)
        Me.lbl_SekInfo.TabIndex = 9
        Me.lbl_SekInfo.Text = "Sekunden bis Start"
        '
        'frm_ScrOpt
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(234, 166)
        Me.Controls.Add(Me.grp_EinstScreenshot)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_ScrOpt"
        Me.Text = "Optionen Screenshots"
        CType(Me.nup_CountDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_EinstScreenshot.ResumeLayout(False)
        Me.grp_EinstScreenshot.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents grp_EinstScreenshot As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_SekInfo As System.Windows.Forms.Label
    Friend WithEvents chk_CountDAnzeige As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CountDown As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cursor As System.Windows.Forms.CheckBox
    Friend WithEvents nup_CountDown As System.Windows.Forms.NumericUpDown

End Class
