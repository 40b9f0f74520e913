<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ScrArt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ScrArt))
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.grp_ScreenshotDef = New System.Windows.Forms.GroupBox()
        Me.opt_ScrElem = New System.Windows.Forms.RadioButton()
        Me.opt_ScrArea = New System.Windows.Forms.RadioButton()
        Me.opt_ScrWindow = New System.Windows.Forms.RadioButton()
        Me.opt_ScrScreen = New System.Windows.Forms.RadioButton()
        Me.lbl_scrScreenHK = New System.Windows.Forms.Label()
        Me.lbl_scrAreaHK = New System.Windows.Forms.Label()
        Me.lbl_scrElemHK = New System.Windows.Forms.Label()
        Me.lbl_scrWindowHK = New System.Windows.Forms.Label()
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.grp_ScreenshotDef.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(51, 172)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(132, 172)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 5
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'grp_ScreenshotDef
        '
        Me.grp_ScreenshotDef.Controls.Add(Me.opt_ScrElem)
        Me.grp_ScreenshotDef.Controls.Add(Me.opt_ScrArea)
        Me.grp_ScreenshotDef.Controls.Add(Me.opt_ScrWindow)
        Me.grp_ScreenshotDef.Controls.Add(Me.opt_ScrScreen)
        Me.grp_ScreenshotDef.Controls.Add(Me.lbl_scrScreenHK)
        Me.grp_ScreenshotDef.Controls.Add(Me.lbl_scrAreaHK)
        Me.grp_ScreenshotDef.Controls.Add(Me.lbl_scrElemHK)
        Me.grp_ScreenshotDef.Controls.Add(Me.lbl_scrWindowHK)
        Me.grp_ScreenshotDef.Location = New System.Drawing.Point(12, 12)
        Me.grp_ScreenshotDef.Name = "grp_ScreenshotDef"
        Me.grp_ScreenshotDef.Size = New System.Drawing.Size(195, 108)
        Me.grp_ScreenshotDef.TabIndex = 7
        Me.grp_ScreenshotDef.TabStop = False
        Me.grp_ScreenshotDef.Text = "Screenshot-Art festlegen"
        '
        'opt_ScrElem
        '
        Me.opt_ScrElem.Image = CType(resources.GetObject("opt_ScrElem.Image"), System.Drawing.Image)
        Me.opt_ScrElem.Location = New System.Drawing.Point(6, 81)
        Me.opt_ScrElem.Name = "opt_ScrElem"
        Me.opt_ScrElem.Size = New System.Drawing.Size(88, 25)
        Me.opt_ScrElem.TabIndex = 11
        Me.opt_ScrElem.Text = "Element"
        Me.opt_ScrElem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.opt_ScrElem.UseVisualStyleBackColor = True
        '
        'opt_ScrArea
        '
        Me.opt_ScrArea.Image = CType(resources.GetObject("opt_ScrArea.Image"), System.Drawing.Image)
        Me.opt_ScrArea.Location = New System.Drawing.Point(6, 59)
        Me.opt_ScrArea.Name = "opt_ScrArea"
        Me.opt_ScrArea.Size = New System.Drawing.Size(88, 25)
        Me.opt_ScrArea.TabIndex = 10
        Me.opt_ScrArea.Text = "Bereich"
        Me.opt_ScrArea.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.opt_ScrArea.UseVisualStyleBackColor = True
        '
        'opt_ScrWindow
        '
        Me.opt_ScrWindow.Image = CType(resources.GetObject("opt_ScrWindow.Image"), System.Drawing.Image)
        Me.opt_ScrWindow.Location = New System.Drawing.Point(6, 37)
        Me.opt_ScrWindow.Name = "opt_ScrWindow"
        Me.opt_ScrWindow.Size = New System.Drawing.Size(88, 25)
        Me.opt_ScrWindow.TabIndex = 9
        Me.opt_ScrWindow.Text = "Fenster"
        Me.opt_ScrWindow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.opt_ScrWindow.UseVisualStyleBackColor = True
        '
        'opt_ScrScreen
        '
        Me.opt_ScrScreen.Checked = True
        Me.opt_ScrScreen.Image = CType(resources.GetObject("opt_ScrScreen.Image"), System.Drawing.Image)
        Me.opt_ScrScreen.Location = New System.Drawing.Point(6, 15)
        Me.opt_ScrScreen.Name = "opt_ScrScreen"
        Me.opt_ScrScreen.Size = New System.Drawing.Size(88, 25)
        Me.opt_ScrScreen.TabIndex = 8
        Me.opt_ScrScreen.TabStop = True
        Me.opt_ScrScreen.Text = "Bildschirm"
        Me.opt_ScrScreen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.opt_ScrScreen.UseVisualStyleBackColor = True
        '
        'lbl_scrScreenHK
        '
        Me.lbl_scrScreenHK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_scrScreenHK.Location = New System.Drawing.Point(90, 21)
        Me.lbl_scrScreenHK.Name = "lbl_scrScreenHK"
        Me.lbl_scrScreenHK.Size = New System.Drawing.Size(100, 18)
        Me.lbl_scrScreenHK.TabIndex = 1
        Me.lbl_scrScreenHK.Text = "Keine Tastenkomb."
        '
        'lbl_scrAreaHK
        '
        Me.lbl_scrAreaHK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_scrAreaHK.Location = New System.Drawing.Point(90, 65)
        Me.lbl_scrAreaHK.Name = "lbl_scrAreaHK"
        Me.lbl_scrAreaHK.Size = New System.Drawing.Size(100, 18)
        Me.lbl_scrAreaHK.TabIndex = 7
        Me.lbl_scrAreaHK.Text = "Keine Tastenkomb."
        '
        'lbl_scrElemHK
        '
        Me.lbl_scrElemHK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_scrElemHK.Location = New System.Drawing.Point(90, 87)
        Me.lbl_scrElemHK.Name = "lbl_scrElemHK"
        Me.lbl_scrElemHK.Size = New System.Drawing.Size(100, 18)
        Me.lbl_scrElemHK.TabIndex = 3
        Me.lbl_scrElemHK.Text = "Keine Tastenkomb."
        '
        'lbl_scrWindowHK
        '
        Me.lbl_scrWindowHK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_scrWindowHK.Location = New System.Drawing.Point(90, 43)
        Me.lbl_scrWindowHK.Name = "lbl_scrWindowHK"
        Me.lbl_scrWindowHK.Size = New System.Drawing.Size(100, 18)
        Me.lbl_scrWindowHK.TabIndex = 5
        Me.lbl_scrWindowHK.Text = "Keine Tastenkomb."
        '
        'lbl_Info
        '
        Me.lbl_Info.ForeColor = System.Drawing.Color.Green
        Me.lbl_Info.Location = New System.Drawing.Point(12, 123)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(195, 40)
        Me.lbl_Info.TabIndex = 8
        Me.lbl_Info.Text = "Info: Die Tastenkombinationen können nur über 'Extras - Optionen' definiert bzw. v" &
    "erändert werden"
        '
        'frm_ScrArt
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(219, 206)
        Me.Controls.Add(Me.lbl_Info)
        Me.Controls.Add(Me.grp_ScreenshotDef)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_ScrArt"
        Me.Text = "Screenshot-Art festlegen"
        Me.grp_ScreenshotDef.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_OK As Button
    Friend WithEvents btn_Abbrechen As Button
    Friend WithEvents grp_ScreenshotDef As GroupBox
    Friend WithEvents opt_ScrElem As RadioButton
    Friend WithEvents opt_ScrArea As RadioButton
    Friend WithEvents opt_ScrWindow As RadioButton
    Friend WithEvents opt_ScrScreen As RadioButton
    Friend WithEvents lbl_scrScreenHK As Label
    Friend WithEvents lbl_scrAreaHK As Label
    Friend WithEvents lbl_scrElemHK As Label
    Friend WithEvents lbl_scrWindowHK As Label
    Friend WithEvents lbl_Info As Label
End Class
