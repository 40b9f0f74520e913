<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_MultiPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_MultiPreview))
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.lst_Multi = New System.Windows.Forms.ListBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Auf = New System.Windows.Forms.Button()
        Me.btn_Ab = New System.Windows.Forms.Button()
        Me.trb_Size = New System.Windows.Forms.TrackBar()
        Me.lbl_Groesse = New System.Windows.Forms.Label()
        CType(Me.trb_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Info
        '
        Me.lbl_Info.AutoSize = True
        Me.lbl_Info.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(248, 13)
        Me.lbl_Info.TabIndex = 0
        Me.lbl_Info.Text = "Reihenfolge beim Speichern von oben nach unten:"
        '
        'lst_Multi
        '
        Me.lst_Multi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_Multi.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lst_Multi.FormattingEnabled = True
        Me.lst_Multi.HorizontalScrollbar = True
        Me.lst_Multi.IntegralHeight = False
        Me.lst_Multi.ItemHeight = 50
        Me.lst_Multi.Location = New System.Drawing.Point(12, 25)
        Me.lst_Multi.Name = "lst_Multi"
        Me.lst_Multi.ScrollAlwaysVisible = True
        Me.lst_Multi.Size = New System.Drawing.Size(278, 254)
        Me.lst_Multi.TabIndex = 1
        Me.tt.SetToolTip(Me.lst_Multi, "Zeile mit Eintrag markieren um diesen über Buttons verschieben zu können")
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(134, 287)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 2
        Me.btn_OK.Text = "OK"
        Me.tt.SetToolTip(Me.btn_OK, "Fenster schliessen und Reihenfolge der Listenansicht zum Speichern verwenden")
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(215, 287)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 3
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.tt.SetToolTip(Me.btn_Abbrechen, "Fenster schliessen ohne Reohenfolge der Listenansicht zu berücksichtigen (Reihenf" &
        "olge beim Öffnen des Fensters wird beibehalten)")
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'btn_Auf
        '
        Me.btn_Auf.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Auf.Image = CType(resources.GetObject("btn_Auf.Image"), System.Drawing.Image)
        Me.btn_Auf.Location = New System.Drawing.Point(296, 88)
        Me.btn_Auf.Name = "btn_Auf"
        Me.btn_Auf.Size = New System.Drawing.Size(23, 25)
        Me.btn_Auf.TabIndex = 4
        Me.tt.SetToolTip(Me.btn_Auf, "Markierte Zeile in der Liste um eine Position nach oben verschieben")
        Me.btn_Auf.UseVisualStyleBackColor = True
        '
        'btn_Ab
        '
        Me.btn_Ab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Ab.Image = CType(resources.GetObject("btn_Ab.Image"), System.Drawing.Image)
        Me.btn_Ab.Location = New System.Drawing.Point(296, 119)
        Me.btn_Ab.Name = "btn_Ab"
        Me.btn_Ab.Size = New System.Drawing.Size(23, 25)
        Me.btn_Ab.TabIndex = 4
        Me.tt.SetToolTip(Me.btn_Ab, "Markierte Zeile in der Liste um eine Position nach unten verschieben")
        Me.btn_Ab.UseVisualStyleBackColor = True
        '
        'trb_Size
        '
        Me.trb_Size.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trb_Size.AutoSize = False
        Me.trb_Size.Location = New System.Drawing.Point(40, 287)
        Me.trb_Size.Maximum = 150
        Me.trb_Size.Minimum = 20
        Me.trb_Size.Name = "trb_Size"
        Me.trb_Size.Size = New System.Drawing.Size(86, 25)
        Me.trb_Size.TabIndex = 5
        Me.trb_Size.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tt.SetToolTip(Me.trb_Size, "Höhe der Listeneinträge anpassen")
        Me.trb_Size.Value = 50
        '
        'lbl_Groesse
        '
        Me.lbl_Groesse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Groesse.AutoSize = True
        Me.lbl_Groesse.Location = New System.Drawing.Point(9, 289)
        Me.lbl_Groesse.Name = "lbl_Groesse"
        Me.lbl_Groesse.Size = New System.Drawing.Size(36, 13)
        Me.lbl_Groesse.TabIndex = 6
        Me.lbl_Groesse.Text = "Größe"
        '
        'frm_MultiPreview
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(324, 322)
        Me.Controls.Add(Me.lbl_Groesse)
        Me.Controls.Add(Me.trb_Size)
        Me.Controls.Add(Me.btn_Ab)
        Me.Controls.Add(Me.btn_Auf)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lst_Multi)
        Me.Controls.Add(Me.lbl_Info)
        Me.MinimumSize = New System.Drawing.Size(332, 200)
        Me.Name = "frm_MultiPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reihenfolge Multispeichern"
        CType(Me.trb_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Info As Label
    Friend WithEvents lst_Multi As ListBox
    Friend WithEvents tt As ToolTip
    Friend WithEvents btn_OK As Button
    Friend WithEvents btn_Abbrechen As Button
    Friend WithEvents btn_Auf As Button
    Friend WithEvents btn_Ab As Button
    Friend WithEvents trb_Size As TrackBar
    Friend WithEvents lbl_Groesse As Label
End Class
