<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Fav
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Fav))
        Me.btn_hinzufuegen = New System.Windows.Forms.Button()
        Me.grp_favBearb = New System.Windows.Forms.GroupBox()
        Me.opt_Verz3 = New System.Windows.Forms.RadioButton()
        Me.opt_Verz2 = New System.Windows.Forms.RadioButton()
        Me.opt_VerzNo = New System.Windows.Forms.RadioButton()
        Me.opt_Verz1 = New System.Windows.Forms.RadioButton()
        Me.lbl_Schnellzugriff = New System.Windows.Forms.Label()
        Me.txt_Bez = New System.Windows.Forms.TextBox()
        Me.lbl_Bez = New System.Windows.Forms.Label()
        Me.txt_Pfad = New System.Windows.Forms.TextBox()
        Me.lbl_Pfad = New System.Windows.Forms.Label()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_FavAuf = New System.Windows.Forms.Button()
        Me.btn_FavAb = New System.Windows.Forms.Button()
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.grd_Daten = New System.Windows.Forms.DataGridView()
        Me.colZuw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPfad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp_favBearb.SuspendLayout()
        CType(Me.grd_Daten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_hinzufuegen
        '
        Me.btn_hinzufuegen.Location = New System.Drawing.Point(12, 12)
        Me.btn_hinzufuegen.Name = "btn_hinzufuegen"
        Me.btn_hinzufuegen.Size = New System.Drawing.Size(250, 23)
        Me.btn_hinzufuegen.TabIndex = 0
        Me.btn_hinzufuegen.Text = "Aktuelles Verzeichnis zur Liste hinzufügen"
        Me.btn_hinzufuegen.UseVisualStyleBackColor = True
        '
        'grp_favBearb
        '
        Me.grp_favBearb.Controls.Add(Me.opt_Verz3)
        Me.grp_favBearb.Controls.Add(Me.opt_Verz2)
        Me.grp_favBearb.Controls.Add(Me.opt_VerzNo)
        Me.grp_favBearb.Controls.Add(Me.opt_Verz1)
        Me.grp_favBearb.Controls.Add(Me.lbl_Schnellzugriff)
        Me.grp_favBearb.Controls.Add(Me.txt_Bez)
        Me.grp_favBearb.Controls.Add(Me.lbl_Bez)
        Me.grp_favBearb.Controls.Add(Me.txt_Pfad)
        Me.grp_favBearb.Controls.Add(Me.lbl_Pfad)
        Me.grp_favBearb.Location = New System.Drawing.Point(12, 50)
        Me.grp_favBearb.Name = "grp_favBearb"
        Me.grp_favBearb.Size = New System.Drawing.Size(250, 241)
        Me.grp_favBearb.TabIndex = 1
        Me.grp_favBearb.TabStop = False
        Me.grp_favBearb.Text = "Favoriteneintrag bearbeiten"
        '
        'opt_Verz3
        '
        Me.opt_Verz3.Image = CType(resources.GetObject("opt_Verz3.Image"), System.Drawing.Image)
        Me.opt_Verz3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_Verz3.Location = New System.Drawing.Point(6, 205)
        Me.opt_Verz3.Name = "opt_Verz3"
        Me.opt_Verz3.Size = New System.Drawing.Size(142, 24)
        Me.opt_Verz3.TabIndex = 8
        Me.opt_Verz3.Tag = "Verz.3"
        Me.opt_Verz3.Text = "Verzeichnissymbol 3"
        Me.opt_Verz3.UseVisualStyleBackColor = True
        '
        'opt_Verz2
        '
        Me.opt_Verz2.Image = CType(resources.GetObject("opt_Verz2.Image"), System.Drawing.Image)
        Me.opt_Verz2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_Verz2.Location = New System.Drawing.Point(6, 185)
        Me.opt_Verz2.Name = "opt_Verz2"
        Me.opt_Verz2.Size = New System.Drawing.Size(142, 24)
        Me.opt_Verz2.TabIndex = 7
        Me.opt_Verz2.Tag = "Verz.2"
        Me.opt_Verz2.Text = "Verzeichnissymbol 2"
        Me.opt_Verz2.UseVisualStyleBackColor = True
        '
        'opt_VerzNo
        '
        Me.opt_VerzNo.AutoSize = True
        Me.opt_VerzNo.Checked = True
        Me.opt_VerzNo.Location = New System.Drawing.Point(6, 145)
        Me.opt_VerzNo.Name = "opt_VerzNo"
        Me.opt_VerzNo.Size = New System.Drawing.Size(107, 17)
        Me.opt_VerzNo.TabIndex = 5
        Me.opt_VerzNo.TabStop = True
        Me.opt_VerzNo.Text = "Keine Zuordnung"
        Me.opt_VerzNo.UseVisualStyleBackColor = True
        '
        'opt_Verz1
        '
        Me.opt_Verz1.Image = CType(resources.GetObject("opt_Verz1.Image"), System.Drawing.Image)
        Me.opt_Verz1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_Verz1.Location = New System.Drawing.Point(6, 165)
        Me.opt_Verz1.Name = "opt_Verz1"
        Me.opt_Verz1.Size = New System.Drawing.Size(142, 24)
        Me.opt_Verz1.TabIndex = 6
        Me.opt_Verz1.Tag = "Verz.1"
        Me.opt_Verz1.Text = "Verzeichnissymbol 1"
        Me.opt_Verz1.UseVisualStyleBackColor = True
        '
        'lbl_Schnellzugriff
        '
        Me.lbl_Schnellzugriff.AutoSize = True
        Me.lbl_Schnellzugriff.Location = New System.Drawing.Point(6, 125)
        Me.lbl_Schnellzugriff.Name = "lbl_Schnellzugriff"
        Me.lbl_Schnellzugriff.Size = New System.Drawing.Size(242, 13)
        Me.lbl_Schnellzugriff.TabIndex = 4
        Me.lbl_Schnellzugriff.Text = "Schnellzugriff einrichten (für max. 3 Verzeichnisse)"
        '
        'txt_Bez
        '
        Me.txt_Bez.Location = New System.Drawing.Point(6, 91)
        Me.txt_Bez.Name = "txt_Bez"
        Me.txt_Bez.Size = New System.Drawing.Size(238, 20)
        Me.txt_Bez.TabIndex = 3
        '
        'lbl_Bez
        '
        Me.lbl_Bez.AutoSize = True
        Me.lbl_Bez.Location = New System.Drawing.Point(6, 75)
        Me.lbl_Bez.Name = "lbl_Bez"
        Me.lbl_Bez.Size = New System.Drawing.Size(148, 13)
        Me.lbl_Bez.TabIndex = 2
        Me.lbl_Bez.Text = "Bezeichnung in Favoritenliste:"
        '
        'txt_Pfad
        '
        Me.txt_Pfad.Location = New System.Drawing.Point(6, 41)
        Me.txt_Pfad.Name = "txt_Pfad"
        Me.txt_Pfad.Size = New System.Drawing.Size(238, 20)
        Me.txt_Pfad.TabIndex = 1
        '
        'lbl_Pfad
        '
        Me.lbl_Pfad.AutoSize = True
        Me.lbl_Pfad.Location = New System.Drawing.Point(6, 25)
        Me.lbl_Pfad.Name = "lbl_Pfad"
        Me.lbl_Pfad.Size = New System.Drawing.Size(85, 13)
        Me.lbl_Pfad.TabIndex = 0
        Me.lbl_Pfad.Text = "Verzeichnispfad:"
        '
        'btn_loeschen
        '
        Me.btn_loeschen.Location = New System.Drawing.Point(12, 305)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(250, 23)
        Me.btn_loeschen.TabIndex = 2
        Me.btn_loeschen.Text = "Aktuell gewählten Listeneintrag löschen"
        Me.btn_loeschen.UseVisualStyleBackColor = True
        '
        'btn_FavAuf
        '
        Me.btn_FavAuf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_FavAuf.Image = CType(resources.GetObject("btn_FavAuf.Image"), System.Drawing.Image)
        Me.btn_FavAuf.Location = New System.Drawing.Point(448, 305)
        Me.btn_FavAuf.Name = "btn_FavAuf"
        Me.btn_FavAuf.Size = New System.Drawing.Size(23, 23)
        Me.btn_FavAuf.TabIndex = 4
        Me.btn_FavAuf.UseVisualStyleBackColor = True
        '
        'btn_FavAb
        '
        Me.btn_FavAb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_FavAb.Image = CType(resources.GetObject("btn_FavAb.Image"), System.Drawing.Image)
        Me.btn_FavAb.Location = New System.Drawing.Point(477, 305)
        Me.btn_FavAb.Name = "btn_FavAb"
        Me.btn_FavAb.Size = New System.Drawing.Size(23, 23)
        Me.btn_FavAb.TabIndex = 5
        Me.btn_FavAb.UseVisualStyleBackColor = True
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.Location = New System.Drawing.Point(425, 345)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbrechen.TabIndex = 7
        Me.btn_Abbrechen.Text = "Abbrechen"
        Me.btn_Abbrechen.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.Location = New System.Drawing.Point(344, 345)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'grd_Daten
        '
        Me.grd_Daten.AllowUserToAddRows = False
        Me.grd_Daten.AllowUserToDeleteRows = False
        Me.grd_Daten.AllowUserToResizeRows = False
        Me.grd_Daten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd_Daten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_Daten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colZuw, Me.colBez, Me.colPfad})
        Me.grd_Daten.Location = New System.Drawing.Point(278, 12)
        Me.grd_Daten.MultiSelect = False
        Me.grd_Daten.Name = "grd_Daten"
        Me.grd_Daten.ReadOnly = True
        Me.grd_Daten.RowHeadersVisible = False
        Me.grd_Daten.RowTemplate.Height = 18
        Me.grd_Daten.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd_Daten.ShowEditingIcon = False
        Me.grd_Daten.Size = New System.Drawing.Size(222, 279)
        Me.grd_Daten.TabIndex = 3
        '
        'colZuw
        '
        Me.colZuw.HeaderText = "Zuw."
        Me.colZuw.Name = "colZuw"
        Me.colZuw.ReadOnly = True
        Me.colZuw.Width = 40
        '
        'colBez
        '
        Me.colBez.HeaderText = "Bezeichnung"
        Me.colBez.Name = "colBez"
        Me.colBez.ReadOnly = True
        Me.colBez.Width = 80
        '
        'colPfad
        '
        Me.colPfad.HeaderText = "Pfad"
        Me.colPfad.Name = "colPfad"
        Me.colPfad.ReadOnly = True
        Me.colPfad.Width = 150
        '
        'frm_Fav
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(512, 380)
        Me.Controls.Add(Me.grd_Daten)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.btn_FavAb)
        Me.Controls.Add(Me.btn_FavAuf)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.grp_favBearb)
        Me.Controls.Add(Me.btn_hinzufuegen)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Fav"
        Me.Tag = "-"
        Me.Text = "Favoriten verwalten"
        Me.grp_favBearb.ResumeLayout(False)
        Me.grp_favBearb.PerformLayout()
        CType(Me.grd_Daten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_hinzufuegen As Button
    Friend WithEvents grp_favBearb As GroupBox
    Friend WithEvents lbl_Pfad As Label
    Friend WithEvents txt_Bez As TextBox
    Friend WithEvents lbl_Bez As Label
    Friend WithEvents txt_Pfad As TextBox
    Friend WithEvents btn_loeschen As Button
    Friend WithEvents btn_FavAuf As Button
    Friend WithEvents btn_FavAb As Button
    Friend WithEvents btn_Abbrechen As Button
    Friend WithEvents btn_OK As Button
    Friend WithEvents opt_VerzNo As RadioButton
    Friend WithEvents opt_Verz1 As RadioButton
    Friend WithEvents lbl_Schnellzugriff As Label
    Friend WithEvents opt_Verz2 As RadioButton
    Friend WithEvents opt_Verz3 As RadioButton
    Friend WithEvents grd_Daten As DataGridView
    Friend WithEvents colZuw As DataGridViewTextBoxColumn
    Friend WithEvents colBez As DataGridViewTextBoxColumn
    Friend WithEvents colPfad As DataGridViewTextBoxColumn
End Class
