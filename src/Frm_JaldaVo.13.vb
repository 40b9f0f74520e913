' Handles the changelog entry of the help menu and the tab context menu of the screenshot form.
' Each tab holds a panel whose first child is a PixelBox with the image. Tab texts follow one
' convention throughout: a three-digit number, a trailing "*" for an unsaved image and surrounding
' brackets for a tab marked for saving, while the last tab is reserved for inserting. The
' kontextMenue flag, raised outside these methods and lowered after the menu closes, decides
' together with aktRegVorschau whether the menu handlers act on a clicked preview tab or on the
' selected tab. Deleting tabs or images first calls Undo_speichern, which writes the old image to
' a temporary file, clears all redo entries and puts a new entry at the top of the undo menu and
' list.
Imports System.Drawing.Imaging

Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

#Region "Variablen"


    '---------------------------------------
    '--- Deklarationen für Array zur Speicherung der Infos zu zusätzlichen Registern ---
    '---------------------------------------------------------------------------------

    '--- Variablen Kontextmenü "Bildschirmausgabe()" ---
    '---------------------------------------------------

    '------------------------------
    '--- Rechenvariablen -------
#End Region

#Region "Controls"

#End Region

#End Region

#Region "Menü Hilfe"

    ''' <summary>
    ''' Builds the changelog text in a StringBuilder and shows it in an Frm_InfoText window reused
    ''' as a plain viewer: its Yes and No buttons are hidden and the cancel button is relabelled as
    ''' the only way to close it.
    ''' </summary>
    Private Sub Mnu_HilfeKurzinfo_Click(sender As Object, e As EventArgs) Handles mnu_HilfeKurzinfo.Click
        Dim inf As New Frm_InfoText With {.Width = 500, .StartPosition = FormStartPosition.CenterScreen, .Text = "Kurzinfo Programmhistorie (Changelog)"}
        inf.btn_Ja.Visible = False
        inf.btn_Nein.Visible = False
        inf.btn_Abbrechen.Text = "Schliessen"
        Dim sbInfotext As New System.Text.StringBuilder

        sbInfotext.AppendLine(" Programmhistorie 'JaldaVo.exe' (Stand 25.02.2024)")
        sbInfotext.AppendLine("================================================================")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.7.1.0 (25.02.2024) BETA")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("Aktualisierung auf .Net Framework 4.6")
        sbInfotext.AppendLine("Reduzierung Zeit zum Ausblenden des Countdown-Fensters von 0.4 auf 0.1")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.7.0.0 (18.01.2018) BETA")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("Grafikdarstellung eines Screenshots in Programmfenster verbessert: Ohne Antialiasing werden Pixel vergrößert. Unschärfe entfällt bei Zoom über 100%")
        sbInfotext.AppendLine("Bereichsscreenshot: Vorschaufenster kann in der Nähe des Cursors angezeigt werden. Umschaltung in Optionen !Ansicht' oder beim Screenshot durch Taste 'V'.")
        sbInfotext.AppendLine("Bereichsscreenshot: Cursor kann mit den Tasten verschoben werden. Punkt setzen durch 'Enter'-Taste oder Mausklick.")
        sbInfotext.AppendLine("Neuer Menüpunkt 'Extras - Bildschirme': Voranzeige der Bildschirmanordnung (BETA).")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.6.0.1 (04.06.2012)")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("- Programmfenster: Minimale Fenstergröße (Hauptfenster) verkleinertzu 430x370 Pixel")
        sbInfotext.AppendLine("- Programmfenster: Schreibfehler in ToolTipp für 'Grafik drucken' korrigiert")
        sbInfotext.AppendLine("- Programmfenster: 100%-Darstellung in Register korrigiert")
        sbInfotext.AppendLine("- Programmfenster: Neue Funktion 'Alle speichern' um alle Grafiken auf einmal zu speichern")
        sbInfotext.AppendLine("- Programmfenster: Online-Update um Komponenten erweitert (zusätzliche Zeile in Fenster)")
        sbInfotext.AppendLine("- Programmfenster: Icons hizugefügt für 'Hilfe - Tastenkombinationen' und 'Hilfe - Online-Aktualisierung'")
        sbInfotext.AppendLine("- Programmfenster: Changelog (Programmhistorie) kann direkt aufgerufen werden über 'Hilfe - Kurzinfo Programmhistorie'")
        sbInfotext.AppendLine("- Register: Mehrfachmarkierung zum Speichern mehrerer Dateien implementiert (einzeln, Bereich, alle)")
        sbInfotext.AppendLine("- Register löschen: Das aktuelle oder mehrere markierte Register mit Grafiken können über die Taste [Entf] gelöscht werden")
        sbInfotext.AppendLine("- Screenshot: Beim Abbrechen eines Screenshots über die [ESC]-Taste wird keine Infomeldung mehr angezeigt")
        sbInfotext.AppendLine("- Screenshot: Aktuelle Ausschnittgröße (BxH) in vergrößerter Vorschau bei Bereichsscreenshot korrigiert")
        sbInfotext.AppendLine("- Datei öffnen: Beim Öffnen von Dateien über Button können mehrere Dateien gleichzeitig eingelesen werden")
        sbInfotext.AppendLine("- Datei speichern: Der GIF-Export wird ueber eine zusaetzliche dll optimiert")
        sbInfotext.AppendLine("- Datei speichern: GIF- und PNG-Grafiken kann beim Speichern eine transparente Farbe zugewiesen werden")
        sbInfotext.AppendLine("- Datei speichern: Zum Speichern mehrerer Grafiken erweiterter Speichern-Dialog mit diversen Optionen")
        sbInfotext.AppendLine("- Grafik anpassen: Neue Funktion => Bei Ausschnitt (horizontal/vertikal) kann jetzt eine Bruchkante integriert werden. Verschiedene Arten von Bruchkanten; konfigurierbar über separate Einstellungen.")
        sbInfotext.AppendLine("- Datei drucken: Beim Ausdruck wird zu grosse Grafik automatisch auf Seitengröße angepasst (aber nicht vergrößert)")
        sbInfotext.AppendLine("- Hilfe: Bei Start des Programms von einem Netzwerklaufwerk, wird die Hilfedatei in ein lokales Verzeichnis kopiert und von dort geöffnet (wegen Einschränkungen für chm-Dateien)")
        sbInfotext.AppendLine("- Programm beenden: Beim Beenden werden Sicherungskopien von noch nicht gespeicherten Dateien angelegt. Diese können über neuen Menüpunkt unter 'Extras - Nicht gespeicherte Dateien öffnen...' wiederhergestellt werden.")
        sbInfotext.AppendLine("- Programm beenden: Grosses Problem => Falls möglich wird eine erweiterte Fehlermeldung zur Problemlösung angezeigt. Für dieses Problem geändertes Fenster zur Anzeige größerer Texte.")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.5.1.8 (21.11.2010)")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("- Ausführung Screenshot: Überarbeitung der Meldung, falls bei Ablauf des Countdowns eine der Maustasten gedrückt wird. Es wird jetzt darauf hingewiesen, dass ein Screenshot bei gedrückter Maustaste erstellt werden kann, falls die Anzeige des Countdown-Fensters deaktiviert wurde.")
        sbInfotext.AppendLine("- Datei speichern: Wird beim Öffnen des Dialogs zum Speichern der Grafik der Dateipfad nicht gefunden, wird automatisch nach Anzeige einer Meldung in das Verzeichnis 'Eigene Bilder' gewechselt.")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.5.1.7 (06.10.2010)")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("- Online-Update: Direkt-Downloadmöglichkeit des Archivs besteht immer, wenn eine Internetverbindung nach Prüfung zur Verfügung steht")
        sbInfotext.AppendLine("- Programmfenster: Oberfläche wird an unterschiedliche DPI-Auflösungen des Bildschirms angepasst. ACHTUNG: Es wird empfohlen die Standard-DPI-Einstellung von 96 beizubehalten, da zur Zeit nicht alle Schriftdarstellungen und Dialogfenster angepasst werden.")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.5.1.6 (16.09.2010)")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("- Programmstart: Fehler in Kommandozeilenparametern werden abgefangen und Programmstart verhindert. Beispiel: Laufwerk oder Verzeichnispfad steht nicht zur Verfügung bzw. ist schreibgeschützt.")
        sbInfotext.AppendLine("- Programmstart: Falls Programmverzeichnis schreibgeschützt und kein Parameter für separates Verzeichnis angegeben ist, wird Programmstart abgebrochen")
        sbInfotext.AppendLine("- Online-Update: Falls Programmverzeichnis schreibgeschützt ist, wird Hinweis auf fehlende Berechtigungen angezeigt und Downloadmöglichkeit inaktiv gesetzt.")
        sbInfotext.AppendLine("- Online-Update: Direkter Link im Fenster zu Downlad des Zip-Archivs der drei Komponenten")
        sbInfotext.AppendLine("- Hilfe - Über: Zusätzliche Anzeige des Verzeichnisses, in dem Datei mit Einstellungen gespeichert wird")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.5.1.5 (01.09.2010)")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("- Datei öffnen: Unterstützung für Öffnen einer Datei aus Windows-Explorer über Kontextmenü und 'Öffnen mit' eingerichtet")
        sbInfotext.AppendLine("- Datei öffnen: Datei kann per Drag & Drop auf Programm-Symbol (zum Beispiel auf Desktop) eingelesen werden. Programm wird automatisch gestartet und Grafik in erstes Register eingelesen.")
        sbInfotext.AppendLine("- Datei öffnen: Datei kann per Drag & Drop auf Programm-Symbol (zum Beispiel auf Desktop) eingelesen werden. Programm wird automatisch gestartet und Grafik in erstes Register eingelesen.")
        sbInfotext.AppendLine("- Programmstart ohne Datei mit Einstellungen: Mit 'Abbrechen' kann Programmstart verhindert werden.")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.5.1.4 (26.08.2010)")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("- Online-Aktualisierung: Erweiterung der Fehlermeldung bei nicht erfolgreicher Statusüberprüfung. Neue Schaltfläche links neben Infotext zur Anzeige der Originalfehlermeldung. Liegt im Internet eine neuere Version zum Download bereit, wird neben dem Update-Kontrollkästchen ein Info-Symbol eingeblendet. Durch Anklicken wird die Programmhistorie mit den aktuellsten Neuerungen als Text angezeigt (diese Datei; auch als Changelog bezeichnet).")
        sbInfotext.AppendLine("- Speichern-Dialog: Manuellen Filter überarbeitet. Filter deaktiviert -> In Filtertext wird '*.*' eingetragen und Textfeld zur Eingabe deaktiviert")
        sbInfotext.AppendLine("- Speichern-Dialog: Formatvorschau für alle Formate -> Originalgrafik kann mit linker Maustaste verschoben werden.")
        sbInfotext.AppendLine("- CountDown-Fenster: Position wird innerhalb der Sitzung gespeichert, d.h. wenn Fenster während des Countdowns verschoben wird, ist die letzte Position beim nächsten Screenshot die neue Startposition des Fensters")
        sbInfotext.AppendLine(String.Empty)

        sbInfotext.AppendLine("V0.5.1.3 (23.08.2010)")
        sbInfotext.AppendLine("----------------------------------------------------------------")
        sbInfotext.AppendLine("- Die erste bei www.programmseite.example veröffentlichte Version")

        inf.txt_info.Text = sbInfotext.ToString

        ' Show opens the window without blocking, so the main form stays usable, and each click
        ' creates another independent changelog window.
        inf.Show()
    End Sub

#End Region

#Region "Kontextmenü Bildschirmausgabe()"

    ''' <summary>
    ''' Reconfigures the tab context menu each time it opens. In preview mode (kontextMenue set)
    ''' only the tab-specific items are shown and they refer to the clicked preview tab
    ''' aktRegVorschau; otherwise the general items are shown and everything refers to the selected
    ''' tab.
    ''' </summary>
    Private Sub Cnm_Reg_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cnm_Reg.Opening
        Dim nurControls As Boolean = True       'nur allgemeine Controls zeigen, die für alle Register einheitlich sind
        Dim nr As Int32 = tab_scr.SelectedIndex 'Nummer des aktuell gewählten Registers
        Dim regBez As String

        ' When the menu was opened on a preview, the flag stays set until the menu has closed and
        ' nr is redirected to that tab, so the labels and checks below refer to the clicked tab
        ' rather than the selected one.
        If kontextMenue Then        'Kontext-Menü zur Bildschirmausgabe
            ' Preview mode hides the general items further down and shows the unmark item instead.
            nurControls = False
            'aktive Controls freigeben, außer für das aktuelle Register
            cnm_Wechsel.Enabled = (nr <> aktRegVorschau)
            'Check ob zugewiesenes Register markiert werden kann
            If nr = aktRegVorschau Then        'aktuelles Register angeklickt
                ' Unmarking is offered only for a tab other than the selected one, and only if its
                ' text is bracketed.
                cnm_MarkEntf.Enabled = False
            Else                                'anderes Register angeklickt
                'Kontrolle, ob Register markiert ist
                If tab_scr.TabPages(aktRegVorschau).Text.StartsWith("[") Then
                    cnm_MarkEntf.Enabled = True
                Else
                    cnm_MarkEntf.Enabled = False
                End If
            End If

            ' From here on nr points to the clicked tab, so the labels, the delete rules and the
            ' image check below all use it.
            nr = aktRegVorschau
        Else
            ' Outside preview mode there is no other tab to switch to or unmark, so both items
            ' stay disabled.
            cnm_Wechsel.Enabled = False
            cnm_MarkEntf.Enabled = False
        End If

        ' Reduces the tab text to its bare number for the labels: "[007*]" loses its brackets to
        ' "007*" and then its star to "007". The star step keeps the first three characters, so it
        ' relies on three-digit numbers.
        regBez = tab_scr.TabPages(nr).Text
        If regBez.StartsWith("[") Then regBez = regBez.Substring(1, regBez.Length - 2)

        ' The unmark item is visible only in preview mode; its enabled state was already set
        ' above.
        cnm_MarkEntf.Visible = Not nurControls
        If regBez.EndsWith("*") Then regBez = regBez.Substring(0, 3)

        'allgemeine Controls
        cnm_Mag.Visible = nurControls
        cnm_Rhm.Visible = nurControls
        cnm_Sep3.Visible = nurControls
        cnm_BearbKopie.Visible = nurControls
        cnm_BearbEinf.Visible = nurControls
        cnm_BearbAussch.Visible = nurControls
        cnm_Sep2.Visible = nurControls
        cnm_Zoom.Visible = nurControls
        cnm_ZEinpAkt.Visible = nurControls
        cnm_CursorHannd.Visible = nurControls
        cnm_Sep3.Visible = nurControls
        cnm_Sep4.Visible = nurControls
        cnm_Sep5.Visible = nurControls
        cnm_SpUnter.Visible = nurControls
        cnm_SpRhm.Visible = nurControls

        'Konfiguration der besonderen Controls
        'nach Status der Grafik
        cnm_DelGraf.Enabled = False
        ' Items that need an image start disabled and are enabled at the end only when the tab's
        ' PixelBox holds an image.
        cnm_SpUnter.Enabled = False
        cnm_SpRhm.Enabled = False
        cnm_DelGraf.Text = "Grafik in Register '" & regBez & "' löschen"

        ' The last tab is only for inserting and the first tab can never be removed, so deleting
        ' is blocked for both, and the "<= 0" also covers a negative index. Example: with 4 tabs,
        ' only indices 1 and 2 can be deleted.
        If (nr = tab_scr.TabCount - 1) Or nr <= 0 Then 'bei letztem (nur zum Einfügen) und 1. Register (nicht löschbar)
            cnm_DelReg.Enabled = False
            cnm_DelReg.Text = "Register löschen"
        Else
            cnm_DelReg.Enabled = True
            cnm_DelReg.Text = "Register '" & regBez & "' löschen"
        End If

        ' Unlike deletion, bringing the first tab to the front is allowed, so only the insert tab
        ' and a negative index disable it here; in preview mode, for the already selected tab the
        ' item stays disabled from above, since this Else only changes its text.
        If (nr = tab_scr.TabCount - 1) Or (nr < 0) Then 'bei letztem (nur zum Einfügen
            cnm_Wechsel.Enabled = False
            cnm_Wechsel.Text = "Register in &Vordergrund"
        Else
            cnm_Wechsel.Text = "Register '" & regBez & "' in &Vordergrund"
        End If

        ' Reading the PixelBox needs a real tab with content, so the insert tab and a negative
        ' index are skipped and the image items stay disabled.
        If (nr <> tab_scr.TabCount - 1) And nr >= 0 Then
            'Nicht beim letzten Register oder Aufruf außerhalb des Registers
            Dim picBox As PixelBox = tab_scr.TabPages(nr).Controls(0).Controls(0)
            If picBox.Image IsNot Nothing Then
                cnm_DelGraf.Enabled = True
                cnm_SpUnter.Enabled = True
                ' The cnm_SpRhm item additionally needs objRb.Status to be 2.
                If objRb.Status = 2 Then
                    cnm_SpRhm.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag directly here could happen before the chosen item's click handler has read
    ''' it. BeginInvoke posts the reset to the message queue, so it runs only after the current
    ''' event processing, and an item picked on a preview still sees kontextMenue set.
    ''' </summary>
    Private Sub Cnm_Reg_Closed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs) Handles cnm_Reg.Closed
        'Flag erst nach Abarbeitung der Klick-Ereignisse zurücksetzen
        BeginInvoke(New MethodInvoker(Sub() kontextMenue = False))
    End Sub

    ''' <summary>
    ''' Only acts in preview mode, where selecting the clicked tab makes it the current one. Outside
    ''' preview mode nothing happens, matching the item being disabled by Cnm_Reg_Opening in that
    ''' case.
    ''' </summary>
    Private Sub Cnm_Wechsel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_Wechsel.Click
        'Wechsel zum angeklickten Register als neues aktuelles Register

        Dim regNr As Int32 = 0

        If kontextMenue Then    'Einsprung über Kontextmenü --> Register festlegen
            regNr = aktRegVorschau
            Dim regPicTab As TabPage = tab_scr.TabPages(regNr)
            tab_scr.SelectedTab = regPicTab
        End If

    End Sub

    ''' <summary>
    ''' Shared by the context menu and the file menu; both only select the last tab, the one
    ''' reserved for inserting, and no tab is created in this method.
    ''' </summary>
    Private Sub Cnm_Neu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_Neu.Click, mnu_DatNeuReg.Click
        tab_scr.SelectedIndex = tab_scr.TabCount - 1
    End Sub

    ''' <summary>
    ''' Deletes a tab chosen either from its preview (kontextMenue set) or as the selected tab. The
    ''' first tab is never removed; only its image is cleared. Other tabs are removed completely,
    ''' with a confirmation only if they hold an image, and the insert tab is left untouched.
    ''' </summary>
    Private Sub Cnm_DelReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_DelReg.Click

        Dim regNr As Int32 = 0          'Nummer des aktuellen Registers
        Dim regPic As TabPage           'Verweis auf Register
        Dim regBoxen As PixelBox        'Verweis auf Grafik im Register
        Dim regBez As String            'Bezeichnung des Registers

        ' In preview mode the PixelBox is read from the tab's panel; otherwise aktPic is taken as
        ' the image holder.
        If kontextMenue Then    'Einsprung über Kontextmenü --> Register festlegen
            regNr = aktRegVorschau
            regPic = tab_scr.TabPages(aktRegVorschau)
            regBoxen = regPic.Controls(0).Controls(0)
        Else
            regNr = tab_scr.SelectedIndex
            regPic = tab_scr.SelectedTab
            regBoxen = aktPic
        End If

        'Check, ob auf das letzte Register mit + gestanden wird
        'Dann kann es nicht gelöscht werden
        If regNr <> tab_scr.TabCount - 1 Then

            ' Same reduction to the bare number as in the menu, e.g. "[012*]" becomes "012", which
            ' Undo_speichern and the dialog texts use.
            regBez = regPic.Text
            If regBez.StartsWith("[") Then regBez = regBez.Substring(1, regBez.Length - 2)
            If regBez.EndsWith("*") Then regBez = regBez.Substring(0, 3)

            ' The first tab is fixed: with an image it asks and clears only the image; without one
            ' nothing happens at all.
            If regNr = 0 Then
                'Beim 1. Register => Nur Grafik oder wenn keine Grafik vorhanden Infoausgabe

                If regBoxen.Image IsNot Nothing Then
                    Dim msgbRes As DialogResult
                    'Meldung, ob Bild wirklich gelöscht werden soll
                    msgbRes = MessageBox.Show("Grafik löschen?", "Löschen bestätigen", MessageBoxButtons.YesNo, _
                                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    ' Only Yes clears the image. Undo_speichern runs first because it writes the
                    ' still-present image to a temporary file and looks the tab up by its number.
                    If msgbRes = Windows.Forms.DialogResult.Yes Then
                        'Wenn ja, dann das Bild aus der Grafikfläche entfernen
                        Undo_speichern(1, regBez, regBoxen.Image)

                        ' Clearing instead of removing: the empty PixelBox is shrunk to 30 by 30
                        ' pixels and hidden, and the tab text is reset to "000", dropping any
                        ' brackets or star.
                        regBoxen.Image = Nothing
                        regBoxen.Width = 30
                        regBoxen.Height = 30
                        regBoxen.Visible = False

                        'Status auf unbearbeitet setzen
                        tab_scr.TabPages(0).Tag = GrafikStatus.NONE
                        tab_scr.TabPages(0).Text = "000"

                        Menue_Toolbar_GrafikSteuerung(Nothing)
                    End If
                End If

            Else    'Bei zusätzlichen Registern die gesamte Seite löschen

                ' An empty tab is removed without asking. Undo_speichern gets Nothing as image, so
                ' no temporary file is written, and it is called before Remove because it finds
                ' the tab by its number.
                If regBoxen.Image Is Nothing Then
                    Undo_speichern(0, regBez, Nothing)
                    tab_scr.TabPages.Remove(regPic)
                    ' Windows selects the first tab when the selected page is removed; Mono keeps
                    ' the index, which then points at the next page, and raises no event.
                    tab_scr.SelectedIndex = 0
                Else
                    'Bestätigung falls Grafik vorhanden ist
                    Dim txt_msg As String = "Aktuelles Register '" & regBez & "' löschen?"
                    ' A text ending in "*]" or "*" is a tab with an unsaved image, which gets the
                    ' stronger warning.
                    If regPic.Text.EndsWith("*]") Or regPic.Text.EndsWith("*") Then _
                        txt_msg = "Aktuelles Register '" & regBez & "' mit noch nicht" & vbCrLf & "gespeicherter Grafik löschen?"

                    Dim msgbRes As DialogResult
                    'Meldung, ob Bild wirklich gelöscht werden soll
                    msgbRes = MessageBox.Show(txt_msg, "Löschen bestätigen", MessageBoxButtons.YesNo, _
                                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    ' Yes records the undo entry while the tab and its image still exist, then
                    ' removes the tab.
                    If msgbRes = Windows.Forms.DialogResult.Yes Then
                        'Wenn ja, dann das Register löschen

                        'nur unkritische Registerinfos anpassen

                        Undo_speichern(0, regBez, regBoxen.Image)

                        tab_scr.TabPages.Remove(regPic)
                        ' As in the empty case, the first tab is selected after removal.
                        tab_scr.SelectedIndex = 0
                    End If
                End If
                ' Runs for every non-first tab, also when the user answered No, whereas the
                ' first-tab branch calls it only after an image was cleared.
                Menue_Toolbar_GrafikSteuerung(Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unmarks the clicked preview tab by stripping its first and last character, so "[007*]"
    ''' becomes "007*" and keeps its unsaved star; a tab without a leading bracket is left
    ''' unchanged.
    ''' </summary>
    Private Sub Cnm_MarkEntf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_MarkEntf.Click
        If tab_scr.TabPages(aktRegVorschau).Text.StartsWith("[") Then
            Dim reg As String = tab_scr.TabPages(aktRegVorschau).Text
            reg = reg.Substring(1, reg.Length - 2)
            tab_scr.TabPages(aktRegVorschau).Text = reg
        End If

    End Sub

    ''' <summary>
    ''' Marks every tab that holds an image by wrapping its text in brackets, e.g. "003*" becomes
    ''' "[003*]"; tabs already bracketed and tabs without an image stay as they are.
    ''' </summary>
    Private Sub Cnm_MarkReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_MarkReg.Click, mnu_DatMarkAlle.Click
        'Markieren aller Register zum Speichern mit Text in eckigen Klammern
        Dim regText As String = String.Empty

        ' The tabs are read late bound as Object, so text and Controls are resolved at run time.
        For Each reiter As Object In tab_scr.TabPages
            regText = reiter.text

            ' The loop ends at the first tab with empty text, taken as the insert tab; Exit Sub
            ' ends the method there, as nothing follows the loop.
            If regText = String.Empty Then Exit Sub 'Letztes Register erreicht --> keine weitere Verarbeitung
            ' The PixelBox sits as the first child of the panel that is the first child of each
            ' tab.
            Dim grafik As PixelBox = CType(CType(reiter.Controls(0), Panel).Controls(0), PixelBox)

            If grafik.Image IsNot Nothing Then  'Check ob Grafik vorhanden
                If Not regText.StartsWith("[") Then 'Check ob Register bereits markiert ist
                    regText = "[" & regText & "]"
                    reiter.text = regText
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Collects every marked tab with an image into regArrSaveImg, regArrSaveID and regArrSavePath
    ''' in tab order, so the same index in all three refers to one tab. The lists are refilled on
    ''' each call, also when the result is False, so with one marked tab they hold that single
    ''' entry.
    ''' </summary>
    Private Function Mehrfachmarkierung_vorhanden() As Boolean
        'Liefert true, falls mindestens zwei Register mit Grafik markiert sind

        Dim ret As Boolean = False 'Rückgabewert
        Dim anzMarkiert As Integer = 0
        Dim regText As String = String.Empty

        'Zuweisung jetzt vollständig ins globale Array (wegen Speichern-Dialog)
        '   Array dient Datenübergabe zwischen Programmfenster und Speichern-Dialog
        regArrSaveImg.Clear()
        ' All three lists are cleared together at the start, so they never mix entries from an
        ' earlier call and stay the same length.
        regArrSaveID.Clear()
        regArrSavePath.Clear()

        For Each reiter As Object In tab_scr.TabPages
            regText = reiter.text

            If regText = String.Empty Then Exit For 'Letztes Register erreicht --> keine weitere Verarbeitung
            Dim grafik As PixelBox = CType(CType(reiter.Controls(0), Panel).Controls(0), PixelBox)

            If grafik.Image IsNot Nothing Then  'Check ob Grafik vorhanden
                If regText.StartsWith("[") Then 'Check ob Register markiert ist
                    Dim indexInfo As Integer = RegInfoIndex_Ermitteln(reiter)

                    'Bereitstellen der Infos im Array
                    regArrSaveImg.Add(grafik.Image)
                    ' The stored ID is the full tab text with brackets and star, e.g. "[002*]",
                    ' and the path is column 3 of regInfo for that tab, found through
                    ' RegInfoIndex_Ermitteln.
                    regArrSaveID.Add(regText)
                    regArrSavePath.Add(regInfo(3, indexInfo))

                    anzMarkiert += 1
                End If
            End If
        Next
        ' Example: tabs "[000]", "001" and "[002*]", all with images, give two entries and True;
        ' with only "[000]" marked, one entry and False.
        If anzMarkiert > 1 Then ret = True

        Return ret
    End Function

    ''' <summary>
    ''' Clears the image of the clicked preview tab or of the selected tab after asking; unlike
    ''' Cnm_DelReg_Click, the tab itself always stays, including every tab but the insert tab.
    ''' </summary>
    Private Sub Cnm_DelGraf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnm_DelGraf.Click
        Dim aktReg As Int32 = 0          'Nummer des aktuellen Registers
        Dim regPic As TabPage           'Verweis auf Register
        Dim regBoxen As PixelBox        'Verweis auf Grafik im Register

        If kontextMenue Then
            aktReg = aktRegVorschau
            regPic = tab_scr.TabPages(aktRegVorschau)
            regBoxen = regPic.Controls(0).Controls(0)
        Else
            aktReg = tab_scr.SelectedIndex
            regPic = tab_scr.SelectedTab
            regBoxen = aktPic
        End If

        'Check, ob auf das letzte Register mit + gestanden wird
        'Dann kann es nicht gelöscht werden
        If aktReg <> tab_scr.TabCount - 1 Then

            'Check, ob ein Bild vorhanden ist
            'Und wenn ja, Meldung, ob Bild wirklich gelöscht werden soll
            If regBoxen.Image IsNot Nothing Then
                Dim msgbRes As DialogResult
                Dim txt_msgBox As String = "Grafik löschen?"
                Dim regBez As String = regPic.Text  'Originalbezeichnung
                If regBez.StartsWith("[") Then regBez = regBez.Substring(1, regBez.Length - 2) '[] entfernen
                ' An unsaved tab gets a different question and, as in the other handlers, keeps
                ' only its first three characters as its number.
                If regBez.EndsWith("*") Then
                    txt_msgBox = "Noch nicht gespeicherte Grafik löschen"
                    regBez = regBez.Substring(0, 3)
                End If

                msgbRes = MessageBox.Show(txt_msgBox, "Löschen bestätigen", MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                ' Undo_speichern must run while regBoxen.Image is still set, since it writes that
                ' image to the temporary file used for restoring.
                If msgbRes = Windows.Forms.DialogResult.Yes Then
                    'Wenn ja, dann das Bild aus der Grafikfläche entfernen
                    Undo_speichern(1, regBez, regBoxen.Image)

                    ' The empty PixelBox is shrunk to 30 by 30 pixels and hidden, the same state
                    ' the first tab gets in Cnm_DelReg_Click.
                    regBoxen.Image = Nothing
                    regBoxen.Width = 30
                    regBoxen.Height = 30
                    regBoxen.Visible = False

                    'Status auf unbearbeitet setzen
                    regPic.Tag = GrafikStatus.NONE
                    ' The tab keeps its own number without brackets and star, so it is unmarked
                    ' and counts as saved. For example, "[007*]" becomes "007".
                    regPic.Text = regBez

                    Menue_Toolbar_GrafikSteuerung(Nothing)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records one undoable step: numbers it with undoNr, drops all redo entries and their
    ''' temporary files, saves img (if given) to a temporary file, and puts a Cls_undo at index 0 of
    ''' the undo list and of the cnm_Undo menu, so menu item i matches undo(i). element may be the
    ''' tab text in any of its forms; undoID picks the description text for values 0 to 18.
    ''' </summary>
    Private Sub Undo_speichern(ByVal undoID As Integer, ByVal element As String, ByVal img As Image)
        Dim undoAnz, redoAnz As Int32
        Dim op, pathUndo, sternKennung, pathKopfUndo, pathKopfText As String
        Dim regPic As TabPage
        Dim regNr As Int32
        Dim undoInfo As Cls_undo
        Dim tsmi As ToolStripMenuItem

        ' undoNr grows with every call, also when saving the temporary file fails below, so each
        ' call gets a new number for its temporary file name.
        undoNr += 1

        ' Both counts are the index of the last menu item, -1 for an empty menu.
        undoAnz = cnm_Undo.Items.Count - 1
        redoAnz = cnm_Redo.Items.Count - 1

        'falls noch Einträge in Redo vorhanden sind löschen
        If redoAnz >= 0 Then
            ' Redo entries are removed from the end backwards so the remaining indices stay valid;
            ' redo(ri) belongs to the menu item at the same index, and both temporary files of
            ' each entry are deleted if they exist.
            For ri As Integer = redoAnz To 0 Step -1
                With cnm_Redo
                    Dim lo As ToolStripMenuItem = .Items(ri)
                    RemoveHandler lo.MouseHover, AddressOf Cnm_Redo_MouseHover
                    RemoveHandler lo.Click, AddressOf Cnm_Redo_ItemClicked
                    .Items.RemoveAt(ri)
                    Dim redoInfo As Cls_undo = redo(ri)
                    If redoInfo.PfadTempUndo IsNot Nothing AndAlso IO.File.Exists(redoInfo.PfadTempUndo) Then IO.File.Delete(redoInfo.PfadTempUndo)
                    If redoInfo.PfadTempRedo IsNot Nothing AndAlso IO.File.Exists(redoInfo.PfadTempRedo) Then IO.File.Delete(redoInfo.PfadTempRedo)
                    redo.RemoveAt(ri)
                End With
            Next
            'Buttons aktivieren / deaktivieren
            UndoRedo_Anzeige()
        End If

        'Infos zum Undo-Kopftext zusammenstellen
        op = String.Empty
        pathUndo = String.Empty
        sternKennung = String.Empty
        pathKopfUndo = String.Empty
        pathKopfText = String.Empty

        ' Normalises the tab name to its three digits and remembers the unsaved star. "007*" gives
        ' "007" with "*", the marked form "[007*]" gives "007" with "*" and "[007]" gives "007".
        ' "[007*]" ends in "]", so only the first ElseIf branch catches it.
        If element.EndsWith("*") Then
            sternKennung = "*"
            element = element.Substring(0, 3)
        ElseIf element.EndsWith("*]") Then
            sternKennung = "*"
            element = element.Substring(1, 3)
        ElseIf element.StartsWith("[") Then
            element = element.Substring(1, 3)
        End If

        ' An undoID outside 0 to 18 leaves op as an empty string.
        Select Case undoID
            Case 0 : op = "Register '" & element & "' löschen"
            Case 1 : op = "Grafik in Register '" & element & "' löschen"
            Case 2 : op = "Grafik in Register '" & element & "' ausschneiden (-> Zwi.abl.)"
            Case 3 : op = "Grafik in Register '" & element & "' einfügen aus Zwi.abl. (in vorh. Register)"
            Case 4 : op = "Grafik in Register '" & element & "' einfügen aus Zwi.abl. (in neues Register)"
            Case 5 : op = "Grafik in Register '" & element & "' aus Datei einlesen (in vorh. Register)"
            Case 6 : op = "Grafik in Register '" & element & "' aus Datei einlesen (in neues Register)"
            Case 7 : op = "Grafik in Register '" & element & "' zugeschneiden (Crop)"
            Case 8 : op = "Grafik in Register '" & element & "' zugeschneiden (Crop - in neues Register)"
            Case 9 : op = "Grafik in Register '" & element & "' horiz. ausschneiden"
            Case 10 : op = "Grafik in Register '" & element & "' horiz. ausschneiden (in neues Register)"
            Case 11 : op = "Grafik in Register '" & element & "' vert. ausschneiden"
            Case 12 : op = "Grafik in Register '" & element & "' vert. ausschneiden (in neues Register)"
            Case 13 : op = "Grafik in Register '" & element & "' skaliert übernehmen"
            Case 14 : op = "Grafik in Register '" & element & "' skaliert übernehmen (in neues Register)"
            Case 15 : op = "Grafik in Register '" & element & "' rotiert übernehmen"
            Case 16 : op = "Grafik in Register '" & element & "' rotiert übernehmen (in neues Register)"
            Case 17 : op = "Grafik in Register '" & element & "' einfügen aus Screenshot (in vorh. Register)"
            Case 18 : op = "Grafik in Register '" & element & "' einfügen aus Screenshot (in neues Register)"
        End Select

        'Wenn ein Element der Grafikbearbeitung durchgeführt wurde, 
        '   Bild temporär speichern

        If img IsNot Nothing Then
            ' The image is saved in its own RawFormat with the matching extension. Example:
            ' process ID 1234, undoNr 5 and tab "007" give a file name starting with
            ' "1234_utmp_005_007" in undoPfad.
            Try
                Dim imgFormat As ImageFormat = img.RawFormat
                Dim imgExtension As String = (New Cls_std).GrafikFormat_alsKuerzel(imgFormat, False)
                pathUndo = undoPfad & vtr & prozessID.ToString & "_utmp_" & undoNr.ToString("000") & "_" & element & imgExtension

                img.Save(pathUndo)
            Catch exc As Exception
                MessageBox.Show("Problem beim Speichern der temporären" & vl & "Datei zur Wiederherstellung über Undo" & vl2 &
                                "Originalfehlermeldung:" & vl & exc.Message,
                                "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' If saving fails, the step is not recorded at all, although undoNr has already
                ' advanced and the redo entries are already gone.
                Exit Sub
            End Try
        End If

        'Rest der Infos zu UndoRedo aufbereiten
        regPic = tab_scr.TabPages(RegisterIndex_aus_Bez(element))
        ' The tab is looked up by its normalised number, so it must still exist when this runs;
        ' its regInfo row supplies the source path from column 1 and the target path from column
        ' 3.
        regNr = RegInfoIndex_Ermitteln(regPic)

        'Quelle des Anfangsbildes ausfüllen                                
        pathKopfUndo = regInfo(1, regNr)

        'Zielpfad ausfüllen, falls vorhanden. Sonst "leer" lassen
        If regInfo(3, regNr).StartsWith("Kein Dateiname") Or regInfo(3, regNr) = String.Empty Then
            ' A target starting with "Kein Dateiname", or an empty one, is recorded as empty.
            pathKopfText = String.Empty
        Else
            pathKopfText = regInfo(3, regNr)
        End If

        '--- Undo-Infos aufzeichnen ---
        'Array
        undoInfo = New Cls_undo(undoNr, CByte(undoID), element, op, pathUndo, Nothing, sternKennung, pathKopfUndo, pathKopfText)

        'direkte Einträge ins Menü
        tsmi = New ToolStripMenuItem With {.Text = undoInfo.Beschreibung, .Tag = "0"}
        ' The tooltip of the main undo menu item always names the newest step.
        mnu_BearbRueckgaengig.ToolTipText = "Rückgängig: " & undoInfo.Beschreibung

        ' undoAnz below zero means the menu was empty, so the item is appended; otherwise it goes
        ' to the top. Both give index 0 for the new item, matching undo.Insert(0, ...).
        If undoAnz < 0 Then
            cnm_Undo.Items.Add(tsmi)
        Else
            cnm_Undo.Items.Insert(0, tsmi)
        End If
        undo.Insert(0, undoInfo)

        'Maus-Ereignisse hinzufügen
        With tsmi
            AddHandler .MouseHover, AddressOf Cnm_Undo_MouseHover
            AddHandler .Click, AddressOf Cnm_Undo_ItemClicked
        End With
        ' After the insert, undoAnz is again the index of the last menu item.
        undoAnz += 1

        'Einträge begrenzen
        regNr = sett.UndoAnzahl - 1  'letzten zulässigen Eintrag ermitteln
        ' Only the oldest entry, at the last index, is removed, at most one per call. Example:
        ' with sett.UndoAnzahl 10 and 10 entries, the new one makes 11; undoAnz 10 is above 9, so
        ' entry 10 and its temporary files are dropped.
        If undoAnz > regNr Then
            With cnm_Undo
                ' Handlers are detached and the temporary files deleted before the item leaves the
                ' menu, in the same way as for the redo entries above.
                Dim lo As ToolStripMenuItem = .Items(undoAnz)
                RemoveHandler lo.MouseHover, AddressOf Cnm_Undo_MouseHover
                RemoveHandler lo.Click, AddressOf Cnm_Undo_ItemClicked
                Dim regInfoTmp As Cls_undo = undo(undoAnz)

                'Entfernung der temp. Dateien
                If regInfoTmp.PfadTempUndo IsNot Nothing Then
                    If IO.File.Exists(regInfoTmp.PfadTempUndo) Then IO.File.Delete(regInfoTmp.PfadTempUndo)
                End If

                'Entfernung der temp. Dateien
                If regInfoTmp.PfadTempRedo IsNot Nothing Then
                    If IO.File.Exists(regInfoTmp.PfadTempRedo) Then IO.File.Delete(regInfoTmp.PfadTempRedo)
                End If

                undo.RemoveAt(undoAnz)
                .Items.Remove(lo)
            End With
        End If

        'Treffer kennzeichnen (Tag für Anzeige Texte)
        With cnm_Undo
            ' Tags are rewritten to each item's position, "0" for the newest, because inserting at
            ' the top shifted all older items down by one.
            For i As Int32 = .Items.Count - 1 To 0 Step -1
                .Items(i).Tag = i.ToString
            Next
        End With

        'Buttons aktivieren / deaktivieren
        UndoRedo_Anzeige()
    End Sub

#End Region

End Class
