<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_screensOverview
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
        Me.pnl_Overview = New System.Windows.Forms.Panel()
        Me.btnScr5 = New System.Windows.Forms.Button()
        Me.btnScr4 = New System.Windows.Forms.Button()
        Me.btnScr3 = New System.Windows.Forms.Button()
        Me.btnScr2 = New System.Windows.Forms.Button()
        Me.btnScr1 = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblXMin = New System.Windows.Forms.Label()
        Me.lblYMin = New System.Windows.Forms.Label()
        Me.lblXMax = New System.Windows.Forms.Label()
        Me.lblYMax = New System.Windows.Forms.Label()
        Me.pnl_Overview.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_Overview
        '
        Me.pnl_Overview.AutoSize = True
        Me.pnl_Overview.BackColor = System.Drawing.SystemColors.Window
        Me.pnl_Overview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Overview.Controls.Add(Me.btnScr5)
        Me.pnl_Overview.Controls.Add(Me.btnScr4)
        Me.pnl_Overview.Controls.Add(Me.btnScr3)
        Me.pnl_Overview.Controls.Add(Me.btnScr2)
        Me.pnl_Overview.Controls.Add(Me.btnScr1)
        Me.pnl_Overview.Location = New System.Drawing.Point(15, 39)
        Me.pnl_Overview.Name = "pnl_Overview"
        Me.pnl_Overview.Size = New System.Drawing.Size(503, 177)
        Me.pnl_Overview.TabIndex = 0
        '
        'btnScr5
        '
        Me.btnScr5.Location = New System.Drawing.Point(354, 62)
        Me.btnScr5.Name = "btnScr5"
        Me.btnScr5.Size = New System.Drawing.Size(75, 23)
        Me.btnScr5.TabIndex = 4
        Me.btnScr5.Text = "?"
        Me.btnScr5.UseVisualStyleBackColor = True
        Me.btnScr5.Visible = False
        '
        'btnScr4
        '
        Me.btnScr4.Location = New System.Drawing.Point(273, 62)
        Me.btnScr4.Name = "btnScr4"
        Me.btnScr4.Size = New System.Drawing.Size(75, 23)
        Me.btnScr4.TabIndex = 3
        Me.btnScr4.Text = "?"
        Me.btnScr4.UseVisualStyleBackColor = True
        Me.btnScr4.Visible = False
        '
        'btnScr3
        '
        Me.btnScr3.Location = New System.Drawing.Point(192, 62)
        Me.btnScr3.Name = "btnScr3"
        Me.btnScr3.Size = New System.Drawing.Size(75, 23)
        Me.btnScr3.TabIndex = 2
        Me.btnScr3.Text = "?"
        Me.btnScr3.UseVisualStyleBackColor = True
        Me.btnScr3.Visible = False
        '
        'btnScr2
        '
        Me.btnScr2.Location = New System.Drawing.Point(111, 62)
        Me.btnScr2.Name = "btnScr2"
        Me.btnScr2.Size = New System.Drawing.Size(75, 23)
        Me.btnScr2.TabIndex = 1
        Me.btnScr2.Text = "?"
        Me.btnScr2.UseVisualStyleBackColor = True
        Me.btnScr2.Visible = False
        '
        'btnScr1
        '
        Me.btnScr1.Location = New System.Drawing.Point(30, 62)
        Me.btnScr1.Name = "btnScr1"
        Me.btnScr1.Size = New System.Drawing.Size(75, 23)
        Me.btnScr1.TabIndex = 0
        Me.btnScr1.Text = "?"
        Me.btnScr1.UseVisualStyleBackColor = True
        Me.btnScr1.Visible = False
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(443, 222)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblXMin
        '
        Me.lblXMin.AutoSize = True
        Me.lblXMin.Location = New System.Drawing.Point(12, 9)
        Me.lblXMin.Name = "lblXMin"
        Me.lblXMin.Size = New System.Drawing.Size(52, 13)
        Me.lblXMin.TabIndex = 2
        Me.lblXMin.Text = "X Min = ?"
        '
        'lblYMin
        '
        Me.lblYMin.AutoSize = True
        Me.lblYMin.Location = New System.Drawing.Point(235, 9)
        Me.lblYMin.Name = "lblYMin"
        Me.lblYMin.Size = New System.Drawing.Size(52, 13)
        Me.lblYMin.TabIndex = 3
        Me.lblYMin.Text = "Y Min = ?"
        Me.lblYMin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblXMax
        '
        Me.lblXMax.AutoSize = True
        Me.lblXMax.Location = New System.Drawing.Point(440, 9)
        Me.lblXMax.Name = "lblXMax"
        Me.lblXMax.Size = New System.Drawing.Size(55, 13)
        Me.lblXMax.TabIndex = 2
        Me.lblXMax.Text = "X Max = ?"
        Me.lblXMax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblYMax
        '
        Me.lblYMax.AutoSize = True
        Me.lblYMax.Location = New System.Drawing.Point(235, 227)
        Me.lblYMax.Name = "lblYMax"
        Me.lblYMax.Size = New System.Drawing.Size(55, 13)
        Me.lblYMax.TabIndex = 3
        Me.lblYMax.Text = "Y Max = ?"
        Me.lblYMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_screensOverview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 257)
        Me.Controls.Add(Me.lblYMax)
        Me.Controls.Add(Me.lblYMin)
        Me.Controls.Add(Me.lblXMax)
        Me.Controls.Add(Me.lblXMin)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnl_Overview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_screensOverview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Übersicht Bildschirme"
        Me.pnl_Overview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnl_Overview As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblXMin As System.Windows.Forms.Label
    Friend WithEvents lblYMin As System.Windows.Forms.Label
    Friend WithEvents lblXMax As System.Windows.Forms.Label
    Friend WithEvents lblYMax As System.Windows.Forms.Label
    Friend WithEvents btnScr1 As System.Windows.Forms.Button
    Friend WithEvents btnScr5 As System.Windows.Forms.Button
    Friend WithEvents btnScr4 As System.Windows.Forms.Button
    Friend WithEvents btnScr3 As System.Windows.Forms.Button
    Friend WithEvents btnScr2 As System.Windows.Forms.Button
End Class
