' Handles keyboard input, clipboard polling, shutdown and file drag-and-drop for a form that shows
' graphics on tab pages ("registers"). KeyDown handles zoom, refresh, deleting bracketed tabs and
' moving the selection rectangle one pixel with Ctrl+arrow keys. KeyPress switches snap modes and
' tools. Both rely on shared form state: byteMagnet, objRb.Status, rbPos, mP and aktPic. The
' clipboard timer runs only while the form is visible and only ever enables pasting. FormClosing
' can cancel first, through the unsaved-graphics dialog or the settings check, before it does any
' cleanup: it unregisters hotkeys, backs up unsaved images as numbered files and deletes undo and
' temporary files.
Imports System.Runtime.InteropServices
Imports System.Threading
Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    'Allgemeine Einstellungen/Sonstiges

    'Eigene ID dieser Instanz

    'Pfad der Einstellungen

    'Pfad für Undo-Informationen

    'Register-Infos

    'False = Arrow, True = Hand (nur mit Addon)

    'Aktuelle Picturebox

    'Enter

    'Mausposition der ersten Position

    'Objekt für Marker

    'Position des Rechtecks

    'Freihand aktiv?

    'Magnet: 0 = Keiner, 1 = Ecken, 2 = Ränder

    Private Sub frm_JaldaVo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        'Tastatur-Events bei OCR-Vorbereitung deaktivieren
        If Me.Visible = True Then

            ' The numpad and main-keyboard plus/minus keys both go to the same zoom handler; the
            ' button passed as sender decides whether it zooms in or out.
            If e.KeyCode = Keys.Add Or e.KeyCode = Keys.Oemplus Then
                tb_ScrZoomMinusPlus_Click(tb_ScrZoomPlus, Nothing)
            ElseIf e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus Then
                tb_ScrZoomMinusPlus_Click(tb_ScrZoomMinus, Nothing)
            ElseIf e.KeyCode = Keys.F5 Then
                anzeigeAktualisieren()

            ElseIf e.KeyCode = Keys.Delete Then

                ' Tabs whose caption starts with "[" are the ones this key acts on; Gefunden only
                ' counts them for the dialog text, and the deletion loop below checks the captions
                ' again.
                Dim Gefunden As New ArrayList
                Dim meldung As String = ""

                For Each reg As TabPage In tab_scr.TabPages
                    If reg.Text.StartsWith("[") Then
                        Gefunden.Add(reg.Text)
                        meldung &= reg.Text
                        ' A caption starting with "[000" belongs to the fixed first register,
                        ' which is only emptied and never removed, so the message says that only
                        ' its graphic goes.
                        If reg.Text.StartsWith("[000") Then
                            meldung &= " (nur Grafik)"
                        End If
                        meldung &= vl
                    End If
                Next
                If Gefunden.Count > 0 Then
                    ' The wording is singular for one register and plural for more, with each
                    ' caption on its own line in between.
                    If Gefunden.Count = 1 Then
                        meldung = "Wollen Sie das Register " & vl &
                            meldung & "löschen?"
                    Else
                        meldung = "Wollen Sie die Register" & vl &
                            meldung & "löschen?"
                    End If


                    If MessageBox.Show(meldung, "Register löschen?", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim index As Integer
                        For Each reg As TabPage In tab_scr.TabPages
                            If reg.Text.StartsWith("[") Then
                                'Index des Registers
                                index = regInfoIndex_Ermitteln(reg)
                                ' Register index 0 is kept as a tab: its picture is stored for
                                ' undo, cleared, shrunk and hidden. Its caption goes back to "000"
                                ' and its status to NONE. Exit Sub returns from the whole handler,
                                ' so bracketed tabs later in the loop are not removed when this
                                ' picture is already empty.
                                If index = 0 Then
                                    'Register0 --> nur löschen
                                    Dim sPl As Panel
                                    sPl = reg.Controls(0)
                                    Dim aktPict As PictureBox = sPl.Controls(0)
                                    If aktPict.Image Is Nothing Then
                                        Exit Sub
                                    End If
                                    ' Saving the image for undo must come before clearing it,
                                    ' because aktPict.Image is set to Nothing right after.
                                    undo_speichern(1, reg.Text, aktPict.Image)
                                    aktPict.Image = Nothing
                                    aktPict.Width = 30
                                    aktPict.Height = 30
                                    aktPict.Visible = False
                                    ' The reset is written to TabPages(0), the first tab page,
                                    ' rather than to reg.
                                    tab_scr.TabPages(0).Tag = GrafikStatus.NONE
                                    tab_scr.TabPages(0).Text = "000"
                                    'Toolbar, Menüeinträge etc. aktualisieren
                                    Menue_Toolbar_GrafikSteuerung(Nothing)
                                Else
                                    tab_scr.TabPages.Remove(reg)
                                End If
                            End If
                        Next
                    End If
                End If
            End If

            ' Ctrl plus an arrow key moves the selection rectangle by one pixel, but only while
            ' objRb.Status is 2. rbPos and mP move together, so the rectangle keeps its offset to
            ' the stored mouse position.
            If Control.ModifierKeys = Keys.Control Or Control.ModifierKeys = Keys.ControlKey Then
                ' Limits: with frame lines the margin is 1 and the far edge is Width-3; without
                ' lines (RahmenAusschnittOhneLinien) they are 0 and Width-2. Example: with lines
                ' and a 200-pixel-wide picture, Right steps while mP.X <= 197, so mP.X can reach
                ' 198, and Left stops at rbPos.X = 1.
                Dim rand As Integer = 1
                Dim tmpBool As Boolean = sett.RahmenAusschnittOhneLinien

                Dim breite, hoehe As Integer

                breite = aktPic.Width - 3
                hoehe = aktPic.Height - 3

                If tmpBool = True Then
                    rand = 0
                    breite = aktPic.Width - 2
                    hoehe = aktPic.Height - 2
                End If

                ' Up and Left check rbPos against the margin, while Down and Right check mP
                ' against the far edge.
                If e.KeyCode = Keys.Up Then
                    If objRb.Status = 2 Then
                        If rbPos.Y > rand Then
                            rbPos.Y = rbPos.Y - 1
                            mP.Y = mP.Y - 1
                            anzeigeAktualisieren()
                        End If
                    End If
                ElseIf e.KeyCode = Keys.Down Then
                    If objRb.Status = 2 Then
                        If mP.Y <= hoehe Then
                            rbPos.Y = rbPos.Y + 1
                            mP.Y = mP.Y + 1
                            anzeigeAktualisieren()
                        End If
                    End If
                ElseIf e.KeyCode = Keys.Left Then
                    If objRb.Status = 2 Then
                        If rbPos.X > rand Then
                            rbPos.X = rbPos.X - 1
                            mP.X = mP.X - 1
                            anzeigeAktualisieren()
                        End If
                    End If
                ElseIf e.KeyCode = Keys.Right Then
                    If objRb.Status = 2 Then
                        If mP.X <= breite Then
                            rbPos.X = rbPos.X + 1
                            mP.X = mP.X + 1
                            anzeigeAktualisieren()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the corner and edge snap flags to the toolbar buttons, main menu and context menu
    ''' together. When CheckStatus is True it sets Checked, otherwise Enabled. In Enabled mode the
    ''' parent magnet menus are disabled only when both corner and edge are disabled.
    ''' </summary>
    Private Sub magnetStatusAnzeige(ByVal ecke As Boolean, ByVal rand As Boolean, ByVal CheckStatus As Boolean)
        'Ecken
        If CheckStatus = True Then
            tb_ScrMagE.Checked = ecke
            mnu_ScrMagEcke.Checked = ecke
            cnm_MagEcke.Checked = ecke
            tb_ScrMagR.Checked = rand
            mnu_ScrMagRand.Checked = rand
            cnm_MagRand.Checked = rand
        Else 'Enabled
            tb_ScrMagE.Enabled = ecke
            mnu_ScrMagEcke.Enabled = ecke
            cnm_MagEcke.Enabled = ecke
            tb_ScrMagR.Enabled = rand
            mnu_ScrMagRand.Enabled = rand
            cnm_MagRand.Enabled = rand
            If ecke = False And rand = False Then
                mnu_ScrMag.Enabled = False
                cnm_Mag.Enabled = False
            Else
                mnu_ScrMag.Enabled = True
                cnm_Mag.Enabled = True
            End If
        End If
    End Sub

    Private Sub frm_JaldaVo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If Me.Visible = True Then

            'Tastatur-Events bei OCR-Vorbereitung deaktivieren
            If e.KeyChar = "E"c Or e.KeyChar = "e"c Then

                If tb_ScrMagE.Enabled = False Then Exit Sub
                ' E toggles corner snapping. Pressing it while byteMagnet is 1 turns snapping off
                ' and restores the Cross cursor; otherwise corner mode replaces edge mode. Because
                ' byteMagnet holds a single value, at most one mode is ever shown as checked.
                If byteMagnet = 1 Then 'Ecken
                    byteMagnet = 0
                    magnetStatusAnzeige(False, False, True)
                    aktPic.Cursor = Cursors.Cross
                Else
                    byteMagnet = 1
                    magnetStatusAnzeige(True, False, True)
                End If

            ElseIf e.KeyChar = "R"c Or e.KeyChar = "r"c Then
                ' R works like E, but for edge snapping (byteMagnet 2); it is ignored while the
                ' edge button is disabled.
                If tb_ScrMagR.Enabled = False Then Exit Sub
                If byteMagnet = 2 Then 'Rand
                    byteMagnet = 0
                    magnetStatusAnzeige(False, False, True)
                    aktPic.Cursor = Cursors.Cross
                Else
                    byteMagnet = 2
                    magnetStatusAnzeige(False, True, True)
                End If


            ElseIf e.KeyChar = "A"c Or e.KeyChar = "a"c Then
                ' A toggles the rectangle tool, and only when a picture is loaded. The button's
                ' Checked state is flipped first because the click handler reads it. The
                ' MouseLeave call then updates the cursor.
                If Not aktPic.Image Is Nothing Then
                    tb_ScrRbRhm.Checked = Not tb_ScrRbRhm.Checked
                    tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
                    'MouseLeave -> Cursor ändern
                    pic_scr_MouseLeave(aktPic, Nothing)
                End If

            ElseIf e.KeyChar = "C"c Or e.KeyChar = "c"c Then
                ' C, H and V call their toolbar handlers only while objRb.Status is 2, the same
                ' condition the Ctrl+arrow nudging uses.
                If objRb.Status = 2 Then
                    tb_ScrRbAusschn_Click(tb_ScrRbAusschn, Nothing)
                End If

            ElseIf e.KeyChar = "H"c Or e.KeyChar = "h"c Then
                If objRb.Status = 2 Then
                    tb_ScrRbHoriVert_Click(tb_ScrRbHori, Nothing)
                End If

            ElseIf e.KeyChar = "V"c Or e.KeyChar = "v"c Then
                If objRb.Status = 2 Then
                    tb_ScrRbHoriVert_Click(tb_ScrRbVert, Nothing)
                End If

            ElseIf e.KeyChar = "I"c Or e.KeyChar = "i"c Then

                tb_GrafInfo_Click(tb_GrafInfo, Nothing)

            ElseIf e.KeyChar = "M"c Or e.KeyChar = "m"c Then

                ' The button's Checked value is set to the opposite of cursorHand before its click
                ' handler runs, so the handler applies the new cursor mode.
                tb_AnsCursorHand.Checked = Not cursorHand
                tb_AnsCursorHand_Click(tb_AnsCursorHand, Nothing)

            ElseIf e.KeyChar = "L"c Or e.KeyChar = "l"c Then

                ' The magnifier works the same way: the menu's Checked value becomes the inverse
                ' of sett.Lupe, and then the menu handler runs.
                mnu_AnsLupe.Checked = Not sett.Lupe
                mnu_AnsLupe_Click(mnu_AnsLupe, Nothing)

            ElseIf e.KeyChar = ChrW(Keys.Escape) Then

                ' Escape turns off the rectangle tool and clears boolFKAkt, but only while
                ' objRb.Status is below 2, so it does not drop a rectangle in status 2.
                If objRb.Status < 2 Then
                    tb_ScrRbRhm.Checked = False
                    tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
                    boolFKAkt = False
                    anzeigeAktualisieren()
                End If

            End If 'If e.KeyChar...
        End If 'If Me.Visible...
    End Sub

    ''' <summary>
    ''' Polls the clipboard on each tick. It only turns the three paste entries on when an image is
    ''' present and never turns them off. The check is skipped while paste is already enabled.
    ''' </summary>
    Private Sub tmClp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmClp.Tick
        If Me.Visible = True Then
            Try

                Dim pasteAktiv As Boolean
                pasteAktiv = tb_BearbEinf.Enabled
                If pasteAktiv = False Then
                    'Ist eine Grafik im Clipboard? --> Einfügemöglichkeit
                    If Clipboard.ContainsImage = True Then
                        mnu_BearbEinf.Enabled = True
                        tb_BearbEinf.Enabled = True
                        cnm_BearbEinf.Enabled = True
                    End If
                End If

            Catch ex As Exception
                ' The timer is stopped while the modal message is open, so further ticks cannot
                ' stack up more error boxes. Afterwards it restarts only if the form is still
                ' visible.
                tmClp.Enabled = False
                MessageBox.Show("Problem bei der Statusabfrage der Zwischenablage" & vl2 & _
                            "Originalfehlermeldung:" & vl & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                tmClp.Enabled = Me.Visible
            End Try
        End If 'If Me.Visible...

    End Sub

    Private Sub frm_JaldaVo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Ties clipboard polling to visibility, so a hidden form does no clipboard queries.
        tmClp.Enabled = Me.Visible
    End Sub

    Private Sub frm_JaldaVo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        'Array für Speicherung der Grafiken
        Dim bilderList As New List(Of Image)

        ' Every tab except the last (TabCount - 2) is scanned. A caption ending in "*" or "*]"
        ' marks an unsaved graphic. Its three-digit number is taken from position 0 or 1: "012*"
        ' gives "012", "[012*]" also gives "012". The implicit conversion turns that into index 12
        ' for regInfo.
        If sett.Abfrage_ungespeicherteGrafiken = True Then
            'Nicht gespeicherte Grafiken?
            'READ IN UND ÖFFNEN, AUS ZW.ABL..

            Dim frageText As String = "Register mit noch nicht gespeicherter Grafik:" & vl

            Dim unsAnz As Integer = 0
            'Array für Datei-Infos, Index
            Dim akt As String = ""
            Dim akti As Integer
            Dim unsInfo As New System.Text.StringBuilder

            For akti = 0 To tab_scr.TabCount - 2
                akt = tab_scr.TabPages.Item(akti).Text
                If akt.EndsWith("*") Or akt.EndsWith("*]") Then
                    If akt.EndsWith("*") Then
                        akt = akt.Substring(0, 3)
                    Else
                        akt = akt.Substring(1, 3)
                    End If
                    unsInfo.Append(" - Register '" & akt & "' (")
                    'Index des Registers
                    Dim indexW As Integer
                    indexW = akt
                    ' regInfo(1, index) holds the status as a string code, which is turned into
                    ' readable text for the list in the dialog.
                    Select Case regInfo(1, indexW)
                        Case "0"
                            unsInfo.Append("Kein Status")
                        Case "4"
                            unsInfo.Append("Aus Zwischenablage eingefügt")
                        Case "6"
                            unsInfo.Append("Geändert - noch nicht gespeichert")
                        Case "1"
                            unsInfo.Append("Aus Datei geöffnet")
                        Case "2"
                            unsInfo.Append("Gespeichert")
                        Case "3"
                            unsInfo.Append("Aus Screenshot erstellt")
                        Case Else
                            unsInfo.Append("Kann nicht ermittelt werden")
                    End Select

                    unsInfo.Append(")" & vl)
                    'Bild ermitteln
                    Dim skt As Panel = tab_scr.TabPages.Item(akti).Controls(0)
                    'Picturebox
                    Dim aktVOPICTURE As PictureBox
                    aktVOPICTURE = skt.Controls(0)
                    ' Only tabs that still have a picture go into bilderList, but every unsaved
                    ' tab is counted and listed.
                    If aktVOPICTURE.Image Is Nothing Then
                        'Image aus Zwischenablage ermitteln
                        '14.2.13
                        'Mitnahme aller Sprungpersistenz-Grafiken vom
                        'Vorgänger wird als nicht erforderlich erachtet 
                        '(vorgänger ist nicht objekt der selben instanz)
                    Else
                        bilderList.Add(aktVOPICTURE.Image)
                    End If
                    unsAnz += 1
                End If
            Next

            ' frm_InfoText is reused as an OK/Cancel box: the Yes button becomes "OK" and takes
            ' the No button's place, No is hidden and Cancel is shown. Only a Cancel result stops
            ' the closing. The form is disposed explicitly because a form shown with ShowDialog is
            ' not disposed when it closes.
            If unsAnz > 0 Then
                If unsAnz = 1 Then
                    frageText = "Grafik wurde noch nicht gespeichert. Wollen Sie das Programm dennoch beenden?" & vl & _
                        " 'OK': Programm wird beendet ohne Grafik zu speichern" & vl & _
                        " 'Abbrechen': Grafik kann über Standard-Programmfenster gespeichert werden" & vl2 & _
                        unsInfo.ToString
                Else
                    frageText = "Grafiken wurden noch nicht gespeichert.Wollen Sie das Programm dennoch beenden?" & vl & _
                        " 'OK': Programm wird beendet ohne Grafiken zu speichern" & vl & _
                        " 'Abbrechen': Grafiken können über Standard-Programmfenster gespeichert werden" & vl2 & _
                        unsInfo.ToString
                End If
                Dim frmInfoText As New frm_InfoText
                frmInfoText.Width = 500
                frmInfoText.Height = 250
                frmInfoText.btn_Ja.Text = "OK"
                frmInfoText.btn_Ja.Location = frmInfoText.btn_Nein.Location
                frmInfoText.btn_Nein.Visible = False
                frmInfoText.btn_Abbrechen.Visible = True

                frmInfoText.txt_info.ScrollBars = ScrollBars.Both

                frmInfoText.txt_info.Text = frageText
                frmInfoText.txt_info.Multiline = True
                frmInfoText.txt_info.SelectionStart = 0
                frmInfoText.txt_info.SelectionLength = 0
                frmInfoText.Text = "Programm beenden?"

                Dim resFrage As DialogResult = frmInfoText.ShowDialog
                frmInfoText.Dispose()

                If resFrage = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If


        'AutoSpeichern?
        If sett.EinstellungenAutoSpeichern = True Then

            'Pfad der Einstellungen
            Dim tmpPfadSett As String
            ' With autosave on, the settings are written to JaldaVoSettings.xml in settPfad
            ' without asking.
            tmpPfadSett = settPfad & "JaldaVoSettings.xml"

            'Info
            stb_Std.Text = "Geänderte Einstellungen werden autom. gespeichert..."

            'Abspeichern
            optionenSpeichern(tmpPfadSett, True)

        Else
            'Programm wirklich beenden?
            If SettingsBeiProgrammendePruefen() = False Then
                ' Without autosave, SettingsBeiProgrammendePruefen decides; False cancels the
                ' close. Both cancel paths leave before any hotkey or file cleanup, so a cancelled
                ' close leaves everything unchanged.
                e.Cancel = True
                Exit Sub
            End If
        End If

        'Alle Hotkeys freigeben

        For i As Integer = 0 To 3
            ' Hotkey slots 0 to 3 are unregistered only where HotKey(i, 0) holds the string
            ' "True".
            If sett.HotKey(i, 0) = "True" Then
                UnregisterGlobalHotKey(i)
            End If
        Next

        '24.5.10 Speicherung von Grafiken

        If bilderList.Count > 0 Then
            'Alle sicher Undo-Dateien löschen

            Try
                ' Backups are replaced only when there are unsaved images: older "Sicherung_"
                ' files are deleted first. If nothing is unsaved, earlier backups stay in place. A
                ' failed delete shows a message but does not stop the save attempt below.
                Dim di As New IO.DirectoryInfo(undoPfadSic)
                If di.GetFiles.Length > 0 Then 'Dateien vorhanden?

                    Dim aktFi As IO.FileInfo
                    For Each aktFi In di.GetFiles
                        If aktFi.Name.StartsWith("Sicherung_") Then
                            '(Try-Catch nicht erforderlich, eigenes Unterverzeichnis für diese Instanz)
                            aktFi.Delete()
                        End If
                    Next
                End If
            Catch ex As Exception
                Dim tmpMsg As String = "Dateien im Verzeichnis" & vl & _
                    "der Sicherungs-Undo-Informationen konnten nicht gelöscht werden" & vl2 & _
                    "Versuchen Sie Bitte das Problem anhand der " & vl & _
                    "Originalfehlermeldung zu lösen:" & vl & _
                    ex.Message
                MessageBox.Show(tmpMsg, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Try
                'Alle sicher Undo-Dateien speichern (in Sicherungsverzeichnis)
                Dim zaehlfaktor As Integer = 0
                For Each imageJeMarker As System.Drawing.Image In bilderList
                    ' The files are numbered in list order with three digits, for example the
                    ' first image becomes Sicherung_000.bmp and the second Sicherung_001.bmp.
                    imageJeMarker.Save(undoPfadSic & vtr & "Sicherung_" & zaehlfaktor.ToString("D3") & ".bmp")
                    zaehlfaktor += 1
                Next
            Catch ex As Exception
                Dim tmpMsg As String = "Dateien konnten nicht in Verzeichnis" & vl & _
                    "der Sicherungs-Informationen gespeichert werden" & vl2 & _
                    "Versuchen Sie Bitte das Problem anhand der " & vl & _
                    "Originalfehlermeldung zu lösen:" & vl & _
                    ex.Message
                MessageBox.Show(tmpMsg, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


        'Alle Undo-Dateien löschen
        Try
            ' Only undo files whose names start with this instance's prozessID are deleted, so
            ' undo files of other instances in the same folder are kept.
            Dim di As New IO.DirectoryInfo(undoPfad)
            If di.GetFiles.Length > 0 Then 'Dateien vorhanden?

                Dim aktFi As IO.FileInfo
                For Each aktFi In di.GetFiles
                    If aktFi.Name.StartsWith(prozessID.ToString) Then
                        '(Try-Catch nicht erforderlich, eigenes Unterverzeichnis für diese Instanz)
                        aktFi.Delete()
                    End If
                Next
            End If
        Catch ex As Exception
            Dim tmpMsg As String = "Dateien im Verzeichnis" & vl & _
                "der Undo-Informationen konnten nicht gelöscht werden" & vl2 & _
                "Versuchen Sie Bitte das Problem anhand der " & vl & _
                "Originalfehlermeldung zu lösen:" & vl & _
                ex.Message
            MessageBox.Show(tmpMsg, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            'Ggf. temporäre Dateien löschen
            If settPfad.Trim = "" Then
                Exit Try
            End If
            Dim tmppf As String
            tmppf = settPfad

            Dim di As New IO.DirectoryInfo(tmppf) '(settpfad= Pfad, wo JaldaVo.exe liegt)
            Dim fis() As IO.FileInfo = di.GetFiles
            Dim fi As IO.FileInfo

            For Each fi In fis
                If fi.Name.StartsWith("JaldaVo_Uebergabe") Then
                    fi.Delete()
                End If
            Next

        Catch ex As Exception

            Dim tmpMsg As String = "Problem beim Löschen der temporären Datei(en), die zur" & vl & _
                "Übernahme in ein externes Programm erzeugt wurden." & vl2 & _
                "Versuchen Sie Bitte das Problem anhand der " & vl & _
                "Originalfehlermeldung zu lösen:" & vl & _
                ex.Message
            MessageBox.Show(tmpMsg, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

        Try
            'Ggf. temporäre Dateien löschen
            If hilfePfadLokal = "" Then
                Exit Try
            Else

                If IO.File.Exists(hilfePfadLokal) = True Then
                    IO.File.Delete(hilfePfadLokal)
                End If

            End If
        Catch ex As Exception
            Dim tmpMsg As String = "Problem beim Löschen der temporär auf das lokale Verzeichnis" & vl & _
                "kopierten Hilfedatei ('" & hilfePfadLokal & "')." & vl2 & _
                "Versuchen Sie Bitte das Problem anhand der" & vl &
                "Originalfehlermeldung zu lösen:" & vl & _
                ex.Message
            MessageBox.Show(tmpMsg, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Only one existing file is accepted. More than one file, or a path that does not exist, gives
    ''' a message and nothing is opened. Otherwise the file goes to dateiOeffnen with False.
    ''' </summary>
    Private Sub frm_JaldaVo_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim docNames() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

            If docNames.GetLength(0) > 1 Then
                MessageBox.Show("Es darf nur maximal 1 Datei per Drag & Drop zugewiesen werden", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim dtName As String = docNames(0)
            If Not IO.File.Exists(dtName) Then
                MessageBox.Show("Datei nicht gefunden", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            dateiOeffnen(dtName, False)
        End If
    End Sub
    Private Sub frm_JaldaVo_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Every drag over the form is offered the Link effect whatever its data; the filtering
        ' happens only on drop.
        e.Effect = DragDropEffects.Link
    End Sub

End Class
