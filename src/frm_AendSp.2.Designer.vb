<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_AendSp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_AendSp))
        Me.lbl_Frage = New System.Windows.Forms.Label
        Me.btn_Ja = New System.Windows.Forms.Button
        Me.btn_Nein = New System.Windows.Forms.Button
        Me.txt_Aenderungen = New System.Windows.Forms.TextBox
        Me.btn_Abbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Frage
        '
        Me.lbl_Frage.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Frage.Name = "lbl_Frage"
        Me.lbl_Frage.Size = New System.Drawing.Size(465, 18)
        Me.lbl_Frage.TabIndex = 0
        Me.lbl_Frage.Text = "Sollen die folgenden Änderungen an den Einstellungen (seit Programmstart) gespeich" & _
            "ert werden?"
        '
        'btn_Ja
        '
        Me.btn_Ja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Ja.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btn_Ja.Location = New System.Drawing.Point(243, 231)
        Me.btn_Ja.Name = "btn_Ja"
        Me.btn_Ja.Size = New System.Drawing.Size(75, 23)
        Me.btn_Ja.TabIndex = 2
        Me.btn_Ja.Text = "Ja"
        Me.btn_Ja.UseVisualStyleBackColor = True
        '
        'btn_Nein
        '
        Me.btn_Nein.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Nein.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btn_Nein.Location = New System.Drawing.Point(324, 231)
        Me.btn_Nein.Name = "btn_Nein"
        Me.btn_Nein.Size = New System.Drawing.Size(75, 23)
        Me.btn_Nein.TabIndex = 3
        Me.btn_Nein.Text = "Nein"
        Me.btn_Nein.UseVisualStyleBackColor = True
        '
        'txt_Aenderungen
        '
        Me.txt_Aenderungen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Aenderungen.Location = New System.Drawing.Point(12, 30)
        Me.txt_Aenderungen.Multiline = True
        Me.txt_Aenderungen.Name = "txt_Aenderungen"
        Me.txt_Aenderungen.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Aenderungen.Size = New System.Drawing.Size(468, 195)
        Me.txt_Aenderungen.TabIndex = 1
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(405, 231)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 4
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'frm_AendSp
        '
        Me.AcceptButton = Me.btn_Ja
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(492, 266)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.txt_Aenderungen)
        Me.Controls.Add(Me.btn_Ja)
        Me.Controls.Add(Me.btn_Nein)
        Me.Controls.Add(Me.lbl_Frage)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_AendSp"
        Me.Text = "Änderungen an Einstellungen speichern?"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
