<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_CountDown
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
    Me.prg_CD = New System.Windows.Forms.ProgressBar()
    Me.lbl_SekMin = New System.Windows.Forms.Label()
    Me.lbl_SekMax = New System.Windows.Forms.Label()
    Me.lbl_SekInfo = New System.Windows.Forms.Label()
    Me.lbl_Tastatur = New System.Windows.Forms.Label()
    Me.tm = New System.Windows.Forms.Timer(Me.components)
    Me.SuspendLayout
    '
    'prg_CD
    '
    Me.prg_CD.Location = New System.Drawing.Point(12, 16)
    Me.prg_CD.Name = "prg_CD"
    Me.prg_CD.Size = New System.Drawing.Size(145, 18)
    Me.prg_CD.Style = System.Windows.Forms.ProgressBarStyle.Continuous
    Me.prg_CD.TabIndex = 1
    '
    'lbl_SekMin
    '
    Me.lbl_SekMin.AutoSize = true
    Me.lbl_SekMin.Location = New System.Drawing.Point(12, 39)
    Me.lbl_SekMin.Name = "lbl_SekMin"
    Me.lbl_SekMin.Size = New System.Drawing.Size(13, 13)
    Me.lbl_SekMin.TabIndex = 2
    Me.lbl_SekMin.Text = "0"
    '
    'lbl_SekMax
    '
    Me.lbl_SekMax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.lbl_SekMax.Location = New System.Drawing.Point(135, 39)
    Me.lbl_SekMax.Name = "lbl_SekMax"
    Me.lbl_SekMax.Size = New System.Drawing.Size(25, 13)
    Me.lbl_SekMax.TabIndex = 3
    Me.lbl_SekMax.Text = "10"
    Me.lbl_SekMax.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'lbl_SekInfo
    '
    Me.lbl_SekInfo.AutoSize = true
    Me.lbl_SekInfo.Location = New System.Drawing.Point(54, 39)
    Me.lbl_SekInfo.Name = "lbl_SekInfo"
    Me.lbl_SekInfo.Size = New System.Drawing.Size(68, 13)
    Me.lbl_SekInfo.TabIndex = 4
    Me.lbl_SekInfo.Text = "- Sekunden -"
    '
    'lbl_Tastatur
    '
    Me.lbl_Tastatur.AutoSize = true
    Me.lbl_Tastatur.Location = New System.Drawing.Point(8, 60)
    Me.lbl_Tastatur.Name = "lbl_Tastatur"
    Me.lbl_Tastatur.Size = New System.Drawing.Size(156, 26)
    Me.lbl_Tastatur.TabIndex = 5
    Me.lbl_Tastatur.Text = "[Esc] = Screenshot abbrechen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Leer] = CountDo"& _ 
        "wn abbrechen"
    '
    'tm
    '
    '
    'Frm_CountDown
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(169, 91)
    Me.Controls.Add(Me.lbl_Tastatur)
    Me.Controls.Add(Me.lbl_SekInfo)
    Me.Controls.Add(Me.lbl_SekMax)
    Me.Controls.Add(Me.lbl_SekMin)
    Me.Controls.Add(Me.prg_CD)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.MaximizeBox = false
    Me.MinimizeBox = false
    Me.Name = "frm_CountDown"
    Me.ShowInTaskbar = false
    Me.Text = "CountDown"
    Me.TopMost = true
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents prg_CD As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_SekMin As System.Windows.Forms.Label
    Friend WithEvents lbl_SekMax As System.Windows.Forms.Label
    Friend WithEvents lbl_SekInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_Tastatur As System.Windows.Forms.Label
    Friend WithEvents tm As System.Windows.Forms.Timer
End Class
