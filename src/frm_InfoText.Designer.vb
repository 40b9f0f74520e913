<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_InfoText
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_InfoText))
        Me.btn_Ja = New System.Windows.Forms.Button()
        Me.txt_info = New System.Windows.Forms.TextBox()
        Me.btn_Nein = New System.Windows.Forms.Button()
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.chk_Zeilenumbruch = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btn_Ja
        '
        Me.btn_Ja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Ja.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btn_Ja.Location = New System.Drawing.Point(143, 239)
        Me.btn_Ja.Name = "btn_Ja"
        Me.btn_Ja.Size = New System.Drawing.Size(75, 23)
        Me.btn_Ja.TabIndex = 1
        Me.btn_Ja.Text = "Ja"
        Me.btn_Ja.UseVisualStyleBackColor = True
        '
        'txt_info
        '
        Me.txt_info.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_info.Location = New System.Drawing.Point(12, 12)
        Me.txt_info.Multiline = True
        Me.txt_info.Name = "txt_info"
        Me.txt_info.ReadOnly = True
        Me.txt_info.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_info.Size = New System.Drawing.Size(368, 221)
        Me.txt_info.TabIndex = 0
        Me.txt_info.WordWrap = False
        '
        'btn_Nein
        '
        Me.btn_Nein.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Nein.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btn_Nein.Location = New System.Drawing.Point(224, 239)
        Me.btn_Nein.Name = "btn_Nein"
        Me.btn_Nein.Size = New System.Drawing.Size(75, 23)
        Me.btn_Nein.TabIndex = 2
        Me.btn_Nein.Text = "Nein"
        Me.btn_Nein.UseVisualStyleBackColor = True
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(305, 239)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 3
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'chk_Zeilenumbruch
        '
        Me.chk_Zeilenumbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_Zeilenumbruch.AutoSize = True
        Me.chk_Zeilenumbruch.Location = New System.Drawing.Point(12, 243)
        Me.chk_Zeilenumbruch.Name = "chk_Zeilenumbruch"
        Me.chk_Zeilenumbruch.Size = New System.Drawing.Size(96, 17)
        Me.chk_Zeilenumbruch.TabIndex = 4
        Me.chk_Zeilenumbruch.Text = "Zeilenumbruch"
        Me.chk_Zeilenumbruch.UseVisualStyleBackColor = True
        '
        'frm_InfoText
        '
        Me.AcceptButton = Me.btn_Ja
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(392, 274)
        Me.Controls.Add(Me.chk_Zeilenumbruch)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.btn_Nein)
        Me.Controls.Add(Me.txt_info)
        Me.Controls.Add(Me.btn_Ja)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_InfoText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Infotext"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_Ja As Button
    Friend WithEvents txt_info As TextBox
    Friend WithEvents btn_Nein As Button
    Friend WithEvents btn_Abbrechen As Button
    Friend WithEvents chk_Zeilenumbruch As CheckBox
End Class
