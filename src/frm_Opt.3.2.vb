' Event handlers of the options form for the view, save, external-program, program-register and
' hotkey areas. The form's controls are the only state these handlers share: previews redraw from
' label colours, checkboxes and spinner values, and most handlers end with a Refresh so the
' matching Paint handler picks up the change. Hotkey combinations all use one text layout: three
' "True"/"False" flags for ALT, STRG and UMSCH, followed by the key's list text.
' hotKeysTesten_ProblemlisteAufbauen fills _arrHotKeyProblem in that layout.
' unzulaessigeHotKeysInComboBox and HotKeyCheck read that list, so the probe has to run first.
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frm_Opt
    Inherits System.Windows.Forms.Form

#Region "--- Ereignisroutinen ---"

#Region "--- Bereich 'Ansicht' ---"

    ' Vorschaubild für das Fadenkreuz zeichnen
    Private Sub pic_AnsFKVorschau_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_AnsFKVorschau.Paint
        ' The crosshair preview is drawn only while the display checkbox is ticked; otherwise the
        ' picture box keeps its plain background.
        If chk_AnsFKAnz.Checked Then
            Dim g As Graphics = e.Graphics
            ' Height / 2 yields a Double that is converted to Integer by rounding to even, e.g. a
            ' height of 75 gives 37.5 and the line is placed at y = 38.
            Dim startLinks As New Point(0, pic_AnsFKVorschau.Height / 2)
            Dim scheitelRechts As New Point(pic_AnsFKVorschau.Width, pic_AnsFKVorschau.Height / 2)
            Dim startOben As New Point(pic_AnsFKVorschau.Width / 2, 0)
            Dim scheitelUnten As New Point(pic_AnsFKVorschau.Width / 2, pic_AnsFKVorschau.Height)
            Dim aktFarbe As Color = lbl_AnsFKFarbBsp.BackColor
            ' The colour comes from the sample label, so a colour change elsewhere shows up here
            ' after a Refresh; line width 2 and a dotted style are fixed for the preview.
            obj.Fadenkreuz_Zeichnen(g, startLinks, scheitelRechts, startOben, scheitelUnten, _
                                    2, aktFarbe, DashStyle.Dot, "")
        End If
    End Sub

    ' Rahmen um Auswahlbereich:
    ' Farbe festlegen
    Private Sub btn_AnsRhmFarbAend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AnsRhmFarbAend.Click
        ' The dialog opens on the sample label's current colour, so pressing OK without picking
        ' keeps the colour unchanged.
        Dim farbdlg As New ColorDialog
        With farbdlg
            .Color = lbl_AnsRhmFarbBsp.BackColor
        End With
        If farbdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            lbl_AnsRhmFarbBsp.BackColor = farbdlg.Color
        End If
        ' Runs after OK and after Cancel alike; the Paint handler reads the label colour again, so
        ' a redraw after Cancel shows the same frame.
        pic_AnsRhmVorschau.Refresh()
    End Sub
    Private Sub btn_AnsRhmFarbZurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AnsRhmFarbZurueck.Click
        ' Werkseinstellung
        lbl_AnsRhmFarbBsp.BackColor = Color.Red
        ' The preview has no colour of its own; only this Refresh makes its Paint handler read the
        ' reset label colour.
        pic_AnsRhmVorschau.Refresh()
    End Sub
    ' Transparenz vorgeben
    Private Sub chk_AnsRhmTransp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AnsRhmTransp.CheckedChanged
        ' The Paint handler reads the transparency checkbox directly, so toggling it needs a
        ' redraw to show up.
        pic_AnsRhmVorschau.Refresh()
    End Sub
    ' Rahmen um Auswahlbereich: Vorschaubild zeichnen; zeigt gleichzeitig, ob der Rahmen transparent ist
    Private Sub pic_AnsRhmVorschau_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_AnsRhmVorschau.Paint
        ' The frame is drawn with a 10-pixel inset on each side, e.g. a 100 x 60 box gives corners
        ' at (10,10) and (90,50).
        Dim g As Graphics = e.Graphics
        Dim posEcken As New Point(10, 10)
        Dim linkeTopEcke As Point = New Point(pic_AnsRhmVorschau.Width - 10, pic_AnsRhmVorschau.Height - 10)
        Dim aktFarbe As Color = lbl_AnsRhmFarbBsp.BackColor
        ' CByte converts True to 255 and False to 0, so the drawing call receives either 0 or 255
        ' as its transparency value.
        Dim transp As Byte = CByte(chk_AnsRhmTransp.Checked)
        ' sett.RahmenAusschnittOhneLinien is read from the settings object rather than from a
        ' control on this form, so this preview follows that stored value.
        obj.RubberBox_Zeichnen(g, posEcken, linkeTopEcke, 2, aktFarbe, _
                                   DashStyle.Solid, Nothing, 1, transp, sett.RahmenAusschnittOhneLinien)
    End Sub

    ' Lupenausschnitt: Vorschaubild bei Änderung neu zeichnen
    Private Sub nup_AnsMagn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_AnsMagn.ValueChanged
        ' The preview's Paint handler computes its margins from the spinner, so each value change
        ' triggers a redraw.
        pic_AnsMagnVorschau.Refresh()
    End Sub
    Private Sub pic_AnsMagnVorschau_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_AnsMagnVorschau.Paint
        Dim g As Graphics = e.Graphics
        ' The spinner value is taken as a percentage of the preview size that is left as a margin
        ' on each side.
        Dim ausschnittBreite As Integer = Convert.ToInt32(nup_AnsMagn.Value)
        Dim pictureBoxBreite As Integer = pic_AnsMagnVorschau.Width
        Dim pictureBoxHoehe As Integer = pic_AnsMagnVorschau.Height

        ' The coral fill covers the whole box first; the white rectangle drawn over it leaves a
        ' coral border whose width shows the chosen percentage.
        g.FillRectangle(Brushes.LightCoral, New Rectangle(0, 0, pictureBoxBreite, pictureBoxHoehe))
        ' Wert für die Breite des Bildschirmausschnitts in Prozent
        Dim bld_normBrth As Integer = pictureBoxBreite * ausschnittBreite / 100
        ' Example: a 200 x 100 box and a value of 10 give margins of 20 and 10, so the white area
        ' is 160 x 80 at (20,10); values of 50 and above give zero or negative sizes.
        Dim bld_normHhe As Integer = pictureBoxHoehe * ausschnittBreite / 100
        g.FillRectangle(Brushes.White, New Rectangle(bld_normBrth, bld_normHhe, _
                        pictureBoxBreite - bld_normBrth - bld_normBrth, pictureBoxHoehe - bld_normHhe - bld_normHhe))
    End Sub

