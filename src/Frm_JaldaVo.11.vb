' Implements part of the main window's behaviour: snapping a mouse point to the picture edges,
' wheel scrolling and zooming, follow-up steps after scaling or rotating, an info dialog about
' marked tabs, reopening files from the backup folder, and copying the settings into the options
' dialog. MagnetWirkung shares state with the rest of the form through byteMagnet, the intMagnet
' threshold array, rbPos, aktPic and sett. The options path runs in a fixed order:
' Mnu_ExOptionen_Click fills the hotkey lists, then Settings_in_Optionsfenster_uebertragen loads
' the current values, then the dialog is shown and its values are taken back.
Imports System.IO
Imports System.Text

Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "Deklarationen allgemein"

#End Region

#Region "Magnetbereich"
    ''' <summary>
    ''' verlagert den Aufrufwert bei aktivierter Magnetwirkung näher an den entsprechenden Wert
    ''' </summary>
    ''' <param name="x">x-Wert</param>
    ''' <param name="y">y-Wert</param>
    ''' <param name="M_x">x-Wert der Mausposition</param>
    ''' <param name="M_y">y-Wert der Mausposition</param>
    ''' <param name="BereichErfassen">Bereich mit Maus erfassen</param>
    Private Sub MagnetWirkung(ByRef x As Integer, ByRef y As Integer, ByRef M_x As Integer, ByRef M_y As Integer, BereichErfassen As Boolean)
        ' A byteMagnet of 0 turns snapping off, so x and y are left unchanged and the cursor is
        ' not touched.
        If byteMagnet = 0 Then
            Exit Sub
        End If

        ' intBildBreite holds the picture's height and intBildHoehe its width. Below,
        ' intBildBreite is used as the bottom y and intBildHoehe as the right x.
        Dim intBildBreite As Integer = aktPic.Height
        Dim intBildHoehe As Integer = aktPic.Width

        'Bereichsvariable setzen
        Dim bMagnet_Bereich As Byte

        ' The point is sorted into a 3x3 grid numbered row*3+column. Rows are top 0-2, middle 3-5
        ' and bottom 6-8; columns are left, centre and right. For example, M_y below intMagnet(0)
        ' with M_x above intMagnet(3) gives region 2, the top-right corner. In this branch the
        ' thresholds intMagnet(0..3) are used as they stand.
        If BereichErfassen Then
            If M_y < intMagnet(0) Then
                bMagnet_Bereich = 1
                If M_x < intMagnet(2) Then
                    bMagnet_Bereich = 0
                End If

                If M_x > intMagnet(3) Then
                    bMagnet_Bereich = 2
                End If
            ElseIf M_y > intMagnet(1) Then
                bMagnet_Bereich = 7

                If M_x < intMagnet(2) Then
                    bMagnet_Bereich = 6
                End If

                If M_x > intMagnet(3) Then
                    bMagnet_Bereich = 8
                End If
            Else
                bMagnet_Bereich = 4

                If M_x < intMagnet(2) Then
                    bMagnet_Bereich = 3
                End If

                If M_x > intMagnet(3) Then
                    bMagnet_Bereich = 5
                End If
            End If
        Else
            ' In this branch the thresholds intMagnet(4..7) are rebuilt one pixel around rbPos
            ' before classifying. Each guard only refreshes its threshold while the mouse lies
            ' inside the picture on that side, otherwise the value stored earlier is kept.
            If M_y > 0 Then
                intMagnet(4) = rbPos.Y - 1
            End If

            If M_y < intBildBreite Then
                intMagnet(5) = rbPos.Y + 1
            End If

            If M_x > 0 Then
                intMagnet(6) = rbPos.X - 1
            End If

            If M_x < intBildHoehe Then
                intMagnet(7) = rbPos.X + 1
            End If

            ' Same 3x3 classification as above, measured against the band around rbPos.
            If M_y < intMagnet(4) Then
                bMagnet_Bereich = 1
                If M_x < intMagnet(6) Then
                    bMagnet_Bereich = 0
                End If

                If M_x > intMagnet(7) Then
                    bMagnet_Bereich = 2
                End If
            ElseIf M_y > intMagnet(5) Then
                bMagnet_Bereich = 7

                If M_x < intMagnet(6) Then
                    bMagnet_Bereich = 6
                End If

                If M_x > intMagnet(7) Then
                    bMagnet_Bereich = 8
                End If
            Else
                bMagnet_Bereich = 4

                If M_x < intMagnet(6) Then
                    bMagnet_Bereich = 3
                End If

                If M_x > intMagnet(7) Then
                    bMagnet_Bereich = 5
                End If
            End If
        End If

        ' The snap targets depend on RahmenAusschnittOhneLinien. When it is set, the near edges
        ' become -1 and the far edges become size-1; otherwise they become 0 and size-2. Example:
        ' with a picture width of 200 and the setting off, the right-edge x is 198.
        Dim bOffset As Boolean = sett.RahmenAusschnittOhneLinien

        Dim bOffsetValue As Integer = 0
        If bOffset Then
            bOffsetValue = -1
            intBildBreite -= 1
            intBildHoehe -= 1
        Else
            intBildBreite -= 2
            intBildHoehe -= 2
        End If

        ' Region 4 (centre) never moves the point. For edge regions, byteMagnet 2 pulls the
        ' matching coordinate onto that edge; any other non-zero value only shows the cross
        ' cursor. For corner regions, byteMagnet 2 snaps to whichever of the two edges is closer,
        ' while other values pin both coordinates to the corner.
        Select Case bMagnet_Bereich
            Case 4
                aktPic.Cursor = Cursors.Cross
            Case 1
                If byteMagnet = 2 Then
                    aktPic.Cursor = Cursors.PanNorth
                    x = M_x
                    y = bOffsetValue
                Else
                    aktPic.Cursor = Cursors.Cross
                End If
            Case 3
                If byteMagnet = 2 Then
                    aktPic.Cursor = Cursors.PanWest
                    x = bOffsetValue
                    y = M_y
                Else
                    aktPic.Cursor = Cursors.Cross
                End If
            Case 5
                If byteMagnet = 2 Then
                    aktPic.Cursor = Cursors.PanEast
                    x = intBildHoehe
                    y = M_y
                Else
                    aktPic.Cursor = Cursors.Cross
                End If
            Case 7
                If byteMagnet = 2 Then
                    aktPic.Cursor = Cursors.PanSouth
                    x = M_x
                    y = intBildBreite
                Else
                    aktPic.Cursor = Cursors.Cross
                End If
            Case 0
                If byteMagnet = 2 Then
                    ' M_x and M_y are the distances to the left and top edges. For example, M_x=5
                    ' and M_y=3 means the top edge is closer, so y snaps to the top.
                    If M_x > M_y Then
                        aktPic.Cursor = Cursors.PanNorth
                        x = M_x
                        y = bOffsetValue
                    Else
                        aktPic.Cursor = Cursors.PanWest
                        x = bOffsetValue
                        y = M_y
                    End If
                Else
                    aktPic.Cursor = Cursors.PanNW
                    x = bOffsetValue
                    y = bOffsetValue
                End If
            Case 2
                If byteMagnet = 2 Then
                    ' Compares the distance to the right edge (intBildHoehe-M_x) with the distance
                    ' to the top (M_y). The larger right distance means the point snaps to the
                    ' top.
                    If intBildHoehe - M_x > M_y Then
                        aktPic.Cursor = Cursors.PanNorth
                        x = M_x
                        y = bOffsetValue
                    Else
                        aktPic.Cursor = Cursors.PanEast
                        x = intBildHoehe
                        y = M_y
                    End If
                Else
                    aktPic.Cursor = Cursors.PanNE
                    x = intBildHoehe
                    y = bOffsetValue
                End If
            Case 6
                If byteMagnet = 2 Then
                    ' Compares the distance to the left edge (M_x) with the distance to the bottom
                    ' (intBildBreite-M_y). When the left edge is farther, the point snaps to the
                    ' bottom.
                    If M_x > intBildBreite - M_y Then
                        aktPic.Cursor = Cursors.PanSouth
                        x = M_x
                        y = intBildBreite
                    Else
                        aktPic.Cursor = Cursors.PanWest
                        x = bOffsetValue
                        y = M_y
                    End If
                Else
                    aktPic.Cursor = Cursors.PanSW
                    x = bOffsetValue
                    y = intBildBreite
                End If
            Case 8
                If byteMagnet = 2 Then
                    ' Compares the distances to the right and bottom edges, both measured against
                    ' the offset-adjusted sizes, and snaps to the nearer one.
                    If intBildHoehe - M_x > intBildBreite - M_y Then
                        aktPic.Cursor = Cursors.PanSouth
                        x = M_x
                        y = intBildBreite
                    Else
                        aktPic.Cursor = Cursors.PanEast
                        x = intBildHoehe
                        y = M_y
                    End If
                Else
                    aktPic.Cursor = Cursors.PanSE
                    x = intBildHoehe
                    y = intBildBreite
                End If
        End Select
    End Sub
