' Handles the main window's form-level events: keyboard shortcuts, a clipboard poll, the closing
' sequence and file drag-and-drop. KeyDown and KeyPress turn keys into calls to the same handlers
' the toolbar and menu items use, passing the item as sender and Nothing as event args. Several
' steps rely on one tab page layout: a page's first control is a Panel whose first control is the
' PixelBox holding that register's image. Closing runs in a fixed order: first the unsaved-image
' prompt and the settings step, either of which can cancel, then hot key release, backup writes
' and removal of temporary files.
Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

#End Region

#Region "Form-Events"

    ''' <summary>
    ''' Acts only while the form is visible. Zoom accepts both the numeric keypad and the main
    ''' keyboard plus and minus keys. The Ctrl block further down runs after this key branch for
    ''' every key, but it only reacts to the four arrow keys.
    ''' </summary>
    Private Sub Frm_JaldaVo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Me.Visible Then
            If e.KeyCode = Keys.Add Or e.KeyCode = Keys.Oemplus Then
                ' The button itself is passed as sender so the shared zoom handler can tell plus
                ' from minus.
                Tb_ScrZoomMinusPlus_Click(tb_ScrZoomPlus, Nothing)
            ElseIf e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus Then
                Tb_ScrZoomMinusPlus_Click(tb_ScrZoomMinus, Nothing)
            ElseIf e.KeyCode = Keys.F5 Then
                AnzeigeAktualisieren()
            ElseIf e.KeyCode = Keys.Delete Then
                'rmkAL 2012.09.29
                Dim rmkArray As New ArrayList
                ' rmkReg collects one page title per line for the confirmation text, while
                ' rmkArray is only used to count the matching pages.
                Dim rmkReg As String = String.Empty
                For Each objTab As TabPage In tab_scr.TabPages
                    If objTab.Text.StartsWith("[") Then
                        rmkArray.Add(objTab.Text)
                        rmkReg &= objTab.Text
                        ' A title starting with "[000" gets a note in the prompt, because the
                        ' index-0 register is cleared by the branch below instead of being
                        ' removed.
                        If objTab.Text.StartsWith("[000") Then rmkReg &= " (nur Grafik)"
                        rmkReg &= vl
                    End If
                Next
                If rmkArray.Count > 0 Then
                    ' Chooses singular or plural wording. Two pages "[001]" and "[002*]" give the
                    ' plural text with both titles listed, one per line.
                    If rmkArray.Count = 1 Then
                        rmkReg = "Wollen Sie das Register " & vl & rmkReg & "löschen?"
                    Else
                        rmkReg = "Wollen Sie die Register" & vl & rmkReg & "löschen?"
                    End If

                    ' Nothing is removed or cleared unless the user answers Yes.
                    If MessageBox.Show(rmkReg, "Register löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' A copy of the pages is enumerated, so removing a page skips none (Mono
                        ' enumerates the live collection).
                        For Each objTab As TabPage In New ArrayList(tab_scr.TabPages)
                            If objTab.Text.StartsWith("[") Then
                                ' Index 0 is the register that keeps its page. It only loses its
                                ' image, after an undo entry is stored. Every other matching page
                                ' is removed and disposed.
                                If RegInfoIndex_Ermitteln(objTab) = 0 Then
                                    ' --> 000-Register
                                    Dim rmkPic As PixelBox = CType(CType(objTab.Controls(0), Panel).Controls(0), PixelBox)
                                    If rmkPic.Image Is Nothing Then Exit Sub
                                    ' Called before the image is cleared, so the undo entry still
                                    ' receives the page title and the image.
                                    Undo_speichern(UndoMethode.UndoFensterLoeschenPosition_minus1, objTab.Text, rmkPic.Image)
                                    rmkPic.Image = Nothing
                                    ' The empty PixelBox is shrunk to 30 x 30 and hidden, so no
                                    ' picture area is left on the page.
                                    rmkPic.Width = 30
                                    rmkPic.Height = 30
                                    rmkPic.Visible = False
                                    ' The reset works on tab page 0 by position, so it depends on
                                    ' the index-0 register sitting at position 0. Title and Tag
                                    ' return to the plain "000" state without brackets.
                                    tab_scr.TabPages(0).Tag = GrafikStatus.NONE
                                    tab_scr.TabPages(0).Text = "000"
                                    Menue_Toolbar_GrafikSteuerung(Nothing)
                                Else
                                    ' The page leaves the tab control before its image and the
                                    ' page itself are disposed, so the control never holds a
                                    ' disposed page.
                                    tab_scr.TabPages.Remove(objTab)
                                    Dim rmkPicDel As PixelBox = CType(CType(objTab.Controls(0), Panel).Controls(0), PixelBox)
                                    ' Disposing the image releases the bitmap at once rather than
                                    ' leaving it to garbage collection.
                                    If rmkPicDel.Image IsNot Nothing Then rmkPicDel.Image.Dispose()
                                    objTab.Dispose()
                                End If
                            End If
                        Next
                        ' The first tab is selected, as Windows does after removing the selected
                        ' page (Mono does not).
                        tab_scr.SelectedIndex = 0
                    End If
                End If
            End If

            ' ModifierKeys is compared as a whole, so Ctrl pressed together with Shift or Alt does
            ' not enter this block.
            If Control.ModifierKeys = Keys.Control Or Control.ModifierKeys = Keys.ControlKey Then
                'Zum Testen: Cntrl-Pfeiltasten für RB-Steuerung von oben links nach unten rechts, nicht über Pic hinaus
                Dim boolRbOhneLinien As Boolean = sett.RahmenAusschnittOhneLinien
                Dim mindest As Integer = 1
                ' The limits come from the current picture's size. Up and left test rbPos against
                ' mindest, while down and right test mP against maxDY or maxDX.
                Dim maxDX As Integer = aktPic.Width - 3
                Dim maxDY As Integer = aktPic.Height - 3
                ' Without frame lines the limits are one pixel wider. For a 100 px high picture
                ' with lines, up stops once rbPos.Y reaches 1 and down stops once mP.Y reaches 98.
                ' Without lines the stops are 0 and 99.
                If boolRbOhneLinien Then
                    mindest = 0
                    maxDX = aktPic.Width - 2
                    maxDY = aktPic.Height - 2
                End If
                If e.KeyCode = Keys.Up Then
                    ' Only a finished rubber band (status RUBBEREND) moves. rbPos and mP shift
                    ' together, so the band keeps its size while it moves one pixel per key press.
                    If objRb.Status = Cls_Obj.PicMode.RUBBEREND AndAlso rbPos.Y > mindest Then
                        rbPos.Y -= 1
                        mP.Y -= 1
                        ' Redraws after every one-pixel step so the moved band shows at once.
                        AnzeigeAktualisieren()
                    End If
                ElseIf e.KeyCode = Keys.Down Then
                    If objRb.Status = Cls_Obj.PicMode.RUBBEREND AndAlso mP.Y <= maxDY Then
                        rbPos.Y += 1
                        mP.Y += 1
                        AnzeigeAktualisieren()
                    End If
                ElseIf e.KeyCode = Keys.Left Then
                    If objRb.Status = Cls_Obj.PicMode.RUBBEREND AndAlso rbPos.X > mindest Then
                        rbPos.X -= 1
                        mP.X -= 1
                        AnzeigeAktualisieren()
                    End If
                ElseIf e.KeyCode = Keys.Right Then
                    If objRb.Status = Cls_Obj.PicMode.RUBBEREND AndAlso mP.X <= maxDX Then
                        rbPos.X += 1
                        mP.X += 1
                        AnzeigeAktualisieren()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' With CheckStatus True it sets the check marks of the corner and edge items in the toolbar,
    ''' main menu and context menu. With False it sets whether those items are enabled instead.
    ''' </summary>
    Private Sub MagnetStatusAnzeige(ByVal ecke As Boolean, ByVal rand As Boolean, ByVal CheckStatus As Boolean)
        If CheckStatus Then
            tb_ScrMagE.Checked = ecke
            mnu_ScrMagEcke.Checked = ecke
            cnm_MagEcke.Checked = ecke
            tb_ScrMagR.Checked = rand
            mnu_ScrMagRand.Checked = rand
            cnm_MagRand.Checked = rand
        Else
            tb_ScrMagE.Enabled = ecke
            mnu_ScrMagEcke.Enabled = ecke
            cnm_MagEcke.Enabled = ecke
            tb_ScrMagR.Enabled = rand
            mnu_ScrMagRand.Enabled = rand
            cnm_MagRand.Enabled = rand

            ' The parent magnet menus are disabled only when both modes are unavailable. For
            ' example, (True, False, False) keeps mnu_ScrMag and cnm_Mag enabled.
            If ecke = False And rand = False Then
                mnu_ScrMag.Enabled = False
                cnm_Mag.Enabled = False
            Else
                mnu_ScrMag.Enabled = True
                cnm_Mag.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Single-letter shortcuts, upper or lower case, each mirroring a toolbar or menu action. They
    ''' take effect only while the form is visible.
    ''' </summary>
    Private Sub Frm_JaldaVo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Me.Visible Then
            If e.KeyChar = "E" Or e.KeyChar = "e" Then
                'Setzt die Status der Magneteckenbehandlung und des Rechtecks
                If tb_ScrMagE.Enabled Then
                    ' byteMagnet holds one of three modes: 0 off, 1 corner, 2 edge. E switches
                    ' between 1 and 0. From 2 it goes straight to 1, and MagnetStatusAnzeige(True,
                    ' False, True) clears the edge check mark at the same time.
                    If byteMagnet = 1 Then
                        byteMagnet = 0
                        MagnetStatusAnzeige(False, False, True)
                        ' Turning the magnet off sets the picture cursor back to the cross.
                        aktPic.Cursor = Cursors.Cross
                    Else
                        byteMagnet = 1
                        MagnetStatusAnzeige(True, False, True)
                    End If
                End If
            ElseIf e.KeyChar = "R" Or e.KeyChar = "r" Then
                'Setzt die Status der Magnetrandbehandlung und des Rechtecks
                If tb_ScrMagR.Enabled Then
                    ' Same pattern as E for the edge mode. From 1, R goes straight to 2 and the
                    ' corner check mark is cleared.
                    If byteMagnet = 2 Then
                        byteMagnet = 0
                        MagnetStatusAnzeige(False, False, True)
                        aktPic.Cursor = Cursors.Cross
                    Else
                        byteMagnet = 2
                        MagnetStatusAnzeige(False, True, True)
                    End If
                End If
            ElseIf e.KeyChar = "A" Or e.KeyChar = "a" Then
                'Zeitgleiches Rechteck u. Ausschnitt
                If aktPic.Image IsNot Nothing Then
                    ' Flips the button's checked state and then runs its click handler, as a click
                    ' would. The MouseLeave handler is then replayed for aktPic.
                    tb_ScrRbRhm.Checked = Not tb_ScrRbRhm.Checked
                    Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
                    Pic_scr_MouseLeave(aktPic, Nothing)
                End If
            ElseIf e.KeyChar = "B" Or e.KeyChar = "b" Then
                '[nicht eingebaut: Geht vermutlich nicht modal]
                Dim rmkBild As Image = aktPic.Image
            ElseIf e.KeyChar = "C" Or e.KeyChar = "c" Then
                'Menü: Bereich auswählen
                If objRb.Status = Cls_Obj.PicMode.RUBBEREND Then
                    ' C, H and V need a finished rubber band, just like their toolbar buttons.
                    Tb_ScrRbAusschn_Click(tb_ScrRbAusschn, Nothing)
                End If
            ElseIf e.KeyChar = "H" Or e.KeyChar = "h" Then
                'Menü: Bildspiegelung horizontal
                If objRb.Status = Cls_Obj.PicMode.RUBBEREND Then
                    ' H and V share one handler, which is told apart by the button passed as
                    ' sender.
                    Tb_ScrRbHoriVert_Click(tb_ScrRbHori, Nothing)
                End If
            ElseIf e.KeyChar = "V" Or e.KeyChar = "v" Then
                'Menü: Bildspiegelung vertikal
                If objRb.Status = Cls_Obj.PicMode.RUBBEREND Then
                    Tb_ScrRbHoriVert_Click(tb_ScrRbVert, Nothing)
                End If
            ElseIf e.KeyChar = "I" Or e.KeyChar = "i" Then
                Tb_GrafInfo_Click(tb_GrafInfo, Nothing)
            ElseIf e.KeyChar = "M" Or e.KeyChar = "m" Then
                'Ändert für alle Anwendungen gültig (also wie im Anwender-Menü) den Cursor (Kreuz <--> Hand)
                tb_AnsCursorHand.Checked = Not cursorHand
                Tb_AnsCursorHand_Click(tb_AnsCursorHand, Nothing)
            ElseIf e.KeyChar = "L" Or e.KeyChar = "l" Then
                'Ändert für alle Anwendungsfenster gültig (wie im Anwender-Menü) den Zoom mittels Lupe
                mnu_AnsLupe.Checked = Not sett.Lupe
                Mnu_AnsLupe_Click(mnu_AnsLupe, Nothing)
            ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
                ' Escape acts only while objRb.Status is below RUBBEREND in the PicMode order. It
                ' unchecks the rectangle button, runs its handler and clears boolFKAkt before
                ' redrawing.
                If objRb.Status < Cls_Obj.PicMode.RUBBEREND Then
                    tb_ScrRbRhm.Checked = False
                    Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
                    boolFKAkt = False
                    AnzeigeAktualisieren()
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Polls the clipboard only to enable the paste controls and never disables them. The clipboard
    ''' check is skipped while paste is already enabled.
    ''' </summary>
    Private Sub TmClp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmClp.Tick
        If Me.Visible Then
            Try
                If tb_BearbEinf.Enabled = False Then
                    If System.Windows.Forms.Clipboard.ContainsImage Then
                        mnu_BearbEinf.Enabled = True
                        tb_BearbEinf.Enabled = True
                        cnm_BearbEinf.Enabled = True
                    End If
                End If
            Catch ex As Exception
                ' The timer stops while the message box is open so further ticks cannot open more
                ' boxes. It restarts afterwards only if the form is still visible.
                tmClp.Enabled = False
                MessageBox.Show("Problem bei der Statusabfrage der Zwischenablage" & vl2 & _
                                "Originalfehlermeldung:" & vl & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                tmClp.Enabled = Me.Visible
            End Try
        End If
    End Sub
    Private Sub Frm_JaldaVo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'Prüft die Zwischenablage nur, wenn das Fenster aktiv ist
        tmClp.Enabled = Me.Visible
    End Sub
    ''' <summary>
    ''' Either cancel point, the unsaved-image dialog or the settings check, returns before any hot
    ''' key is released or any file is touched.
    ''' </summary>
    Private Sub Frm_JaldaVo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Prüft, ob alle Grafiken gespeichert sind und löscht die Dateien im Undo-Pfad

        Dim objSicherung As New List(Of Image)

        ' objSicherung is filled only inside this block, so backups are written further down only
        ' when this prompt setting is on and at least one unsaved image was found.
        If sett.Abfrage_ungespeicherteGrafiken Then

            'Text, der kommt, wenn Fenster bzgl. ungespeicherter Grafiken aufgeht
            Dim strText As String = "Register mit noch nicht gespeicherter Grafik:" & vl
            Dim intAnzRegMoeglicheUngespeicherteGrafik As Integer = 0

            Dim strReg As String = String.Empty
            Dim sbRegInfo As New Text.StringBuilder
            Dim intReg As Integer
            ' The loop stops at TabCount - 2, so the last tab page is not examined.
            For intRegister As Integer = 0 To tab_scr.TabCount - 2
                strReg = tab_scr.TabPages(intRegister).Text
                ' Titles look like "001*" or "[001*]", and the three digits are cut from position
                ' 0 or 1. For example, "[012*]" gives "012", and so register 12.
                If strReg.EndsWith("*") Or strReg.EndsWith("*]") Then
                    ' noch nicht gespeicherte Grafik

                    If strReg.EndsWith("*") Then
                        strReg = strReg.Substring(0, 3)
                    Else
                        strReg = strReg.Substring(1, 3)
                    End If

                    sbRegInfo.Append(" - Register '" & strReg & "' (")

                    intReg = CInt(strReg)

                    ' regInfo(1, n) holds the register's status as a string code, which the dialog
                    ' shows as readable text. Unknown codes fall into Case Else.
                    Select Case regInfo(1, intReg)
                        Case "0" : sbRegInfo.Append("Kein Status")
                        Case "4" : sbRegInfo.Append("Aus Zwischenablage eingefügt")
                        Case "6" : sbRegInfo.Append("Geändert - noch nicht gespeichert")
                        Case "1" : sbRegInfo.Append("Aus Datei geöffnet")
                        Case "2" : sbRegInfo.Append("Gespeichert")
                        Case "3" : sbRegInfo.Append("Aus Screenshot erstellt")
                        Case Else : sbRegInfo.Append("Kann nicht ermittelt werden")
                    End Select

                    sbRegInfo.Append(")" & vl)

                    Dim pb As PixelBox
                    ' Uses the same Panel and PixelBox layout as the Delete branch. Registers
                    ' without an image are listed but not backed up.
                    pb = CType(CType(tab_scr.TabPages(intRegister).Controls(0), Panel).Controls(0), PixelBox)
                    If pb.Image IsNot Nothing Then
                        objSicherung.Add(pb.Image)
                    End If

                    intAnzRegMoeglicheUngespeicherteGrafik += 1

                End If
            Next
            ' The wording depends on the count, and the register list from sbRegInfo is appended
            ' below the instructions.
            If intAnzRegMoeglicheUngespeicherteGrafik > 0 Then
                If intAnzRegMoeglicheUngespeicherteGrafik = 1 Then
                    strText = "Grafik wurde noch nicht gespeichert. Wollen Sie das Programm dennoch beenden?" & vl & _
                        " 'OK': Programm wird beendet ohne Grafik zu speichern" & vl & _
                        " 'Abbrechen': Grafik kann über Standard-Programmfenster gespeichert werden" & vl2 & _
                        sbRegInfo.ToString
                Else
                    strText = "Grafiken wurden noch nicht gespeichert.Wollen Sie das Programm dennoch beenden?" & vl & _
                        " 'OK': Programm wird beendet ohne Grafiken zu speichern" & vl & _
                        " 'Abbrechen': Grafiken können über Standard-Programmfenster gespeichert werden" & vl2 & _
                        sbRegInfo.ToString
                End If

                ' frm_InfoText serves here as an OK/Cancel dialog: Ja becomes OK and moves to
                ' Nein's place, Nein is hidden and Abbrechen is shown.
                Dim frm_IT As New frm_InfoText With {
                    .Width = 500,
                    .Height = 250
                }

                With frm_IT
                    .btn_Ja.Text = "OK"
                    .btn_Ja.Location = .btn_Nein.Location
                    .btn_Nein.Visible = False
                    .btn_Abbrechen.Visible = True

                    .txt_info.ScrollBars = ScrollBars.Both
                    .txt_info.Text = strText
                    .txt_info.Multiline = True
                    .txt_info.SelectionStart = 0
                    .txt_info.SelectionLength = 0
                    .Text = "Programm beenden?"

                    Dim dirres As DialogResult = .ShowDialog
                    ' Only Cancel keeps the program open. Any other result goes on closing without
                    ' saving the images.
                    If dirres = Windows.Forms.DialogResult.Cancel Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End With
            End If
        End If

        ' Settings are either saved without asking to JaldaVoSettings.xml under settPfad, or
        ' checked by SettingsBeiProgrammendePruefen, whose False result cancels closing.
        If sett.EinstellungenAutoSpeichern Then
            Dim strPfadName As String = settPfad & "JaldaVoSettings.xml"
            stb_Std.Text = "Geänderte Einstellungen werden autom. gespeichert..."
            OptionenSpeichern(strPfadName, True)
        Else
            If Not SettingsBeiProgrammendePruefen() Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Four hot key slots. Only slots whose first field holds the string "True" are
        ' unregistered.
        For intHotKey As Integer = 0 To 3
            If sett.HotKey(intHotKey, 0) = "True" Then UnregisterGlobalHotKey(intHotKey)
        Next

        '#### Löschen der gespeicherten Bilder ####
        If objSicherung.Count > 0 Then
            Try
                ' Old "Sicherung_" files are deleted only when new images are about to be written,
                ' so earlier backups remain when nothing is unsaved.
                Dim dirinfoC As New System.IO.DirectoryInfo(undoPfadSic)
                If dirinfoC.GetFiles.Length > 0 Then
                    For Each finfo As System.IO.FileInfo In dirinfoC.GetFiles
                        If finfo.Name.StartsWith("Sicherung_") Then
                            finfo.Delete()
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show("Dateien im Verzeichnis" & vl & _
                                "der Sicherungs-Undo-Informationen konnten nicht gelöscht werden" & vl2 & _
                                "Versuchen Sie Bitte das Problem anhand der " & vl & _
                                "Originalfehlermeldung zu lösen:" & vl & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        'Sichern der aktuellen Grafiken auf Platte bei Programmende
        Try
            ' Files are numbered with three digits from 000, so the third image becomes
            ' Sicherung_002.bmp. An exception stops the remaining writes and shows one message.
            Dim intFileCount As Integer = 0
            For Each rmkImage As Image In objSicherung
                rmkImage.Save(undoPfadSic & vtr & "Sicherung_" & intFileCount.ToString("D3") & ".bmp")
                intFileCount += 1
            Next
        Catch ex As Exception
            MessageBox.Show("Dateien konnten nicht in Verzeichnis" & vl & _
                            "der Sicherungs-Informationen gespeichert werden" & vl2 & _
                            "Versuchen Sie Bitte das Problem anhand der " & vl & _
                            "Originalfehlermeldung zu lösen:" & vl & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' Undo files of this instance start with its process ID, so files of other running
            ' instances are left alone.
            Dim dirinfo As New System.IO.DirectoryInfo(undoPfad)
            If dirinfo.GetFiles.Length > 0 Then
                For Each finfo As System.IO.FileInfo In dirinfo.GetFiles
                    If finfo.Name.StartsWith(prozessID.ToString) Then
                        finfo.Delete()
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Dateien im Verzeichnis" & vl & _
                            "der Undo-Informationen konnten nicht gelöscht werden" & vl2 & _
                            "Versuchen Sie Bitte das Problem anhand der " & vl & _
                            "Originalfehlermeldung zu lösen:" & vl & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            'Löschen der temporär in den Programm-Pfad kopierten JaldaVo_Uebergabe-Files
            '(Dienen als temporäre Übergabe an andere/r Software/Anwendung)
            If settPfad.Trim = String.Empty Then Exit Try
            Dim pfad As String = settPfad
            Dim dirinfoC As New System.IO.DirectoryInfo(pfad)
            For Each finfo As System.IO.FileInfo In dirinfoC.GetFiles
                ' Every file in settPfad whose name starts with "JaldaVo_Uebergabe" is deleted,
                ' whatever its extension.
                If finfo.Name.StartsWith("JaldaVo_Uebergabe") Then
                    finfo.Delete()
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Problem beim Löschen der temporären Datei(en), die zur" & vl & _
                            "Übernahme in ein externes Programm erzeugt wurden." & vl2 & _
                            "Versuchen Sie Bitte das Problem anhand der " & vl & _
                            "Originalfehlermeldung zu lösen:" & vl & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Try
            'Löschen der temporär in lokales Windows-Verzeichnis kopierten JaldaVo.chm
            '(Sonst kann die Datei nicht ersetzt werden z.B. beim Update))
            If Me.hilfePfadLokal = String.Empty Then Exit Sub
            If IO.File.Exists(Me.hilfePfadLokal) Then
                IO.File.Delete(Me.hilfePfadLokal)
            End If
        Catch ex As Exception
            MessageBox.Show("Problem beim Löschen der temporär auf das lokale Verzeichnis" & vl & _
                "kopierten Hilfedatei ('" & hilfePfadLokal & "')." & vl2 & _
            "Versuchen Sie Bitte das Problem anhand der" & vl & _
            "Originalfehlermeldung zu lösen:" & vl & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Only file drops are handled. A drop of several files is refused as a whole, so none of them
    ''' is opened.
    ''' </summary>
    Private Sub Frm_JaldaVo_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            'vorhandene Datei per Drag & Drop (escl. Menü-Drop)
            Dim aryFile() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If aryFile.GetLength(0) > 1 Then
                MessageBox.Show("Es darf nur maximal 1 Datei per Drag & Drop zugewiesen werden", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim strPfad As String = aryFile(0)
            If IO.File.Exists(strPfad) Then
                ' Only an existing path reaches DateiOeffnen. A missing file only produces a
                ' message.
                DateiOeffnen(strPfad, False)
            Else
                MessageBox.Show("Datei nicht gefunden", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
    Private Sub Frm_JaldaVo_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Link is offered for any dragged data, including non-file formats, which DragDrop then
        ' ignores.
        e.Effect = DragDropEffects.Link
    End Sub

#End Region

End Class