#End Region

#Region "--- Bereich 'Speichern' ---"

    ' Qualitätseinstellung jpg:
    ' - TrackBar und NumericUpDown synchron halten
    Private Sub nup_jpgQuali_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_jpgQuali.ValueChanged
        ' wegen der Doppelbelegung wird sonst immer die letzte Belegung als ValueChange-Event ausgelöst
        trb_jpgQuali.Value = CInt(sender.value)
    End Sub
    ''' <summary>
    ''' The two handlers set each other; the loop ends because setting a Value equal to the current
    ''' one raises no further ValueChanged. Both controls need the same range, or the assignment
    ''' throws an out-of-range exception.
    ''' </summary>
    Private Sub trb_jpgQuali_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trb_jpgQuali.ValueChanged
        ' wegen der Doppelbelegung wird sonst immer die letzte Belegung als ValueChange-Event ausgelöst
        nup_jpgQuali.Value = CDec(sender.value)
    End Sub

    ' Speichern: Bereich Speichervorgabe
    ' VB-Komponenten im Bereich Format belegen; zusätzl. zur selben Routine bei Form-Load
    Private Sub chk_SpFormatBehalten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_SpFormatBehalten.CheckedChanged
        ' sender is late bound, so this handler works for any sender with a Checked property; the
        ' format label and list are usable only while the box is ticked.
        lbl_SpDatFormat.Enabled = sender.checked
        cbo_SpDatFormat.Enabled = sender.checked
    End Sub
    ' Speichern: Bereich Speichervorgabe
    ' VB-Komponenten im Bereich Pfad belegen; zusätzl. zur selben Routine bei Form-Load
    Private Sub chk_SpPfadBehalten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_SpPfadBehalten.CheckedChanged
        ' The path text box, its label and the browse button follow the checkbox together, so the
        ' path can only be chosen while the box is ticked.
        Dim bld_wert As Boolean = sender.checked
        lbl_SpDatPfad.Enabled = bld_wert
        txt_SpPfad.Enabled = bld_wert
        btn_SpPfad.Enabled = bld_wert
    End Sub
    ' Speichern: Bereich Speichervorgabe
    Private Sub btn_SpPfad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SpPfad.Click
        ' Picks the start folder in order: the trimmed text box path if it exists, otherwise the
        ' user's documents folder, with a message explaining the fallback.
        Dim fBrwsDlg As New FolderBrowserDialog
        Dim txt As String = ""
        ' Vorbelegung
        ' genereller Startpunkt: Ordner 'Eigene Dateien'
        Dim startPfad As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' wenn schon ein Pfad definiert, diesen nehmen
        If Not txt_SpPfad.Text = "" Then
            ' The emptiness test uses the untrimmed text, so text made only of spaces goes down
            ' this branch, trims to "", fails the Exists check and shows the warning.
            Dim pfad_txt As String = txt_SpPfad.Text.Trim
            ' exist. vorgeg. Pfad auch wirklich
            If IO.Directory.Exists(pfad_txt) Then
                startPfad = pfad_txt
            Else  ' nachricht senden, wenn Pfad nicht gefunden werden konnte
                txt = "Der voreingestellte Verzeichnispfad konnte nicht" & vbLf & _
                      "gefunden werden. Als Startwert für die Verzeichnissuche" & vbLf & _
                      "wird daher der Ordner 'Eigene Dateien' festgelegt"
                MessageBox.Show(txt, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else  ' nachricht senden, wenn gar kein Pfad vorgegeben war
            txt = "Es wurde kein Verzeichnispfad voreingestellt." & vbLf & _
                  "Als Startwert für die Verzeichnissuche wird daher" & vbLf & _
                  "der Ordner 'Eigene Dateien' festgelegt"
            MessageBox.Show(txt, "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        With fBrwsDlg
            .Description = "Standard-Ordner für Dateidialog 'Speichern' festlegen:"
            .ShowNewFolderButton = True
            .SelectedPath = startPfad
        End With
        ' On Cancel the text box keeps its previous content, even when the dialog was opened on
        ' the documents folder as a fallback.
        If fBrwsDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_SpPfad.Text = fBrwsDlg.SelectedPath
        End If
    End Sub

    ' Reiter 2: Externe Programme
    ' ---------------------------
    ' gemeinsame Routinen für alle Komponenten mit den Namen btn_ProgExt. und alle Komponenten mit pic_ProgExt.
    ' Ermittelt aus dem Komponentenname, ob btn_ProgExt./pic_ProgExt. f. 1./2./3. Nutzung steht
    ' -------------------------------------------------------------------------------------------
    '   Bereich 'Externes Programm definieren'
    Private Sub btn_ProgExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ProgExt1.Click, btn_ProgExt2.Click, btn_ProgExt3.Click
        Dim pfad_Prg As String
        Dim prgBez As String
        ' The slot number is the last character of the control name, e.g. btn_ProgExt2 gives 2; a
        ' control whose name does not end in a digit would make CInt throw.
        Dim ind As Integer = CInt(sender.name.ToString.Substring(Len(sender.name.ToString) - 1))
        Dim dlgOpen As New OpenFileDialog
        Dim pfad_Anfang As String
        Dim cfi As cls_FileInfo
        ' Vorbelegung 
        pfad_Anfang = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        With dlgOpen
            .Title = "Ausführbares Programm " & ind.ToString & " festlegen"
            .Filter = "Ausführbare Programme (*.exe)|*.exe|Alle Dateien (*.*)|*.*"
            .FilterIndex = 1
            ' The file dialog always starts in the program files folder, whatever path the slot
            ' already holds.
            .InitialDirectory = pfad_Anfang
        End With
        pfad_Prg = ""
        prgBez = ""
        ' - - -
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            pfad_Prg = dlgOpen.FileName
            prgBez = IO.Path.GetFileNameWithoutExtension(pfad_Prg)
            ' Only an existing file changes the slot; the parameter text box is not touched here,
            ' unlike in the double-click handler.
            If IO.File.Exists(pfad_Prg) Then
                ' cls_FileInfo supplies the file's small icon, which is shown next to the slot's
                ' path.
                cfi = New cls_FileInfo(pfad_Prg)
                Select Case ind
                    Case 1
                        ' The path, the name without extension and the icon of one slot are set
                        ' together, so these three values stay in step.
                        If Not dlgOpen.FileName = "" Then
                            txt_ProgExtPfad1.Text = dlgOpen.FileName
                            txt_ProgExtBez1.Text = prgBez
                            pic_ProgExt1.Image = CType(cfi.SmallIcon, Image)
                        End If
                    Case 2
                        If Not dlgOpen.FileName = "" Then
                            txt_ProgExtPfad2.Text = dlgOpen.FileName
                            txt_ProgExtBez2.Text = prgBez
                            pic_ProgExt2.Image = CType(cfi.SmallIcon, Image)
                        End If
                    Case 3
                        If Not dlgOpen.FileName = "" Then
                            txt_ProgExtPfad3.Text = dlgOpen.FileName
                            txt_ProgExtBez3.Text = prgBez
                            pic_ProgExt3.Image = CType(cfi.SmallIcon, Image)
                        End If
                End Select
            End If
        End If
    End Sub
    ' - - - - - - - - - - - - - - - -

    ' Bereich 'Externes Programm definieren': Icons doppelklicken --> ev. Mspaint eintragen
    Private Sub pic_ProgExt_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_ProgExt1.DoubleClick, pic_ProgExt2.DoubleClick, pic_ProgExt3.DoubleClick
        ' Any of the three icons leads here; nothing changes unless the user answers Yes.
        If MessageBox.Show("Soll 'Microsoft Paint' als externes Programm eingetragen werden?", _
                           "Paint eintragen?", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim winVerzeichnis As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
            Dim mspaintDatei As String = "mspaint.exe"
            ' The path is the system folder, then vtr cast to Char, then the file name; the same
            ' construction appears in progExt1_Paint_voreinstellen.
            Dim mspaintPfad As String = winVerzeichnis & CType(vtr, Char) & mspaintDatei
            Dim ind As Integer
            Dim cfi As cls_FileInfo
            If IO.File.Exists(mspaintPfad) Then
                ' The slot number is taken from the last character of the picture box name, as in
                ' btn_ProgExt_Click, and is only worked out once the file is known to exist.
                ind = CInt(sender.name.ToString.Substring(Len(sender.name.ToString) - 1))
                cfi = New cls_FileInfo(mspaintPfad)
                Select Case ind
                    Case 1
                        txt_ProgExtPfad1.Text = mspaintPfad
                        txt_ProgExtBez1.Text = "Paint"
                        ' Unlike the browse button, this fills the parameter box as well, with the
                        ' token #DATEI#.
                        txt_ProgExtParam1.Text = "#DATEI#"
                        pic_ProgExt1.Image = CType(cfi.SmallIcon, Image)
                    Case 2
                        txt_ProgExtPfad2.Text = mspaintPfad
                        txt_ProgExtBez2.Text = "Paint"
                        txt_ProgExtParam2.Text = "#DATEI#"
                        pic_ProgExt2.Image = CType(cfi.SmallIcon, Image)
                    Case 3
                        txt_ProgExtPfad3.Text = mspaintPfad
                        txt_ProgExtBez3.Text = "Paint"
                        txt_ProgExtParam3.Text = "#DATEI#"
                        pic_ProgExt3.Image = CType(cfi.SmallIcon, Image)
                End Select
            Else
                ' - - -
                MessageBox.Show("Der Standardpfad für das Programm Microsoft Paint" & vbNewLine & _
                                "'" & mspaintPfad & "'" & vbNewLine & _
                                "wurde nicht gefunden." & vbNewLine & _
                                vbNewLine & _
                                "Definieren Sie die Eintragungen bitte manuell.", _
                                "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ' Bereich 'Externes Programm definieren': Vorbelegung in progExt1 (Paint)
    Private Sub progExt1_Paint_voreinstellen()
        ' Fills slot 1 without asking and overwrites whatever it held; if the file is missing,
        ' only the message is shown and slot 1 stays unchanged.
        Dim winVerzeichnis As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
        Dim mspaintDatei As String = "mspaint.exe"
        Dim mspaintPfad As String = winVerzeichnis & CType(vtr, Char) & mspaintDatei
        Dim cfi As cls_FileInfo
        If IO.File.Exists(mspaintPfad) Then
            cfi = New cls_FileInfo(mspaintPfad)
            txt_ProgExtPfad1.Text = mspaintPfad
            txt_ProgExtBez1.Text = "Paint"
            txt_ProgExtParam1.Text = "#DATEI#"
            pic_ProgExt1.Image = CType(cfi.SmallIcon, Image)
        Else
            ' - - -
            MessageBox.Show("Der Standardpfad für das Programm Microsoft Paint" & vbNewLine & _
                            "'" & mspaintPfad & "'" & vbNewLine & _
                            "wurde nicht gefunden." & vbNewLine & _
                            vbNewLine & _
                            "Definieren Sie die Eintragungen bitte manuell.", _
                            "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

#End Region

#Region "--- Bereich 'Programmregister' ---"

    ' Reiter 3: Programmregister - Vorschau der zu kopierenden Fläche
    Private Sub chk_ProgRegVor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ProgRegVor.CheckedChanged
        ' Enables or disables the whole preview group together, so its size and colour controls
        ' can only be edited while preview is ticked.
        Dim wert As Boolean = sender.checked
        pic_ProgRegVor.Enabled = wert
        lbl_ProgRegBreite.Enabled = wert
        lbl_ProgRegHoehe.Enabled = wert
        nup_ProgRegBreite.Enabled = wert
        nup_ProgRegHoehe.Enabled = wert
        lbl_ProgRegVorAktFarbe.Enabled = wert
        lbl_ProgRegVorFarbe.Enabled = wert
        btn_ProgRegVorAend.Enabled = wert
        btn_ProgRegVorZurueck.Enabled = wert
        chk_ProgRegVorUnten.Enabled = wert
    End Sub
    Private Sub nup_ProgRegHoehe_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_ProgRegHoehe.ValueChanged
        ' The preview box takes the spinner value directly as its height, so the preview matches
        ' the entered size in pixels; the Decimal is converted to Integer.
        pic_ProgRegVor.Height = sender.value
    End Sub
    Private Sub nup_ProgRegBreite_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_ProgRegBreite.ValueChanged
        ' Same as for the height: the spinner value becomes the preview width in pixels.
        pic_ProgRegVor.Width = sender.value
    End Sub
    Private Sub btn_ProgRegVorAend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ProgRegVorAend.Click
        Dim farbdlg As New ColorDialog
        With farbdlg
            .Color = lbl_ProgRegVorAktFarbe.BackColor
        End With
        If farbdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            lbl_ProgRegVorAktFarbe.BackColor = farbdlg.Color
        End If
        ' Copied after OK and after Cancel, so the preview always shows the label's colour.
        pic_ProgRegVor.BackColor = lbl_ProgRegVorAktFarbe.BackColor
    End Sub
    Private Sub btn_ProgRegVorZurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ProgRegVorZurueck.Click
        ' Werkseinstellung
        lbl_ProgRegVorAktFarbe.BackColor = Color.LightGray
        ' The factory colour is written to the label first and then copied, keeping label and
        ' preview the same.
        pic_ProgRegVor.BackColor = lbl_ProgRegVorAktFarbe.BackColor
    End Sub

#End Region  ' Reiter 'Programmregister'

#Region "--- Bereich 'Tastenkombinationen' ---"

    ' Bereich Tastenkombinationen
    ' Funktion zur Bildung der Auswertungszeichenkette für VB-Komponenten im Bereich Tastenkombinationen
    Private Function hotKey_Auswertungszeichenkette_Ermitteln(ByVal ind As Integer) As String
        ' Builds the combination text for group ind: 0 is Scr, 1 Wind, 2 Elem, and any other value
        ' Area. Example: only STRG ticked and item "26 - C" gives "FalseTrueFalse26 - C".
        Dim auswertung As String = ""
        Select Case ind
            Case 0
                auswertung = chk_HKScrALT.Checked.ToString & chk_HKScrSTRG.Checked.ToString & chk_HKScrUMSCH.Checked.ToString
                ' With no item selected, & treats Nothing as "", so the result is just the three
                ' flags.
                auswertung = auswertung & cbo_HKScrHotKey.SelectedItem
            Case 1
                auswertung = chk_HKWindALT.Checked.ToString & chk_HKWindSTRG.Checked.ToString & chk_HKWindUMSCH.Checked.ToString
                auswertung = auswertung & cbo_HKWindHotKey.SelectedItem
            Case 2
                auswertung = chk_HKElemALT.Checked.ToString & chk_HKElemSTRG.Checked.ToString & chk_HKElemUMSCH.Checked.ToString
                auswertung = auswertung & cbo_HKElemHotKey.SelectedItem
            Case Else
                auswertung = chk_HKAreaALT.Checked.ToString & chk_HKAreaSTRG.Checked.ToString & chk_HKAreaUMSCH.Checked.ToString
                auswertung = auswertung & cbo_HKAreaHotKey.SelectedItem
        End Select
        Return auswertung
    End Function

    'Bereich 'Tastenkombinationen': Überblick über doppelt belegte HotKeys: Funktion zur Ausnahme und Problembehandlung
    ' -----------------------------------------------------------------------------------------------
    ' neu: hotKeysTesten
    Private Sub hotKeysTesten_ProblemlisteAufbauen()
        ' Tries every modifier set with every key in sett.HotKeyListe by registering it briefly on
        ' frm_JaldaVo's window, and collects the refused combinations in _arrHotKeyProblem.
        ' Entries are appended; the list is not cleared here.
        Dim taste As Keys
        Dim atomID As Short
        Dim modStrg As Integer
        Dim txtAlt, hotKeyDef, txtStrg, txtUmsch As String
        Dim modifikatoren As Integer = 0
        txtAlt = ""
        txtStrg = ""
        txtUmsch = ""
        hotKeyDef = ""
        modStrg = 0
        Dim modAlt, modUmsch As Integer
        Dim gefunden As Boolean
        Dim eintrag As DictionaryEntry
        Dim idx As Integer
        Dim atomName As String
        ' The three nested loops give 2 x 2 x 2 = 8 modifier sets; the flag texts are built in the
        ' order ALT, STRG, UMSCH, matching hotKey_Auswertungszeichenkette_Ermitteln.
        For modAlt = 0 To 1
            If modAlt = 1 Then
                txtAlt = "True"
            Else
                txtAlt = "False"
            End If
            For modStrg = 0 To 1
            If modStrg = 1 Then
                txtStrg = "True"
            Else
                txtStrg = "False"
            End If
            For modUmsch = 0 To 4 Step 4
                If modUmsch = 4 Then
                    txtUmsch = "True"
                Else
                    txtUmsch = "False"
                End If
                ' All eight modifier sets of Alt, Strg and Umsch are tried. The bits follow the
                ' Win32 values MOD_ALT = 1, MOD_CONTROL = 2
                ' and MOD_SHIFT = 4.
                modifikatoren = modAlt Or modStrg * 2 Or modUmsch
                ' The entry's Value is cast to a key code for registration, while its Key text
                ' forms the tail of the combination string.
                For Each eintrag In sett.HotKeyListe
                    taste = CType(eintrag.Value, Keys)
                    ' The text has the same layout as the strings built from the controls, so it
                    ' can be compared with _hotKeyUebergeben and later parsed by
                    ' unzulaessigeHotKeysInComboBox.
                    hotKeyDef = txtAlt & txtStrg & txtUmsch & eintrag.Key.ToString
                    ' eigene, bereits übergebene HotKeys nicht testen
                    gefunden = False
                    ' The four slots of _hotKeyUebergeben are compared, so a combination this
                    ' program already holds is not reported as taken.
                    For idx = 0 To 3
                        If _hotKeyUebergeben(idx) = hotKeyDef Then
                            gefunden = True
                            Exit For
                        End If
                    Next
                    If Not gefunden Then
                        Try
                            ' The atom name is built from the thread ID as eight hex digits
                            ' followed by the form name; the same name is used on every pass.
                            atomName = Thread.CurrentThread.ManagedThreadId.ToString("X8") & My.Forms.frm_JaldaVo.Name
                            ' The returned atom serves as the hotkey ID; 0 means no atom was
                            ' created, and the combination is then listed as a problem.
                            atomID = cls_API.GlobalAddAtom(atomName)
                            If atomID = 0 Then
                                _arrHotKeyProblem.Add(hotKeyDef)
                            End If
                            ' A return of 0 means the system refused the registration, which is
                            ' the sign that the combination is taken.
                            If cls_API.RegisterHotKey(My.Forms.frm_JaldaVo.Handle, atomID, modifikatoren, taste) = 0 Then
                                _arrHotKeyProblem.Add(hotKeyDef)
                            End If
                        Catch ex As Exception
                            ' If an exception occurs, the test registration is released here and
                            ' atomID is set to 0, so the Finally block does not release it a
                            ' second time.
                            If atomID <> 0 Then
                                cls_API.UnregisterHotKey(My.Forms.frm_JaldaVo.Handle, atomID)
                                cls_API.GlobalDeleteAtom(atomID)
                                atomID = 0
                            End If
                        Finally
                            ' Testregistrierung wieder freigeben
                            If atomID <> 0 Then
                                ' On the normal path the test registration and its atom are
                                ' removed straight away, so probing leaves no hotkey registered.
                                cls_API.UnregisterHotKey(My.Forms.frm_JaldaVo.Handle, atomID)
                                cls_API.GlobalDeleteAtom(atomID)
                                atomID = 0
                            End If
                        End Try
                    End If
                Next
            Next
            Next
        Next
    End Sub

    ' Bereich 'Tastenkombinationen': nicht verfügbare HotKeys in lesbarer Form in die ComboBox eintragen
    Private Sub unzulaessigeHotKeysInComboBox()
        ' Turns each flag string back into readable text. Example: "TrueFalseTrue26 - C" gives
        ' ALT, skips False, adds UMSCH and becomes "ALT + UMSCH + C".
        Dim pos As Integer = 0
        Dim modTxt As String = ""
        Dim tasteTxt As String = ""
        cbo_HKUnzul.BeginUpdate()
        Dim eintrag, rest As String
        For Each eintrag In _arrHotKeyProblem
            rest = eintrag
            ' "False" is 5 characters and "True" 4, so pos is the length of the flag just read and
            ' cuts it off the front of rest.
            If rest.StartsWith("False") Then
                modTxt = ""
                pos = 5
            Else
                modTxt = "ALT"
                pos = 4
            End If
            rest = rest.Substring(pos)
            If rest.StartsWith("False") Then
                pos = 5
            Else
                If modTxt.Length > 0 Then
                    modTxt &= " + "
                End If
                modTxt &= "STRG"
                pos = 4
            End If
            rest = rest.Substring(pos)
            If rest.StartsWith("False") Then
                pos = 5
            Else
                If modTxt.Length > 0 Then
                    modTxt &= " + "
                End If
                modTxt &= "UMSCH"
                pos = 4
            End If
            ' After the last flag, pos + 5 also skips the two-digit number and " - " of the key
            ' text, e.g. "26 - C" leaves "C".
            tasteTxt = rest.Substring(pos + 5)
            ' A "00 - KEINE" entry adds the modifiers alone, and an entry with neither modifiers
            ' nor a key adds nothing.
            If rest.Substring(pos) = "00 - KEINE" Then
                If modTxt.Length > 0 Then
                    cbo_HKUnzul.Items.Add(modTxt)
                End If
            Else
                If modTxt.Length > 0 Then
                    tasteTxt = " + " & tasteTxt
                End If
                cbo_HKUnzul.Items.Add(modTxt & tasteTxt)
            End If
        Next
        cbo_HKUnzul.EndUpdate()
        ' Items are only added here, never removed; the first one is selected so the box does not
        ' look empty when it has entries.
        If cbo_HKUnzul.Items.Count > 0 Then
            cbo_HKUnzul.SelectedIndex = 0
        End If
    End Sub

    ' Bereich 'Tastenkombinationen': Hinweis zu nicht empfohlenen Tastenkombinationen ermitteln
    Private Function HotKeyCheck(ByVal aktDefinition As String) As String
        ' Returns a warning for a combination string in the layout of
        ' hotKey_Auswertungszeichenkette_Ermitteln, or "" when there is nothing to object to.
        Dim hinweis As String = "Die Tastenkombination wird nicht empfohlen: "
        Select Case aktDefinition
            ' The fixed cases are exact text matches, so they depend on the key list texts, such
            ' as "05 - Entf", staying exactly as written.
            Case "TrueTrueFalse05 - Entf"
                hinweis &= "Dient zur Passworteingabe oder Herunterfahren des Rechners"
            Case "FalseTrueFalse26 - C"
                hinweis &= "Standard für Kopie in die Zwischenablage"
            Case "FalseTrueFalse47 - X"
                hinweis &= "Standard für Ausschneiden und Kopieren in die Zwischenablage"
            Case "FalseTrueFalse45 - V"
                hinweis &= "Standard für Einfügen aus der Zwischenablage"
            Case "FalseTrueFalse49 - Z"
                hinweis &= "Standard für das Rückgängig machen einer Aktion"
            Case "FalseTrueFalse24 - A"
                hinweis &= "Standard für das Markieren eines gesamten Inhalts/ aller Elemente"
            Case "FalseTrueFalse42 - S"
                hinweis &= "Standard für Speichern einer Datei in einer Anwendung"
            Case "FalseTrueFalse39 - P"
                hinweis &= "Standard für Drucken in einer Anwendung"
            Case "FalseTrueFalse55 - F4"
                hinweis &= "Standard für Drucken in einer Anwendung"
            Case "FalseTrueFalse51 - Escape"
                hinweis &= "Standard für die Anzeige des Startmenüs"
            Case "FalseTrueFalse12 - Pfeil Rechts"
                hinweis &= "Standard für Bewegen der Einfügemarke an Anfang nächstes Wort"
            Case "FalseTrueFalse10 - Pfeil Links"
                hinweis &= "Standard für Bewegen der Einfügemarke an Anfang vorheriges Wort"
            Case "FalseTrueFalse11 - Pfeil Oben"
                hinweis &= "Standard für Bewegen der Einfügemarke an Anfang nächster Absatz"
            Case "FalseTrueFalse13 - Pfeil Unten"
                hinweis &= "Standard für Bewegen der Einfügemarke an Anfang vorheriger Absatz"
            Case "FalseTrueFalse01 - Druck"
                hinweis &= "Standard für Drucken eines Fensters; kann nicht überschrieben werden"
            Case "TrueTrueFalse01 - Druck"
                hinweis &= "Voreingestellter Standard; kann nicht überschrieben werden"
            Case "TrueFalseFalse55 - F4"
                hinweis &= "Standard für Schließen eines Dokuments von mehreren in Anwendung"
            Case "TrueFalseFalse50 - Leertaste"
                hinweis &= "Standard für Öffnen Kontextmenü/ Systemmenü des aktiven Fensters"
            Case "TrueFalseFalse51 - Escape"
                hinweis &= "Standard für Umschalten zw. Elementen in der Reihenfolge des Öffnens"
            Case "FalseFalseTrue05 - Entf"
                hinweis &= "Standard für das sofortige Löschen eines Elements ohne Papierkorb"
            Case "FalseFalseTrue61 - F10"
                hinweis &= "Standard für die Anzeige Kontextmenü des ausgewählten Elements"
            Case "FalseFalseFalse05 - Entf"
                hinweis &= "Standard für das Löschen eines Elements"
            Case "FalseFalseFalse51 - Escape"
                hinweis &= "Standard für das Abbrechen einer aktuellen Aufgabe"
            Case "FalseFalseFalse52 - F1"
                hinweis &= "Standard für Aufruf der Online-Hilfe"
            Case "FalseFalseFalse53 - F2"
                hinweis &= "Standard für das Umbenennen eines Elements"
            Case "FalseFalseFalse54 - F3"
                hinweis &= "Standard für Aufruf der Suche nach Datei oder Ordner"
            Case "FalseFalseFalse55 - F4"
                hinweis &= "Standard für Adressleiste in Windows-Explorer oder Fenster Arbeitsplatz"
            Case "FalseFalseFalse56 - F5"
                hinweis &= "Standard für Aktualisierung des Inhalts im aktiven Fenster"
            Case "FalseFalseFalse57 - F6"
                hinweis &= "Standard für Umschalten zw. Elementen in Fenster oder auf Desktop"
            Case "FalseFalseFalse61 - F10"
                hinweis &= "Standard für Aktivierung der Menüleiste in der aktiven Anwendung"
            Case Else
                ' For other combinations the result depends on _arrHotKeyProblem, which must
                ' already have been filled by the probe.
                If _arrHotKeyProblem.Contains(aktDefinition) Then
                    hinweis &= "Sie wird bereits für eine andere Anwendung/Windows reserviert"
                Else
                    hinweis = ""
                End If
        End Select
        Return hinweis
    End Function

    ' Bereich 'Tastenkombinationen': HotKey neu registrieren
    Private Sub HotKeysAktualisieren(ByVal ind As Integer)
        ' taste and modifikatoren start at 0 and are filled from hotKeyExtrahieren before
        ' registration.
        Dim taste As Integer = 0
        Dim modifikatoren As Integer = 0
        ' An existing registration for this slot is released first, so changing a combination does
        ' not leave the old one active.
        If _hotKeyID(ind) <> 0 Then
            UnregisterGlobalHotKey(ind)
        End If
        ' The key and modifiers handed to RegisterGlobalHotKey are the values hotKeyExtrahieren
        ' leaves in these two variables.
        hotKeyExtrahieren(ind, taste, modifikatoren)
        Select Case ind
            Case 0
                ' Only a slot whose OK box is ticked is registered again; unticking leaves the
                ' slot with no hotkey, and an ind outside 0 to 3 only unregisters.
                If chk_HKScrOK.Checked Then
                    RegisterGlobalHotKey(ind, CType(taste, Keys), modifikatoren)
                End If
            Case 1
                If chk_HKWindOK.Checked Then
                    RegisterGlobalHotKey(ind, CType(taste, Keys), modifikatoren)
                End If
            Case 2
                If chk_HKElemOK.Checked Then
                    RegisterGlobalHotKey(ind, CType(taste, Keys), modifikatoren)
                End If
            Case 3
                If chk_HKAreaOK.Checked Then
                    RegisterGlobalHotKey(ind, CType(taste, Keys), modifikatoren)
                End If
        End Select
    End Sub

#End Region  ' Bereich 'Tastenkombinationen'

#End Region  ' Ereignisroutinen

End Class