#End Region

#Region "überschriebene Ereignisse"
    ''' <summary>
    ''' Without an image the wheel does nothing. Otherwise a plain wheel scrolls the panel by 10
    ''' pixels, and Ctrl+wheel zooms through the existing toolbar zoom handler.
    ''' </summary>
    Private Sub Frm_JaldaVo_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseWheel
        If aktPic.Image Is Nothing Then
            Exit Sub
        End If

        If e.Delta > 0 Then
            Dim blnZoomModfier As Boolean = False
            ' The check uses equality, so only Ctrl on its own counts. Ctrl together with Shift or
            ' Alt falls through to scrolling.
            If System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
                blnZoomModfier = True
            End If

            If Not blnZoomModfier Then
                ' AutoScrollPosition reads back negative offsets but is set with positive ones, so
                ' both parts are negated. Subtracting 10 from the positive y moves the view up on
                ' a forward wheel turn.
                aktPnl.AutoScrollPosition = New Point(-aktPnl.AutoScrollPosition.X, -10 - aktPnl.AutoScrollPosition.Y)
            Else
                ' Forward rotation with Ctrl is routed to the zoom-minus button. Backward rotation
                ' below goes to zoom-plus.
                Tb_ScrZoomMinusPlus_Click(tb_ScrZoomMinus, Nothing)
            End If
        Else
            Dim blnZoomModfier As Boolean = False
            If System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
                blnZoomModfier = True
            End If

            If Not blnZoomModfier Then
                aktPnl.AutoScrollPosition = New Point(-aktPnl.AutoScrollPosition.X, 10 - aktPnl.AutoScrollPosition.Y)
            Else
                Tb_ScrZoomMinusPlus_Click(tb_ScrZoomPlus, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scaling and rotation share one pattern: GrafikUebernahmeNachBearbeitung runs with their own
    ''' argument (0 or 1), and only when it returns True do the optional automatic copy and save-as
    ''' dialog follow, in that order.
    ''' </summary>
    Private Sub GrafSkal_Click(ByVal sender As Object, e As EventArgs) Handles mnu_GrafSkal.Click, tb_GrafSkal.Click
        If Not GrafikUebernahmeNachBearbeitung(0) Then Exit Sub
        If sett.AutoKopie Then
            BearbKopie_Click(mnu_BearbKopie, Nothing)
        End If

        If sett.AutoSpeichernDialog Then
            Mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
        End If
    End Sub

    Private Sub GrafRot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_GrafRot.Click, mnu_GrafRot.Click
        If Not GrafikUebernahmeNachBearbeitung(1) Then Exit Sub
        If sett.AutoKopie Then
            BearbKopie_Click(mnu_BearbKopie, Nothing)
        End If

        If sett.AutoSpeichernDialog Then
            Mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
        End If
    End Sub
#End Region

#Region "Informationen"
    ''' <summary>
    ''' Builds the info text from tab captions. A caption starting with "[" counts as marked. The
    ''' dialog's text box is made editable with a white background, and its Yes/No buttons are
    ''' hidden because only the text is shown.
    ''' </summary>
    Private Sub Tb_GrafInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_GrafInfo.Click, tb_GrafInfo.Click
        Dim oStd As Cls_std = New Cls_std()
        Dim frm_Info As frm_InfoText = New frm_InfoText()
        frm_Info.txt_info.ReadOnly = False

        frm_Info.btn_Ja.Visible = False : frm_Info.btn_Nein.Visible = False

        Dim rText As String = String.Empty
        Dim zhl As Integer = 0

        Dim rs As StringBuilder = New System.Text.StringBuilder()

        ' The scan stops at the first tab with an empty caption, so marked tabs after it are not
        ' counted.
        For Each TabR As TabPage In tab_scr.TabPages
            rText = TabR.Text
            If rText = String.Empty Then
                Exit For
            End If

            If rText.StartsWith("[") Then
                zhl = zhl + 1
                rs.AppendLine(rText)
            End If
        Next

        If zhl = 0 Then
            frm_Info.Text = "Informationen zu Registern in Applikation"
            frm_Info.txt_info.Text = "Keines der Register ist markiert bzw. aktuelles Register enthält keine Grafik"
        ElseIf zhl = 1 Then
            Dim aktRegText As String = aktReg.Text
            If aktRegText.StartsWith("[") Then
                ' A trailing "*" is dropped from the caption before it goes into the window title.
                If aktRegText.EndsWith("*") Then
                    aktRegText = aktRegText.Substring(0, aktRegText.Length - 1)
                End If
                frm_Info.Text = "Informationen zu Grafik in Register '" & aktRegText & "'"
                ' The tab's index in regInfo is looked up so GrafikInfo_alsText can report the
                ' stored data next to the image.
                Dim RegInd As Integer = RegInfoIndex_Ermitteln(aktReg)
                frm_Info.txt_info.Text = oStd.GrafikInfo_alsText(aktPic.Image, RegInd, regInfo)
            Else
                frm_Info.Text = "Information zu markiertem Register"
                frm_Info.txt_info.Text = "Aktuell ist folgendes  Register zur (Sammel-)Bearbeitung markiert:" & vbCrLf & rs.ToString
            End If
        Else
            frm_Info.Text = "Information zu markierten Registern"
            frm_Info.txt_info.Text = "Aktuell sind " & zhl.ToString & " Register zur Sammelbearbeitung markiert:" & vbCrLf & rs.ToString
        End If

        frm_Info.txt_info.BackColor = Color.White

        frm_Info.ShowDialog()
        frm_Info.Dispose()
    End Sub
#End Region

#Region "Datei"
    ''' <summary>
    ''' erneute Integration der Grafiken aus letzter Sitzung in Register /Lese- und Schreibfunktionen)
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Eventargument</param>
    ''' <remarks>Letztmalige Bearbeitung: 14.02.2017</remarks>
    Private Sub Mnu_ExWarmstart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_ExWarmstart.Click
        ' Reopens files left in the undo/backup folder undoPfadSic. Each chosen path is passed to
        ' DateiOeffnen with True, one at a time in list order.
        Dim PfadSicherung As String = undoPfadSic
        Dim UndoDatInfo As DirectoryInfo = New DirectoryInfo(PfadSicherung)
        ' Only the number of files is used for the empty check and the prompt. The actual list is
        ' read again later, so a folder that changes in the meantime may yield a different set.
        Dim iMax As Integer = UndoDatInfo.GetFiles().Length

        Dim listUndoDat2 As New ArrayList
        If iMax = 0 Then
            MessageBox.Show("Es wurden keine Dateien im Sicherungsverzeichnis" & vl & "'" & undoPfadSic & "'" & vl & "gefunden", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim drUndoDat As DialogResult

        ' The loop repeats until the answer is Yes or No. Cancel opens a file picker. Choosing
        ' files there is turned into Yes, so the loop ends with that selection; cancelling the
        ' picker asks the main question again.
        Do
            drUndoDat = MessageBox.Show("Es wurden " & iMax.ToString & " Dateien im Sicherungsverzeichnis" & vl & "'" & undoPfadSic & "'" & vl & "gefunden." & vl2 & "Sollen die Dateien in neuen Registern hinzugefügt werden?" & vl2 & " Ja = Alle Dateien werden hinzugefügt" & vl & " Nein = Dateien werden nicht hinzugefügt" & vl & " Abbrechen = Verzeichnis wird zur Dateiauswahl geöffnet", "Grafiken integrieren?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If drUndoDat = Windows.Forms.DialogResult.Cancel Then
                Dim ofd_UndoDateien As OpenFileDialog = New OpenFileDialog()
                ofd_UndoDateien.Title = "Dateien aus letzter Sitzung hinzufügen ..."
                ofd_UndoDateien.Filter = "Alle Dateien (*.*)|*.*"
                ofd_UndoDateien.Multiselect = True
                ofd_UndoDateien.InitialDirectory = PfadSicherung

                If ofd_UndoDateien.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    listUndoDat2.AddRange(ofd_UndoDateien.FileNames)
                    drUndoDat = Windows.Forms.DialogResult.Yes
                End If
                ofd_UndoDateien.Dispose()
            ElseIf drUndoDat = Windows.Forms.DialogResult.Yes Then
                ' Yes with no picker adds every file in the folder by full path.
                For Each dateiName As FileInfo In UndoDatInfo.GetFiles("*.*")
                    listUndoDat2.Add(dateiName.FullName)
                Next
            End If
        Loop Until drUndoDat = Windows.Forms.DialogResult.Yes Or drUndoDat = Windows.Forms.DialogResult.No

        ' If the answer was No, the list is empty and nothing is opened.
        If listUndoDat2.Count > 0 Then
            For Each DateiName As Object In listUndoDat2
                DateiOeffnen(CStr(DateiName), True)
            Next
        End If
    End Sub
#End Region

#Region "Einstellungen"
    ''' <summary>
    ''' Einstellungsfenster öffnen und Einstellungen nach dem Schließen des Fensters übernehmen
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Eventargument</param>
    ''' <remarks>Letztmalige Bearbeitung: 03.08.2018</remarks>
    Private Sub Mnu_ExOptionen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_ExOptionen.Click
        ' All four hotkey combo boxes get the same key list from sett.HotKeyListe, and index 0 is
        ' preselected so each has a value before the stored hotkeys are matched. With an empty
        ' list, setting SelectedIndex to 0 throws.
        Dim frmOpt As Frm_Opt = New Frm_Opt()

        'DropDown-Fenster für Bearbeitungsaktionen befüllen
        Dim FrmOpt_Referenz As Frm_Opt = frmOpt
        For Each HotKey As DictionaryEntry In sett.HotKeyListe
            FrmOpt_Referenz.cbo_HKScrHotKey.Items.Add(HotKey.Key)
            FrmOpt_Referenz.cbo_HKWindHotKey.Items.Add(HotKey.Key)
            FrmOpt_Referenz.cbo_HKElemHotKey.Items.Add(HotKey.Key)
            FrmOpt_Referenz.cbo_HKAreaHotKey.Items.Add(HotKey.Key)
        Next

        FrmOpt_Referenz.cbo_HKScrHotKey.SelectedIndex = 0
        FrmOpt_Referenz.cbo_HKWindHotKey.SelectedIndex = 0
        FrmOpt_Referenz.cbo_HKElemHotKey.SelectedIndex = 0
        FrmOpt_Referenz.cbo_HKAreaHotKey.SelectedIndex = 0

        Dim strErr As String = String.Empty
        ' A True result means loading failed. strErr then names the setting that was being
        ' handled, and the dialog is still shown so the user can correct it.
        If Settings_in_Optionsfenster_uebertragen(strErr, frmOpt) Then
            MessageBox.Show("Probleme bei der Uebernahme der Einstellungen fuer '" & strErr & "'." & vbCrLf & "Bitte Daten im folgenden Fenster korrigieren, übernehmen und Einstellungen erneut speichern beim Beenden des Programms", "Problem bei der Datenübernahme", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' Values are taken back only when the dialog closes with OK. A True result from the
        ' transfer back again signals a problem.
        If frmOpt.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Settings_aus_Optionsfenster_uebernehmen(strErr, frmOpt) Then
                MessageBox.Show("Probleme bei der Uebernahme der Einstellungen aus dem Optionsfenster", "Problem bei der Datenübernahme", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        FrmOpt_Referenz = Nothing
        frmOpt.Dispose()
    End Sub

    ''' <summary>
    ''' Copies every setting into the controls of the given options window. Before each step, mldg
    ''' is set to a description of that step, so if any exception occurs, the caller receives the
    ''' description of the step that failed. The function returns True on error and False on
    ''' success.
    ''' </summary>
    Private Function Settings_in_Optionsfenster_uebertragen(ByRef mldg As String, frm As Frm_Opt) As Boolean
        Dim blnErr As Boolean = False

        Try
            Dim FrmOpt_Referenz As Frm_Opt = frm
            mldg = "Allgemein: AutoMinimierung bei Programmstart"
            FrmOpt_Referenz.chk_allgAutoMini.Checked = sett.AutoMinimierung

            mldg = "Allgemein: Einstellungen bei Programmende automatisch speichern"
            FrmOpt_Referenz.chk_AllgSpBeenden.Checked = sett.EinstellungenAutoSpeichern

            mldg = "Allgemein: Nur primären Bildschirm verwenden"
            FrmOpt_Referenz.chk_AllgNurPrimaer.Checked = sett.NurPrimaer

            mldg = "Allgemein: Abfrage bei Programmende, wenn Grafiken noch nicht gespeichert"
            FrmOpt_Referenz.chk_AllgAbfrGrafik.Checked = sett.Abfrage_ungespeicherteGrafiken

            mldg = "Allgemein: Automatisch Speichern Dialog aufrufen"
            FrmOpt_Referenz.chk_AutoSave.Checked = sett.AutoSpeichernDialog

            'Einstellung für Druckausrichtung
            mldg = "Allgemein: Druckausrichtung horizontal"
            ' SelectedItem only changes when the stored value matches an entry in the list.
            FrmOpt_Referenz.cbo_drAusrHori.SelectedItem = sett.DruckAusrichtungHorizontal

            mldg = "Allgemein: Druckausrichtung vertikal"
            FrmOpt_Referenz.cbo_drAusrVert.SelectedItem = sett.DruckAusrichtungVertikal

            'Anzahl Undo-Schritte
            mldg = "Allgemein: Anzahl Schritte Undo"
            ' NumericUpDown.Value throws when the stored number lies outside the control's
            ' Minimum/Maximum. The Catch then reports this step through mldg.
            FrmOpt_Referenz.nup_Undo.Value = sett.UndoAnzahl

            mldg = "Screenshot: Screenshot-Art 'Element' anzeigen"
            FrmOpt_Referenz.chk_AllgAnzeigeElement.Checked = sett.Anzeige_ElementScreenshot

            mldg = "Screenshot: Aktualisierungsrate bei Screenshot-Art 'Bereich'"
            FrmOpt_Referenz.nup_Aktualisierung.Value = sett.Aktualisierungsrate

            mldg = "Speichern: Qualität JPG-Komprimierung"
            FrmOpt_Referenz.nup_jpgQuali.Value = sett.Speichern_JPG_Qualitaet

            mldg = "Speichern: Aktivierung TIF-Komprimierung"
            ' The TIF compression flag maps to index 0 (False) or 1 (True) of the combo box.
            If sett.Speichern_TIF_Komprimierung = False Then
                FrmOpt_Referenz.cbo_tifCompr.SelectedIndex = 0
            Else
                FrmOpt_Referenz.cbo_tifCompr.SelectedIndex = 1
            End If

            mldg = "Icon-Anzeige in Speichern-Dialog"
            FrmOpt_Referenz.chk_SpIconAnzeige.Checked = sett.Speichern_IconAnzeige

            mldg = "Speichern: Standard-Dateiformat"
            ' Known extensions map to fixed list positions 0-4. Any other value leaves the combo
            ' box's current selection unchanged.
            Select Case sett.Dateiformat
                Case ".bmp"
                    FrmOpt_Referenz.cbo_SpDatFormat.SelectedIndex = 0
                Case ".png"
                    FrmOpt_Referenz.cbo_SpDatFormat.SelectedIndex = 1
                Case ".jpg"
                    FrmOpt_Referenz.cbo_SpDatFormat.SelectedIndex = 2
                Case ".gif"
                    FrmOpt_Referenz.cbo_SpDatFormat.SelectedIndex = 3
                Case ".tif"
                    FrmOpt_Referenz.cbo_SpDatFormat.SelectedIndex = 4
            End Select

            mldg = "Speichern: Standard-Dateiformat festlegen"
            ' The same flag drives both the checkbox and the enabled state of the related label
            ' and combo box, so the format choice is only editable when it is kept.
            FrmOpt_Referenz.chk_SpFormatBehalten.Checked = sett.DateiformatSpeichern
            FrmOpt_Referenz.lbl_SpDatFormat.Enabled = sett.DateiformatSpeichern
            FrmOpt_Referenz.cbo_SpDatFormat.Enabled = sett.DateiformatSpeichern

            mldg = "Speichern: Standard-Verzeichnis"
            FrmOpt_Referenz.txt_SpPfad.Text = sett.StandardVerzeichnis

            mldg = "Speichern: Standard-Verzeichnis festlegen"
            ' As with the format, the path field, its label and its browse button are only enabled
            ' when the directory is kept.
            FrmOpt_Referenz.chk_SpPfadBehalten.Checked = sett.StandardVerzeichnisSpeichern
            FrmOpt_Referenz.lbl_SpDatPfad.Enabled = sett.StandardVerzeichnisSpeichern
            FrmOpt_Referenz.txt_SpPfad.Enabled = sett.StandardVerzeichnisSpeichern
            FrmOpt_Referenz.btn_SpPfad.Enabled = sett.StandardVerzeichnisSpeichern

            'Ansicht
            mldg = "Ansicht: Einstellung Zoomstufe 'Optimal_bis100%'"
            FrmOpt_Referenz.chk_AnsZoom100.Checked = sett.ZoomOptimal_bis100

            mldg = "Ansicht: Einstellung 'Zoomfenster variabel anzeigen'"
            FrmOpt_Referenz.chk_AnsZoomVariabel.Checked = sett.ZoomFensterVariabel

            mldg = "Ansicht: Einstellung 'Fadenkreuz automatisch anzeigen'"
            FrmOpt_Referenz.chk_AnsFKAnz.Checked = True

            mldg = "Ansicht: Einstellung Farbe Fadenkreuz"
            FrmOpt_Referenz.lbl_AnsFKFarbBsp.BackColor = sett.FadenkreuzFarbe

            mldg = "Ansicht: Einstellung Farbe Rahmen"
            FrmOpt_Referenz.lbl_AnsRhmFarbBsp.BackColor = sett.RahmenFarbe

            mldg = "Ansicht: Einstellung 'Innenbereich Rahmen transparent ausfüllen'"
            FrmOpt_Referenz.chk_AnsRhmTransp.Checked = sett.RahmenTransparent

            mldg = "Ansicht: Einstellung 'Nur Innenbereich Rahmen erfassen' (ohne Linien)"
            FrmOpt_Referenz.chk_AnsRhmOhneLinie.Checked = sett.RahmenAusschnittOhneLinien

            mldg = "Ansicht: Einstellung min. Prozentgröße für Gitteranzeige"
            FrmOpt_Referenz.nup_AnsGitterZoom.Value = sett.GitterProzent

            mldg = "Ansicht: Einstellung Farbe Gitteranzeige"
            FrmOpt_Referenz.lbl_AnsGitterFarbBsp.BackColor = sett.GitterFarbe

            mldg = "Ansicht: Einstellung 'Bereich Magnetwirkung'"
            FrmOpt_Referenz.nup_AnsMagn.Value = sett.Magnetbereich

            mldg = "Ansicht: Einstellung 'Magnetwirkung bei 2tem Punkt maximieren'"
            FrmOpt_Referenz.chk_AnsMagnMax.Checked = sett.MagnetMax_2terPunkt

            'Programmoberfläche
            mldg = "Programmoberfläche: Miminalmodus aktivieren"
            FrmOpt_Referenz.chk_ProgMini.Checked = sett.Anzeige_Minimieren

            mldg = "Programmoberfläche: Vorschaufenster Registerinhalt"
            FrmOpt_Referenz.chk_ProgRegVor.Checked = sett.RegVorschau

            mldg = "Programmoberfläche: Höhe Vorschaufenster Registerinhalt"
            FrmOpt_Referenz.nup_ProgRegHoehe.Value = sett.RegVorschHoehe

            mldg = "Programmoberfläche: Breite Vorschaufenster Registerinhalt"
            FrmOpt_Referenz.nup_ProgRegBreite.Value = sett.RegVorschBreite

            mldg = "Programmoberfläche: Einstellung Farbe Vorschaufenster Register"
            FrmOpt_Referenz.lbl_ProgRegVorAktFarbe.BackColor = sett.RegVorschFarbe
            FrmOpt_Referenz.pic_ProgRegVor.BackColor = sett.RegVorschFarbe

            mldg = "Programmoberfläche: Vorschaufenster Registerinhalt unten"
            FrmOpt_Referenz.chk_ProgRegVorUnten.Checked = sett.RegVorschUnten

            'Symbolleisten
            mldg = "Symbolleisten: Anzeige Symbolleiste 'Standard'"
            ' Toolbar entries are only ever checked here, never cleared, so the list starts from
            ' its unchecked state in a new dialog.
            If sett.SymbolleisteStandard Then FrmOpt_Referenz.lst_Symb.SetItemChecked(0, True)

            mldg = "Symbolleisten: Anzeige Symbolleiste 'Ansicht'"
            If sett.SymbolleisteAnsicht Then FrmOpt_Referenz.lst_Symb.SetItemChecked(1, True)

            mldg = "Symbolleisten: Anzeige Symbolleiste 'Grafik'"
            If sett.SymbolleisteGrafik Then FrmOpt_Referenz.lst_Symb.SetItemChecked(2, True)

            mldg = "Symbolleisten: Anzeige Symbolleiste 'Rahmen'"
            If sett.SymbolleisteRahmen Then FrmOpt_Referenz.lst_Symb.SetItemChecked(3, True)

            'Externe Programme
            mldg = "Externe Programme: Pfad 'externes Programm 1'"
            ' sett is indexed as (program 0-2, field). Field 0 holds the path, 1 the label and 2
            ' the parameters, as the step descriptions show.
            FrmOpt_Referenz.txt_ProgExtPfad1.Text = sett(0, 0)

            mldg = "Externe Programme: Bezeichnung 'externes Programm 1'"
            FrmOpt_Referenz.txt_ProgExtBez1.Text = sett(0, 1)

            mldg = "Externe Programme: Parameter 'externes Programm 1'"
            FrmOpt_Referenz.txt_ProgExtParam1.Text = sett(0, 2)

            mldg = "Externe Programme: Pfad 'externes Programm 2'"
            FrmOpt_Referenz.txt_ProgExtPfad2.Text = sett(1, 0)

            mldg = "Externe Programme: Bezeichnung 'externes Programm 2'"
            FrmOpt_Referenz.txt_ProgExtBez2.Text = sett(1, 1)

            mldg = "Externe Programme: Parameter 'externes Programm 2'"
            FrmOpt_Referenz.txt_ProgExtParam2.Text = sett(1, 2)

            mldg = "Externe Programme: Pfad 'externes Programm 3'"
            FrmOpt_Referenz.txt_ProgExtPfad3.Text = sett(2, 0)

            mldg = "Externe Programme: Bezeichnung 'externes Programm 3'"
            FrmOpt_Referenz.txt_ProgExtBez3.Text = sett(2, 1)

            mldg = "Externe Programme: Parameter 'externes Programm 3'"
            FrmOpt_Referenz.txt_ProgExtParam3.Text = sett(2, 2)

            'Pfade für gültige Programme ggfw. Icons und Dateibeschreibung einlesen
            Dim iInd As Integer
            ' Icons are loaded only for non-empty paths that exist on disk. This loop does not
            ' update mldg, so an error here is reported under the last description, the parameters
            ' of program 3.
            For iInd = 0 To 2
                If sett(iInd, 0) <> String.Empty Then
                    Dim ProgDatei As String = sett(iInd, 0)
                    If File.Exists(ProgDatei) Then
                        Dim fi_Datei As Cls_FileInfo = New Cls_FileInfo(ProgDatei)
                        If iInd = 0 Then
                            FrmOpt_Referenz.pic_ProgExt1.Image = fi_Datei.SmallIcon
                        End If
                        If iInd = 1 Then
                            FrmOpt_Referenz.pic_ProgExt2.Image = fi_Datei.SmallIcon
                        End If
                        If iInd = 2 Then
                            FrmOpt_Referenz.pic_ProgExt3.Image = fi_Datei.SmallIcon
                        End If
                    End If
                End If
            Next

            mldg = "Tastenkombination Bildschirm"
            ' HotKey columns 0, 1 and 3 feed the three checkboxes through Convert.ToBoolean;
            ' column 2 is not read here. The key is picked by matching the first two characters of
            ' HotKey(n, 4) against each list entry, and the first match wins.
            FrmOpt_Referenz.chk_HKScrOK.Checked = Convert.ToBoolean(sett.HotKey(0, 0))
            FrmOpt_Referenz.chk_HKScrALT.Checked = Convert.ToBoolean(sett.HotKey(0, 1))
            FrmOpt_Referenz.chk_HKScrUMSCH.Checked = Convert.ToBoolean(sett.HotKey(0, 3))
            For Each do_Element As String In FrmOpt_Referenz.cbo_HKScrHotKey.Items
                ' Substring(0, 2) throws for strings shorter than two characters. That exception
                ' ends the transfer through the Catch and reports this step.
                If do_Element.Substring(0, 2) = sett.HotKey(0, 4).Substring(0, 2) Then
                    FrmOpt_Referenz.cbo_HKScrHotKey.SelectedItem = do_Element
                    Exit For
                End If
            Next

            mldg = "Tastenkombination Fenster"
            FrmOpt_Referenz.chk_HKWindOK.Checked = Convert.ToBoolean(sett.HotKey(1, 0))
            FrmOpt_Referenz.chk_HKWindALT.Checked = Convert.ToBoolean(sett.HotKey(1, 1))
            FrmOpt_Referenz.chk_HKWindUMSCH.Checked = Convert.ToBoolean(sett.HotKey(1, 3))
            For Each do_Element As String In FrmOpt_Referenz.cbo_HKWindHotKey.Items
                If do_Element.Substring(0, 2) = sett.HotKey(1, 4).Substring(0, 2) Then
                    FrmOpt_Referenz.cbo_HKWindHotKey.SelectedItem = do_Element
                    Exit For
                End If
            Next

            mldg = "Tastenkombination Element"
            FrmOpt_Referenz.chk_HKElemOK.Checked = Convert.ToBoolean(sett.HotKey(2, 0))
            FrmOpt_Referenz.chk_HKElemALT.Checked = Convert.ToBoolean(sett.HotKey(2, 1))
            FrmOpt_Referenz.chk_HKElemUMSCH.Checked = Convert.ToBoolean(sett.HotKey(2, 3))
            For Each do_Element As String In FrmOpt_Referenz.cbo_HKElemHotKey.Items
                If do_Element.Substring(0, 2) = sett.HotKey(2, 4).Substring(0, 2) Then
                    FrmOpt_Referenz.cbo_HKElemHotKey.SelectedItem = do_Element
                    Exit For
                End If
            Next

            mldg = "Tastenkombination Bereich"
            FrmOpt_Referenz.chk_HKAreaOK.Checked = Convert.ToBoolean(sett.HotKey(3, 0))
            FrmOpt_Referenz.chk_HKAreaALT.Checked = Convert.ToBoolean(sett.HotKey(3, 1))
            FrmOpt_Referenz.chk_HKAreaUMSCH.Checked = Convert.ToBoolean(sett.HotKey(3, 3))
            For Each do_Element As String In FrmOpt_Referenz.cbo_HKWindHotKey.Items
                If do_Element.Substring(0, 2) = sett.HotKey(3, 4).Substring(0, 2) Then
                    FrmOpt_Referenz.cbo_HKAreaHotKey.SelectedItem = do_Element
                    Exit For
                End If
            Next

            FrmOpt_Referenz = Nothing
        Catch ex As Exception
            blnErr = True
        End Try

        Return blnErr
    End Function
#End Region

End Class
