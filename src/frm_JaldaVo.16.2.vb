' Handles the register context menu and the matching file-menu entries of the main form. It
' deletes registers or only their graphics, marks registers for saving several files, brings a
' register to the front, shows the changelog, and records each deletion in the undo list. The
' handlers assume that each register is a TabPage whose first control is a Panel, and that the
' Panel's first control is the PictureBox holding the graphic. Captions are three-digit numbers,
' with a trailing "*" for unsaved graphics and brackets around marked registers. When the shared
' flag kontextMenue is set, the handlers act on the register in aktRegVorschau instead of the
' selected one. The delete handlers call undo_speichern before changing anything, because it needs
' the tab, its regInfo entry and the image still in place.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Permissions
Imports System.Text
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Partial Public Class frm_JaldaVo
    Inherits Form

    ' ------------------------------------------------------------------------------------------------------------
    ' --- Variablen (Modul-/Klassen-Level) -------------------------------------------------------------------
    ' ------------------------------------------------------------------------------------------------------------

    ' Privat:
    ' eine Undo-Liste, hinzufügen: objekt.Add(undoobjekt)
    ' --------> Undo-Pfade können entstehen durch: Datei neu, Datei einlesen
    ' ----------------------------------------------------------


#Region "Kontextmenü etc."

    ''' <summary>
    ''' Shows the changelog in a frm_InfoText window used as a plain text viewer: the yes and no
    ''' buttons are hidden and the cancel button is relabelled so it serves as the close button.
    ''' </summary>
    Private Sub mnu_HilfeKurzinfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_HilfeKurzinfo.Click

        Dim frmHilfeText As New frm_InfoText
        frmHilfeText.Width = 500
        frmHilfeText.StartPosition = FormStartPosition.CenterScreen
        frmHilfeText.Text = "Kurzinfo Programmhistorie (Changelog)"
        frmHilfeText.btn_Ja.Visible = False
        frmHilfeText.btn_Nein.Visible = False
        frmHilfeText.btn_Abbrechen.Text = "Schliessen"

        Dim sbText As New Text.StringBuilder
        sbText.AppendLine(" Programmhistorie 'JaldaVo.exe' (Stand 04.06.2012)")
        sbText.AppendLine("================================================================")
        sbText.AppendLine("Zur Info: Die Programmhistorie ist auch in der Online-Hilfe unter 'Übersicht - Versionsinfo (Programmhistorie)' zu finden")
        sbText.AppendLine("")
        sbText.AppendLine("V0.6.0.1 (04.06.2012)")
        sbText.AppendLine("----------------------------------------------------------------")
        sbText.AppendLine("- Programmfenster: Minimale Fenstergröße (Hauptfenster) verkleinertzu 430x370 Pixel")
        sbText.AppendLine("- Programmfenster: Schreibfehler in ToolTipp für 'Grafik drucken' korrigiert")
        sbText.AppendLine("- Programmfenster: 100%-Darstellung in Register korrigiert")
        sbText.AppendLine("- Programmfenster: Neue Funktion 'Alle speichern' um alle Grafiken auf einmal zu speichern")
        sbText.AppendLine("- Programmfenster: Online-Update um Komponenten erweitert (zusätzliche Zeile in Fenster)")
        sbText.AppendLine("- Programmfenster: Icons hizugefügt für 'Hilfe - Tastenkombinationen' und 'Hilfe - Online-Aktualisierung'")
        sbText.AppendLine("- Programmfenster: Changelog (Programmhistorie) kann direkt aufgerufen werden über 'Hilfe - Kurzinfo Programmhistorie'")
        sbText.AppendLine("- Register: Mehrfachmarkierung zum Speichern mehrerer Dateien implementiert (einzeln, Bereich, alle)")
        sbText.AppendLine("- Register löschen: Das aktuelle oder mehrere markierte Register mit Grafiken können über die Taste [Entf] gelöscht werden")
        sbText.AppendLine("- Screenshot: Beim Abbrechen eines Screenshots über die [ESC]-Taste wird keine Infomeldung mehr angezeigt")
        sbText.AppendLine("- Screenshot: Aktuelle Ausschnittgröße (BxH) in vergrößerter Vorschau bei Bereichsscreenshot korrigiert")
        sbText.AppendLine("- Datei öffnen: Beim Öffnen von Dateien über Button können mehrere Dateien gleichzeitig eingelesen werden")
        sbText.AppendLine("- Datei speichern: Der GIF-Export wird ueber eine zusaetzliche dll optimiert")
        sbText.AppendLine("- Datei speichern: GIF- und PNG-Grafiken kann beim Speichern eine transparente Farbe zugewiesen werden")
        sbText.AppendLine("- Datei speichern: Zum Speichern mehrerer Grafiken erweiterter Speichern-Dialog mit diversen Optionen")
        sbText.AppendLine("- Grafik anpassen: Neue Funktion => Bei Ausschnitt (horizontal/vertikal) kann jetzt eine Bruchkante integriert werden. Verschiedene Arten von Bruchkanten; konfigurierbar über separate Einstellungen.")
        sbText.AppendLine("- Datei drucken: Beim Ausdruck wird zu grosse Grafik automatisch auf Seitengröße angepasst (aber nicht vergrößert)")
        sbText.AppendLine("- Hilfe: Bei Start des Programms von einem Netzwerklaufwerk, wird die Hilfedatei in ein lokales Verzeichnis kopiert und von dort geöffnet (wegen Einschränkungen für chm-Dateien)")
        sbText.AppendLine("- Programm beenden: Beim Beenden werden Sicherungskopien von noch nicht gespeicherten Dateien angelegt. Diese können über neuen Menüpunkt unter 'Extras - Nicht gespeicherte Dateien öffnen...' wiederhergestellt werden.")
        sbText.AppendLine("- Programm beenden: Grosses Problem => Falls möglich wird eine erweiterte Fehlermeldung zur Problemlösung angezeigt. Für dieses Problem geändertes Fenster zur Anzeige größerer Texte.")
        sbText.AppendLine("")
        sbText.AppendLine("V0.5.1.8 (21.11.2010)")
        sbText.AppendLine("----------------------------------------------------------------")
        sbText.AppendLine("- Ausführung Screenshot: Überarbeitung der Meldung, falls bei Ablauf des Countdowns eine der Maustasten gedrückt wird. Es wird jetzt darauf hingewiesen, dass ein Screenshot bei gedrückter Maustaste erstellt werden kann, falls die Anzeige des Countdown-Fensters deaktiviert wurde.")
        sbText.AppendLine("- Datei speichern: Wird beim Öffnen des Dialogs zum Speichern der Grafik der Dateipfad nicht gefunden, wird automatisch nach Anzeige einer Meldung in das Verzeichnis 'Eigene Bilder' gewechselt.")
        sbText.AppendLine("")
        sbText.AppendLine("V0.5.1.7 (06.10.2010)")
        sbText.AppendLine("----------------------------------------------------------------")
        sbText.AppendLine("- Online-Update: Direkt-Downloadmöglichkeit des Archivs besteht immer, wenn eine Internetverbindung nach Prüfung zur Verfügung steht")
        sbText.AppendLine("- Programmfenster: Oberfläche wird an unterschiedliche DPI-Auflösungen des Bildschirms angepasst. ACHTUNG: Es wird empfohlen die Standard-DPI-Einstellung von 96 beizubehalten, da zur Zeit nicht alle Schriftdarstellungen und Dialogfenster angepasst werden.")
        sbText.AppendLine("")
        sbText.AppendLine("V0.5.1.6 (16.09.2010)")
        sbText.AppendLine("----------------------------------------------------------------")
        sbText.AppendLine("- Programmstart: Fehler in Kommandozeilenparametern werden abgefangen und Programmstart verhindert. Beispiel: Laufwerk oder Verzeichnispfad steht nicht zur Verfügung bzw. ist schreibgeschützt.")
        sbText.AppendLine("- Programmstart: Falls Programmverzeichnis schreibgeschützt und kein Parameter für separates Verzeichnis angegeben ist, wird Programmstart abgebrochen")
        sbText.AppendLine("- Online-Update: Falls Programmverzeichnis schreibgeschützt ist, wird Hinweis auf fehlende Berechtigungen angezeigt und Downloadmöglichkeit inaktiv gesetzt.")
        sbText.AppendLine("- Online-Update: Direkter Link im Fenster zu Downlad des Zip-Archivs der drei Komponenten")
        sbText.AppendLine("- Hilfe - Über: Zusätzliche Anzeige des Verzeichnisses, in dem Datei mit Einstellungen gespeichert wird")
        sbText.AppendLine("")
        sbText.AppendLine("V0.5.1.5 (01.09.2010)")
        sbText.AppendLine("----------------------------------------------------------------")
        sbText.AppendLine("- Datei öffnen: Unterstützung für Öffnen einer Datei aus Windows-Explorer über Kontextmenü und 'Öffnen mit' eingerichtet")
        sbText.AppendLine("- Datei öffnen: Datei kann per Drag & Drop auf Programm-Symbol (zum Beispiel auf Desktop) eingelesen werden. Programm wird automatisch gestartet und Grafik in erstes Register eingelesen.")
        sbText.AppendLine("- Datei öffnen: Datei kann per Drag & Drop auf Programm-Symbol (zum Beispiel auf Desktop) eingelesen werden. Programm wird automatisch gestartet und Grafik in erstes Register eingelesen.")
        sbText.AppendLine("- Programmstart ohne Datei mit Einstellungen: Mit 'Abbrechen' kann Programmstart verhindert werden.")
        sbText.AppendLine("")
        sbText.AppendLine("V0.5.1.4 (26.08.2010)")
        sbText.AppendLine("----------------------------------------------------------------")
        sbText.AppendLine("- Online-Aktualisierung: Erweiterung der Fehlermeldung bei nicht erfolgreicher Statusüberprüfung. Neue Schaltfläche links neben Infotext zur Anzeige der Originalfehlermeldung. Liegt im Internet eine neuere Version zum Download bereit, wird neben dem Update-Kontrollkästchen ein Info-Symbol eingeblendet. Durch Anklicken wird die Programmhistorie mit den aktuellsten Neuerungen als Text angezeigt (diese Datei; auch als Changelog bezeichnet).")
        sbText.AppendLine("- Speichern-Dialog: Manuellen Filter überarbeitet. Filter deaktiviert -> In Filtertext wird '*.*' eingetragen und Textfeld zur Eingabe deaktiviert")
        sbText.AppendLine("- Speichern-Dialog: Formatvorschau für alle Formate -> Originalgrafik kann mit linker Maustaste verschoben werden.")
        sbText.AppendLine("- CountDown-Fenster: Position wird innerhalb der Sitzung gespeichert, d.h. wenn Fenster während des Countdowns verschoben wird, ist die letzte Position beim nächsten Screenshot die neue Startposition des Fensters")
        sbText.AppendLine("")
        sbText.AppendLine("V0.5.1.3 (23.08.2010)")
        sbText.AppendLine("----------------------------------------------------------------")
        sbText.AppendLine("- Die erste bei www.screencapture.example veröffentlichte Version")
        frmHilfeText.txt_info.Text = sbText.ToString
        ' Show rather than ShowDialog, so the main window stays usable while the text is open.
        frmHilfeText.Show()
    End Sub

    ''' <summary>
    ''' Ermittelt, auf welchem Register gerade das Kontextmenü aufgerufen wird. Abhaengig von Zielobjekt (Vordergrundregister oder anderes markiertes Register) wird Kontextmenü aktiviert.
    ''' </summary>
    Private Sub cnm_Reg_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cnm_Reg.Opening

        Dim regNr As Int32
        ' farbe decides whether the editing, zoom and saving entries are shown; it stays True only
        ' when the menu belongs to the selected register.
        Dim farbe As Boolean = True
        regNr = tab_scr.SelectedIndex
        ' kontextMenue set means the menu was opened for the register in aktRegVorschau, which may
        ' differ from the selected one; editing entries are then hidden, and only switching,
        ' unmarking and deleting remain.
        If kontextMenue Then
            If regNr = aktRegVorschau Then
                cnm_Wechsel.Enabled = False
            End If
            farbe = False
            cnm_Wechsel.Enabled = True
            ' Unmarking is offered only for a bracketed register other than the selected one, e.g.
            ' caption "[004]" enables it and "004" does not.
            If regNr = aktRegVorschau Then
                cnm_MarkEntf.Enabled = False
            Else
                If tab_scr.TabPages(aktRegVorschau).Text.StartsWith("[") Then
                    cnm_MarkEntf.Enabled = True
                Else
                    cnm_MarkEntf.Enabled = False
                End If
            End If
            ' From here on, captions and checks refer to the register the menu was opened on.
            regNr = aktRegVorschau
        Else
            ' Without the flag the menu targets the selected register, where bringing it to the
            ' front or unmarking it has no effect, so both entries are disabled.
            cnm_Wechsel.Enabled = False
            cnm_MarkEntf.Enabled = False
        End If
        Dim aktReg As TabPage
        Dim aktDarst As Panel
        Dim aktPic As PictureBox
        Dim aktTitle As String = tab_scr.TabPages(regNr).Text
        ' Normalises the caption for the menu texts: "[007*]" becomes "007*" by dropping the first
        ' and last characters, then the "*" branch keeps the first three characters, giving "007".
        If aktTitle.StartsWith("[") Then
            aktTitle = aktTitle.Substring(1, aktTitle.Length - 2)
        End If

        ' The unmark entry is visible only in kontextMenue mode; its enabled state was set above.
        cnm_MarkEntf.Visible = Not farbe

        If aktTitle.EndsWith("*") Then
            aktTitle = aktTitle.Substring(0, 3)
        End If
        cnm_Mag.Visible = farbe
        cnm_Rhm.Visible = farbe
        cnm_Sep3.Visible = farbe
        cnm_BearbKopie.Visible = farbe
        cnm_BearbEinf.Visible = farbe
        cnm_BearbAussch.Visible = farbe
        cnm_Sep2.Visible = farbe
        cnm_Zoom.Visible = farbe
        cnm_ZEinpAkt.Visible = farbe
        cnm_CursorHannd.Visible = farbe
        cnm_Sep3.Visible = farbe
        cnm_Sep4.Visible = farbe
        cnm_Sep5.Visible = farbe
        cnm_SpUnter.Visible = farbe
        cnm_SpRhm.Visible = farbe

        ' The graphic-dependent entries start disabled and are re-enabled further down only when
        ' the target PictureBox holds an image.
        cnm_DelGraf.Enabled = False
        cnm_SpUnter.Enabled = False
        cnm_SpRhm.Enabled = False

        cnm_DelGraf.Text = "Grafik in Register '" & aktTitle & "' löschen"
        ' Register deletion is disabled for the last tab and for register 0, which is never
        ' removed; only its graphic can be cleared.
        If regNr = tab_scr.TabCount - 1 Or regNr <= 0 Then
            cnm_DelReg.Enabled = False
            cnm_DelReg.Text = "Register löschen"
        Else
            cnm_DelReg.Enabled = True
            cnm_DelReg.Text = "Register '" & aktTitle & "' löschen"
        End If
        ' A negative index means no tab is selected.
        If regNr = tab_scr.TabCount - 1 Or regNr < 0 Then
            cnm_Wechsel.Enabled = False
            cnm_Wechsel.Text = "Register in &Vordergrund"
        Else
            cnm_Wechsel.Text = "Register '" & aktTitle & "' in &Vordergrund"
        End If

        ' Leaves before the control lookup, because the last tab and a missing selection have no
        ' picture to test.
        If regNr = tab_scr.TabCount - 1 Or regNr < 0 Then
            Exit Sub
        End If

        ' The picture is reached by position: TabPage.Controls(0) must be the Panel and its
        ' Controls(0) the PictureBox.
        aktReg = tab_scr.TabPages(regNr)
        aktDarst = aktReg.Controls(0)
        aktPic = aktDarst.Controls(0)
        If aktPic.Image IsNot Nothing Then
            cnm_DelGraf.Enabled = True
            cnm_SpUnter.Enabled = True
            ' Wiederaktivierung des Menüpunktes, falls vergrößerte Vorschau inaktiv
            If objRb.Status = 2 Then
                cnm_SpRhm.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Kontextmenueintrag Wechsel (Click)
    ''' </summary>
    Private Sub cnm_Wechsel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_Wechsel.Click

        Dim regNr As Int32 = 0

        ' Acts only in kontextMenue mode, where selecting the tab brings the register from
        ' aktRegVorschau to the front; otherwise cnm_Reg_Opening has already disabled the entry.
        If kontextMenue Then
            regNr = aktRegVorschau
            Dim aktReg As TabPage
            aktReg = tab_scr.TabPages(regNr)
            tab_scr.SelectedTab = aktReg
        End If
    End Sub

    ''' <summary>
    ''' Kontextmenueintrag Neu (Click)
    ''' </summary>
    Private Sub cnm_Neu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_Neu.Click, mnu_DatNeuReg.Click

        ' auf letztes Register springen
        tab_scr.SelectedIndex = tab_scr.TabCount - 1
    End Sub

    ''' <summary>
    ''' Deletes the target register after confirmation, or only clears its graphic when the target
    ''' is register 0, which stays as the first register; the context-menu entry and the file-menu
    ''' entry both land here.
    ''' </summary>
    Private Sub cnm_DelReg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cnm_DelReg.Click, mnu_DatLoeschReg.Click

        Dim regNr As Integer = 0
        Dim aktReg As TabPage
        Dim aktPic As PictureBox
        Dim aktTitle As String
        ' With kontextMenue set, the target is aktRegVorschau and its PictureBox is found through
        ' the control tree; otherwise the target is the selected tab and the form's aktPic field.
        If kontextMenue Then
            regNr = aktRegVorschau
            Dim aktDarst As Panel
            aktReg = tab_scr.TabPages(aktRegVorschau)
            aktDarst = aktReg.Controls(0)
            aktPic = aktDarst.Controls(0)
        Else
            regNr = tab_scr.SelectedIndex
            aktReg = tab_scr.SelectedTab
            aktPic = Me.aktPic
        End If

        ' The last tab is never deleted.
        If regNr = tab_scr.TabCount - 1 Then
            Exit Sub
        End If

        ' Caption normalisation: "[012*]" gives "012", and this plain number is what
        ' undo_speichern receives and uses to find the register.
        aktTitle = aktReg.Text
        If aktTitle.StartsWith("[") Then
            aktTitle = aktTitle.Substring(1, aktTitle.Length - 2)
        End If
        If aktTitle.EndsWith("*") Then
            aktTitle = aktTitle.Substring(0, 3)
        End If
        ' erstes chronologisches Bild (Index "0")---------------------
        If regNr = 0 Then
            ' Register 0 without an image has nothing to delete, so no confirmation is shown.
            If aktPic.Image Is Nothing Then
                Exit Sub
            Else
                If MessageBox.Show("Grafik löschen?", "Löschen bestätigen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                    ' Recorded as undoID 1 (graphic deleted) rather than 0, because the tab itself
                    ' stays; this runs before the image is cleared so the image can still be saved
                    ' to a temporary file.
                    undo_speichern(1, aktTitle, aktPic.Image)
                    aktPic.Image = Nothing
                    ' Resets the register to its empty state: a hidden 30x30 picture, Tag NONE and
                    ' the plain caption "000", which also drops any "*" or brackets.
                    aktPic.Width = 30
                    aktPic.Height = 30
                    aktPic.Visible = False
                    tab_scr.TabPages(0).Tag = GrafikStatus.NONE
                    tab_scr.TabPages(0).Text = "000"
                    Menue_Toolbar_GrafikSteuerung(Nothing) ' Aufruf zum setzen von Menü- und Toolbarbuttons
                    ' Return skips the menu refresh at the end of the Else branch; answering No
                    ' leaves everything unchanged.
                    Return
                End If
            End If
        Else
            ' An empty register is removed without asking; undo_speichern gets Nothing, so no
            ' temporary file is written.
            If (aktPic.Image Is Nothing) Then
                undo_speichern(0, aktTitle, Nothing)
                tab_scr.TabPages.Remove(aktReg)
            Else
                Dim fragBild As DialogResult
                Dim antwortText As String = "Aktuelles Register '" & aktTitle & "' löschen?"
                ' The unsaved marker is tested on the raw caption, so both "012*" and "[012*]" get
                ' the longer warning.
                If aktReg.Text.EndsWith("*]") Or aktReg.Text.EndsWith("*") Then antwortText = "Aktuelles Register '" & aktTitle & "' mit noch nicht" & vbNewLine & "gespeicherter Grafik löschen?"
                fragBild = MessageBox.Show(antwortText, "Löschen bestätigen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If fragBild = Windows.Forms.DialogResult.Yes Then
                    ' Undo is recorded before Remove because undo_speichern finds the tab by its
                    ' caption number and reads its regInfo entry.
                    undo_speichern(0, aktTitle, aktPic.Image)
                    tab_scr.TabPages.Remove(aktReg)
                End If
            End If
            ' Runs after either answer, so the menus and toolbar reflect the current set of tabs.
            Menue_Toolbar_GrafikSteuerung(Nothing) ' Aufruf zum setzen von Menü- und Toolbarbuttons
        End If
    End Sub

    ''' <summary>
    ''' Kontextmenü-Eintrag zum Entfernen einer Markierung.
    ''' </summary>
    Private Sub cnm_MarkEntf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cnm_MarkEntf.Click
        ' Removes only the brackets and keeps any "*": "[005*]" becomes "005*". cnm_Reg_Opening
        ' enables this entry only for a bracketed register other than the selected one.
        Dim regText As String = tab_scr.TabPages(aktRegVorschau).Text
        If regText.StartsWith("[") Then
            regText = regText.Substring(1, regText.Length - 2)
            tab_scr.TabPages(aktRegVorschau).Text = regText
        End If
    End Sub

    ''' <summary>
    ''' Kontextmenü- und Dateimenü-Eintrag zur Mehrfachmarkierung aller Register
    ''' </summary>
    Private Sub cnm_MarkReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_MarkReg.Click, mnu_DatMarkAlle.Click

        ' Wraps the caption of each register that holds an image in brackets, e.g. "003*" becomes
        ' "[003*]"; registers without an image and registers already marked stay as they are.
        Dim modText As String = ""
        For Each regKnopf In tab_scr.TabPages
            modText = regKnopf.text
            ' An empty caption ends the whole handler, so tabs after it are not marked.
            If modText = "" Then Exit Sub
            ' Same control layout as elsewhere: the Panel is the tab's first control and the
            ' PictureBox is the Panel's first control.
            Dim aktPanel As Panel = regKnopf.Controls(0)
            Dim aktsc_aktPanel_pic As PictureBox = aktPanel.Controls(0)
            If aktsc_aktPanel_pic.Image Is Nothing Then
            Else
                If Not modText.StartsWith("[") Then
                    'echte Mehrfachselect hinzufügen
                    modText = "[" & modText & "]"
                    regKnopf.text = modText
                End If
            End If
        Next
    End Sub

#End Region

#Region "Register löschen & Alle speichern"

    ''' <summary>
    ''' Test, ob Registermarkierung vorhanden ist und  separates Array mit (nur) gewählten erstellen
    ''' </summary>
    Private Function Mehrfachmarkierung_vorhanden() As Boolean

        ' Fills regArrSaveImg, regArrSaveID and regArrSavePath as index-aligned lists, with one
        ' entry per marked register that has an image, in tab order; callers read the lists after
        ' this returns.
        Dim MehrfachmarkierungVorh As Boolean = False
        Dim regCount As Integer = 0
        Dim regAktText As String = ""
        ' The lists are cleared first so entries from an earlier call never mix in.
        regArrSaveImg.Clear()
        regArrSaveID.Clear()
        regArrSavePath.Clear()
        For Each regKnopf In tab_scr.TabPages
            regAktText = regKnopf.text
            ' An empty caption stops the scan.
            If regAktText = "" Then Exit For
            Dim aktPanel As Panel = regKnopf.Controls(0)
            Dim aktsc_aktPanel_pic As PictureBox = aktPanel.Controls(0)
            If aktsc_aktPanel_pic.Image Is Nothing Then
            Else
                If regAktText.StartsWith("[") Then
                    ' The caption is stored with its brackets, and the path is taken from
                    ' regInfo(3, ...) of the same register.
                    Dim index As Integer = regInfoIndex_Ermitteln(regKnopf)
                    regArrSaveImg.Add(aktsc_aktPanel_pic.Image)
                    regArrSaveID.Add(regAktText)
                    regArrSavePath.Add(regInfo(3, index))
                    regCount += 1
                End If
            End If
        Next
        ' True only for two or more marked registers; with exactly one, the lists still hold that
        ' entry but the result is False, and with none they are empty.
        If regCount > 1 Then
            MehrfachmarkierungVorh = True
        End If
        Return MehrfachmarkierungVorh
    End Function

    ''' <summary>
    ''' Clears the graphic of the target register but keeps the tab; the target is resolved the same
    ''' way as in cnm_DelReg_Click.
    ''' </summary>
    Private Sub cnm_DelGraf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cnm_DelGraf.Click

        Dim regNr As Integer = 0
        Dim aktReg As TabPage
        Dim fragBild As DialogResult
        Dim aktPic As PictureBox
        Dim aktTitle As String
        Dim messageText As String

        If kontextMenue Then
            regNr = aktRegVorschau
            Dim aktDarst As Panel
            aktReg = tab_scr.TabPages(aktRegVorschau)
            aktDarst = aktReg.Controls(0)
            aktPic = aktDarst.Controls(0)
        Else
            regNr = tab_scr.SelectedIndex
            aktReg = tab_scr.SelectedTab
            aktPic = Me.aktPic
        End If

        ' The last tab is skipped.
        If regNr = tab_scr.TabCount - 1 Then
            Exit Sub
        End If

        ' Without an image nothing happens and no question is asked.
        If aktPic.Image IsNot Nothing Then

            messageText = "Grafik löschen?"

            aktTitle = aktReg.Text
            If aktTitle.StartsWith("[") Then
                aktTitle = aktTitle.Substring(1, aktTitle.Length - 2)
            End If

            ' After the brackets are removed, a trailing "*" marks an unsaved graphic: the
            ' question changes and the title is cut to its three-digit number.
            If aktTitle.EndsWith("*") Then
                messageText = "Noch nicht gespeicherte Grafik löschen"
                aktTitle = aktTitle.Substring(0, 3)
            End If
            fragBild = MessageBox.Show(messageText, "Löschen bestätigen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If fragBild = Windows.Forms.DialogResult.Yes Then
                ' Undo is recorded first, while the image is still assigned and can be written to
                ' a temporary file.
                undo_speichern(1, aktTitle, aktPic.Image)
                aktPic.Image = Nothing
                aktPic.Width = 30
                aktPic.Height = 30
                aktPic.Visible = False
                aktReg.Tag = GrafikStatus.NONE
                ' The caption is rebuilt from the index rather than trimmed: regNr 7 gives "007",
                ' which also removes the brackets and the unsaved "*".
                aktReg.Text = regNr.ToString("000")
                Menue_Toolbar_GrafikSteuerung(Nothing) ' Aufruf zum setzen von Menü- und Toolbarbuttons

            End If
        End If
    End Sub

#End Region

#Region "Undo"
    ''' <summary>
    ''' Sichert alle Fälle von Undo (und Redo).
    ''' </summary>
    ''' <param name="undoID">0 = Register (Bild) gelöscht</param>
    ''' <param name="element">Registerbezeichnung</param>
    ''' <param name="img">Bild (Temporäres speichern nur bei Image nicht Nothing.)</param>
    Private Sub undo_speichern(ByVal undoID As Int32, ByVal element As String, ByVal img As Image)

        ' Builds one undo entry: the redo history is discarded, the image (if any) is written to a
        ' temporary file, and a cls_undo object plus a matching menu item are put at position 0 of
        ' undo and cnm_Undo. The oldest entry is dropped once the configured count is exceeded.
        ' undo and cnm_Undo are kept parallel, as are redo and cnm_Redo, so index i in one list
        ' belongs to index i in the other.
        Dim UndoRedoItem As ToolStripMenuItem
        Dim ContextItem As ToolStripMenuItem

        ' undoNr increases on every call, even if saving the image fails below, and is part of the
        ' temporary file name, so each entry gets its own file.
        undoNr = undoNr + 1 ' globale Zuweisung zum Hochzählen

        ' Kontextmenüpunkte bestimmen und ggf. entfernen
        Dim undoMAx As Int32
        Dim redoMax As Int32
        Dim i As Int32

        ' undoMAx is the last index before the new entry is added; -1 means the menu is empty.
        undoMAx = cnm_Undo.Items.Count - 1
        redoMax = cnm_Redo.Items.Count - 1

        ' Redo-Feld immer löschen
        If redoMax >= 0 Then
            ' A new action makes everything that could be redone invalid. The loop runs from the
            ' end so RemoveAt does not shift indexes still to be visited; each redo entry has its
            ' handlers detached and its temporary undo and redo files deleted.
            For i = redoMax To 0 Step -1
                UndoRedoItem = cnm_Redo.Items(i)
                RemoveHandler UndoRedoItem.MouseHover, AddressOf cnm_Redo_MouseHover
                RemoveHandler UndoRedoItem.Click, AddressOf cnm_Redo_ItemClicked
                cnm_Redo.Items.RemoveAt(i)
                Dim entferneRedoObj As cls_undo = redo(i)
                If entferneRedoObj.PfadTempUndo IsNot Nothing AndAlso File.Exists(entferneRedoObj.PfadTempUndo) Then File.Delete(entferneRedoObj.PfadTempUndo)
                If entferneRedoObj.PfadTempRedo IsNot Nothing AndAlso File.Exists(entferneRedoObj.PfadTempRedo) Then File.Delete(entferneRedoObj.PfadTempRedo)
                redo.RemoveAt(i)
            Next
            ' The refresh is called here only when the redo list had entries.
            undoRedo_Anzeige() ' Aufruf zum setzen von Menü- und Toolbarbuttons
        End If

        ' Undo hinzufügen

        ' Undo Kontextmenueintrag erstellen -----------------------------

        Dim bez As String = String.Empty
        Dim pfadTempUndo As String = String.Empty
        Dim elementRegi As String = String.Empty
        Dim elementPfad As String = String.Empty
        Dim entf As String = String.Empty

        ' falls * oder [*] vorhanden, entfernen
        If element.EndsWith("*") Then
            entf = "*"
            element = element.Substring(0, 3)
        ElseIf element.EndsWith("*]") Then
            entf = "*"
            element = element.Substring(1, 3)
        End If

        ' bez is the menu text describing the action; an undoID outside 0 to 18 leaves it empty.
        Select Case undoID
            Case 0 ' Register gelöscht
                bez = "Register '" & element & "' löschen"
            Case 1 ' Grafik aus Register <x> löschen
                bez = "Grafik in Register '" & element & "' löschen"
            Case 2 ' Grafik aus Register <x> ausschneiden ---> in Zwischenablage
                bez = "Grafik in Register '" & element & "' ausschneiden (-> Zwi.abl.)"
            Case 3 ' Grafik neu einfügen aus Zwischenablage (in vorh. Register)
                bez = "Grafik in Register '" & element & "' einfügen aus Zwi.abl. (in vorh. Register)"
            Case 4 ' Grafik neu einfügen aus Zwischenablage (in neues Register)
                bez = "Grafik in Register '" & element & "' einfügen aus Zwi.abl. (in neues Register)"
            Case 5 ' Grafik neu einfügen aus Datei (in vorh. Register)
                bez = "Grafik in Register '" & element & "' aus Datei einlesen (in vorh. Register)"
            Case 6 ' Grafik neu einfügen aus Datei (in neues Register)
                bez = "Grafik in Register '" & element & "' aus Datei einlesen (in neues Register)"
            Case 7 ' Zuschneiden (crop oder Auswahl)
                bez = "Grafik in Register '" & element & "' zugeschneiden (Crop)"
            Case 8 ' Zuschneiden in neues Register
                bez = "Grafik in Register '" & element & "' zugeschneiden (Crop - in neues Register)"
            Case 9 ' Grafik aus Register <x> horizontal ausschneiden
                bez = "Grafik in Register '" & element & "' horiz. ausschneiden"
            Case 10 ' Grafik aus Register <x> horizontal ausschneiden (in neues Register)
                bez = "Grafik in Register '" & element & "' horiz. ausschneiden (in neues Register)"
            Case 11 ' Grafik aus Register <x> vertikal ausschneiden
                bez = "Grafik in Register '" & element & "' vert. ausschneiden"
            Case 12 ' Grafik aus Register <x> vertikal ausschneiden (in neues Register)
                bez = "Grafik in Register '" & element & "' vert. ausschneiden (in neues Register)"
            Case 13 ' Grafik aus Register <x>
                bez = "Grafik in Register '" & element & "' skaliert übernehmen"
            Case 14 ' Grafik aus Register <x>
                bez = "Grafik in Register '" & element & "' skaliert übernehmen (in neues Register)"
            Case 15 ' Grafik aus Register <x>
                bez = "Grafik in Register '" & element & "' rotiert übernehmen"
            Case 16 ' Grafik aus Register <x>
                bez = "Grafik in Register '" & element & "' rotiert übernehmen (in neues Register)"
            Case 17 ' Grafik aus Register <x>
                bez = "Grafik in Register '" & element & "' einfügen aus Screenshot (in vorh. Register)"
            Case 18 ' Grafik aus Register <x>
                bez = "Grafik in Register '" & element & "' einfügen aus Screenshot (in neues Register)"
        End Select
        ' Only calls that pass an image get a temporary file; deleting an empty register passes
        ' Nothing and leaves pfadTempUndo empty.
        If img IsNot Nothing Then
            Try
                Dim fmtRaw As ImageFormat = img.RawFormat
                Dim fmtEnding As String = String.Empty
                Dim clsStd As New cls_std

                ' The file ending is derived from the image's own RawFormat.
                fmtEnding = clsStd.grafikFormat_alsKuerzel(fmtRaw, False)

                ' For example, prozessID 4120, undoNr 5 and element "007" give a file name
                ' starting with "4120_utmp_005_007" followed by the ending, placed under undoPfad
                ' and vtr. The process ID keeps the names of instances with different process IDs
                ' apart.
                pfadTempUndo = undoPfad & vtr & prozessID.ToString & "_utmp_" & undoNr.ToString("000") & "_" & element & fmtEnding
                img.Save(pfadTempUndo)
            Catch ex As Exception
                ' On failure a warning is shown and the method returns without creating an undo
                ' entry; by then the redo list is already cleared and undoNr already counted.
                Dim meldung As String = "Problem beim Speichern der temporären" & vl & "Datei zur Wiederherstellung über Undo" & vl2 & "Originalfehlermeldung:" & vl & ex.Message
                MessageBox.Show(meldung, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End Try
        End If
        ' The register is found by its number, so the tab must still exist when this runs; that is
        ' why callers record undo before removing a tab or clearing its image.
        Dim rIndex As Integer = registerIndex_aus_Bez(element)
        Dim regAkt As TabPage = tab_scr.TabPages(rIndex)
        Dim rInfoIdx As Int32 = regInfoIndex_Ermitteln(regAkt)
        elementRegi = regInfo(1, rInfoIdx)
        ' A path that is empty or starts with "Kein Dateiname" is stored as empty, so the undo
        ' entry carries only a usable file path.
        If regInfo(3, rInfoIdx).StartsWith("Kein Dateiname") Or regInfo(3, rInfoIdx) = "" Then
            elementPfad = ""
        Else
            elementPfad = regInfo(3, rInfoIdx)
        End If
        ' The redo temporary path starts as Nothing.
        Dim undoObj As New cls_undo(undoNr, undoID, element, bez, pfadTempUndo, Nothing, entf, elementRegi, elementPfad)
        ContextItem = New ToolStripMenuItem
        ContextItem.Text = undoObj.Beschreibung
        ' Tag holds the item's index as text; it is renumbered at the end of this method.
        ContextItem.Tag = "0"
        mnu_BearbRueckgaengig.ToolTipText = "Rückgängig: " & undoObj.Beschreibung
        ' Both branches put the item at the top, so the newest action is first in the menu and in
        ' the list.
        If undoMAx < 0 Then
            cnm_Undo.Items.Add(ContextItem)
        Else
            cnm_Undo.Items.Insert(0, ContextItem)
        End If
        ' Inserted at 0 like the menu item, which keeps undo and cnm_Undo parallel.
        undo.Insert(0, undoObj)
        ' Verankern der Handler
        AddHandler ContextItem.MouseHover, AddressOf cnm_Undo_MouseHover
        AddHandler ContextItem.Click, AddressOf cnm_Undo_ItemClicked
        undoMAx += 1 ' Anzahl Einträge erhöhen
        ' ältestes Item entfernen (aus Menue und Arraylist); falls max. erreicht
        Dim undoMaxOrd As Int32 = sett.UndoAnzahl - 1
        If undoMAx > undoMaxOrd Then
            Dim UndoMenuItem As ToolStripMenuItem = cnm_Undo.Items(undoMAx)
            RemoveHandler UndoMenuItem.MouseHover, AddressOf cnm_Undo_MouseHover
            RemoveHandler UndoMenuItem.Click, AddressOf cnm_Undo_ItemClicked
            Dim entferneUndoObj As cls_undo = undo(undoMAx)
            If entferneUndoObj.PfadTempUndo IsNot Nothing Then
                If File.Exists(entferneUndoObj.PfadTempUndo) Then
                    File.Delete(entferneUndoObj.PfadTempUndo)
                End If
            End If
            If entferneUndoObj.PfadTempRedo IsNot Nothing Then
                If File.Exists(entferneUndoObj.PfadTempRedo) Then
                    File.Delete(entferneUndoObj.PfadTempRedo)
                End If
            End If
            undo.RemoveAt(undoMAx)
            cnm_Undo.Items.Remove(UndoMenuItem)
        End If
        Dim undoMaxNew As Int32 = cnm_Undo.Items.Count - 1
        Dim k As Int32
        ' Each Tag is reset to the item's current index, because the insert at 0 shifted all older
        ' items down by one.
        For k = undoMaxNew To 0 Step -1
            ' Tags aktualisieren (Index)
            cnm_Undo.Items(k).Tag = k.ToString
        Next
        ' Updates the undo and redo menu and toolbar buttons after the change.
        undoRedo_Anzeige() ' Aufruf zum setzen von Menü- und Toolbarbuttons
    End Sub

#End Region


End Class
