' Implements the main form's file and edit actions: the save dialog with stored settings loaded
' into it and written back, printing the active tab's image scaled to the page, deleting tabs,
' cutting, copying and pasting tab images through the clipboard, switching to the compact layout,
' and storing and restoring toolbar placement. The methods share aktReg and aktPic for the active
' tab and its picture, the sett settings object, and each tab's Tag holding a GrafikStatus value.
' The regArrSaveImg, regArrSaveID and regArrSavePath lists are handed to frm_Save and read back
' after it closes. Printing runs in two steps: a click handler checks for an image, then
' prDoc.Print raises PrintPage, which Pd_PrintPage draws. Handlers that change a tab's image or
' status finish by calling Menue_Toolbar_GrafikSteuerung(Nothing).
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging
Imports BetterImageProcessorQuantization

Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    ' Menü-Kontext-Objekt deklarieren

    'Variablen für Meldungstexte bei MsgBoxen

    Private Sub SpeichernUnterDialogAufrufen(ByVal imgSp As Image, ByVal strVerz As String, ByVal strDatei As String, ByVal strForm As String, ByVal vorgabe As Boolean, ByVal arrFavAlle As ArrayList)
        ' The strForm and strVerz arguments are only defaults: a fixed file format from the
        ' settings replaces strForm, and otherwise the extension kept in tb_DatSpeichUnt.Tag from
        ' the last save is used. A fixed standard directory replaces strVerz in the same way.
        If sett.DateiformatSpeichern = True Then
            strForm = sett.Dateiformat
        Else
            strForm = tb_DatSpeichUnt.Tag
        End If
        If sett.StandardVerzeichnisSpeichern = True Then
            strVerz = sett.StandardVerzeichnis
        End If
        ' Sicherstellen, dass in regArrSaveImg immer topActiveReg.Image vorhanden ist
        If regArrSaveImg.Count = 0 Then
            ' frm_Save receives these lists by reference, so each must hold at least one entry.
            ' When the caller has not filled them, the single image and its directory are added.
            regArrSaveImg.Add(imgSp)
        End If
        If regArrSavePath.Count = 0 Then
            regArrSavePath.Add(strVerz)
        End If

#Region "Formular beziehen und via setter den Programmeinstellungen anpassen"
        ' The literal True is passed where the vorgabe parameter could go, so the dialog is built
        ' the same way whatever the caller passes.
        Dim frm_sp As New frm_Save(imgSp, strVerz, strDatei, strForm, True, arrFavAlle, sett.Speichern_IconAnzeige, regArrSaveImg, regArrSaveID, regArrSavePath)
        ' Anzeigeoptionen holen aus Programm-Einstellungen
        frm_sp.tb_AnsFilter.Checked = sett.Speichern_Ansicht_Filter
        frm_sp.tb_AnsZoomOpt.Checked = sett.Speichern_Ansicht_AutoZoom
        ' Anzeigen-Optionen holen aus Programm-Einstellungen
        frm_sp.nup_jpgQuali.Value = sett.Speichern_JPG_Qualitaet
        ' The boolean TIF setting picks the combo entry: True selects index 1 and False selects
        ' index 0.
        If sett.Speichern_TIF_Komprimierung = True Then
            frm_sp.cbo_tifCompr.SelectedIndex = 1
        Else
            frm_sp.cbo_tifCompr.SelectedIndex = 0
        End If
        ' 3.4) Mutli-Optionen
        ' Letzte Vorlage aus Einstellungen wiederherstellen
        frm_sp.txt_MTempl.Text = sett.Speichern_MultiVorlage
        frm_sp.chk_MAutoOpen.Checked = sett.Speichern_Explorer_AutoOeffnen
        frm_sp.chk_MMessage.Checked = sett.Speichern_Msg_AutoAnzeige
#End Region

        Cursor = Cursors.WaitCursor
        ' My.Computer.Screen is the primary screen, so a position stored on another monitor counts
        ' as outside. For example, a stored point (-1200, 300) falls outside a primary screen
        ' starting at (0, 0), and the dialog opens at (50, 50).
        Dim screen As Rectangle = My.Computer.Screen.Bounds
        Dim fensterPosition As New Point(sett.FensterSavePosition_Links, sett.FensterSavePosition_Oben)
        If screen.Contains(fensterPosition) = False Then
            frm_sp.Top = 50
            frm_sp.Left = 50
        Else
            frm_sp.Top = sett.FensterSavePosition_Oben
            frm_sp.Left = sett.FensterSavePosition_Links
        End If
        frm_sp.Width = sett.FensterSave_Breite
        frm_sp.Height = sett.FensterSave_Hoehe
        ' 3.3) View-Optionen
        ' Splitter-Positionen holen aus Programm-Einstellungen, erst nach der Fenstergröße: sonst
        ' verschiebt die Größenänderung sie bei jedem Aufruf
        frm_sp.spl_Dat_Opt.SplitterDistance = sett.Speichern_SplitterPos_ListView
        frm_sp.spl_Vor.SplitterDistance = sett.Speichern_SplitterPos_Vorschau
        '
        frm_sp.tb_Verz1.Tag = sett.Speichern_Verzeichnis(0)
        frm_sp.tb_Verz2.Tag = sett.Speichern_Verzeichnis(1)
        frm_sp.tb_Verz3.Tag = sett.Speichern_Verzeichnis(2)
        ' The settings below are written back only when the dialog returns OK. The three directory
        ' tags at the end are stored after either result.
        If frm_sp.ShowDialog = DialogResult.OK Then
            ' More than one image in the list means several tabs were saved at once, so every tab
            ' is marked as saved and updated from the lists the dialog filled.
            If regArrSaveImg.Count > 1 Then
                For Each Rg As TabPage In tab_scr.TabPages
                    Dim regIndex As Integer = RegInfoIndex_Ermitteln(Rg)
                    Rg.Tag = Frm_JaldaVo.GrafikStatus.GESPEICHERT
                    Dim i As Integer = 0
                    ' i counts positions in regArrSaveID up to the matching title. When no title
                    ' matches, i ends equal to the list's count, and the active tab keeps its path.
                    For Each strId As String In regArrSaveID
                        ' Status-Wert aus regStatus anhand Register-Bezeichnung und Vergleich zu regArrId ermitteln
                        If strId = Rg.Text Then
                            ' Matching uses the tab title as it stands, markers included, because
                            ' the asterisk is stripped only further down. regArrSaveID must
                            ' therefore hold the titles in their unstripped form.
                            Rg.ToolTipText = "Dateipfad: " & regArrSavePath(i)
                            ' The three regInfo rows for this tab are set to 2, an empty string
                            ' and the saved path. The column comes from RegInfoIndex_Ermitteln.
                            regInfo(1, regIndex) = 2
                            regInfo(2, regIndex) = String.Empty
                            regInfo(3, regIndex) = regArrSavePath(i)
                            Exit For
                        End If
                        i += 1
                    Next
                    ' Unsaved titles lose their asterisk here. For example, "[Bild 1*]" is 9
                    ' characters long, Substring(1, 6) returns "Bild 1", and the title becomes
                    ' "[Bild 1]".
                    If Rg.Text.EndsWith("*]") Then
                        Rg.Text = "[" & Rg.Text.Substring(1, Rg.Text.Length - 3) & "]"
                    ElseIf Rg.Text.EndsWith("*") Then
                        Rg.Text = Rg.Text.Substring(0, 3)
                    End If
                    If Rg.Equals(aktReg) AndAlso i < regArrSaveID.Count Then
                        strDatNamReg = regArrSavePath(i)
                    End If
                Next
            ElseIf imgSp Is aktPic.Image Then
                ' Only a save of the tab's own image gives the tab that file; a saved selection
                ' frame content leaves the tab as it is.
                aktReg.Tag = Frm_JaldaVo.GrafikStatus.GESPEICHERT
                ' In a single save, the chosen full file name is read from the Tag of the dialog's
                ' name combo box. It later supplies the default file extension.
                strDatNamReg = frm_sp.cbo_datName.Tag.ToString
            End If
            ' Window geometry, view options and splitter positions are copied back from the dialog
            ' so that the next call restores them.
            sett.FensterSavePosition_Oben = frm_sp.Top
            sett.FensterSavePosition_Links = frm_sp.Left
            sett.FensterSave_Breite = frm_sp.Width
            sett.FensterSave_Hoehe = frm_sp.Height
            sett.Speichern_Ansicht_Filter = frm_sp.tb_AnsFilter.Checked
            sett.Speichern_Ansicht_AutoZoom = frm_sp.tb_AnsZoomOpt.Checked
            sett.Speichern_SplitterPos_ListView = frm_sp.spl_Dat_Opt.SplitterDistance
            sett.Speichern_SplitterPos_Vorschau = frm_sp.spl_Vor.SplitterDistance
            sett.Speichern_MultiVorlage = frm_sp.txt_MTempl.Text
            sett.Speichern_Explorer_AutoOeffnen = frm_sp.chk_MAutoOpen.Checked
            sett.Speichern_Msg_AutoAnzeige = frm_sp.chk_MMessage.Checked
            ' 4) das letzt gewählte Speicher-Verzeichnis und Dateiformat als Ansicht-Vorgabe festhalten
            If sett.StandardVerzeichnisSpeichern = False Then
                sett.StandardVerzeichnis = frm_sp.tb_cboVerz.Text
            End If
            If sett.DateiformatSpeichern = False Then
                ' The last format becomes the next default. For example, a save to "C:\x\a.png"
                ' stores ".png". In a multi-save where the active tab was not matched,
                ' strDatNamReg keeps its earlier value, and the format is taken from that value.
                sett.Dateiformat = Path.GetExtension(strDatNamReg)
                tb_DatSpeichUnt.Tag = sett.Dateiformat
            End If
            ' Refreshes menu and toolbar enabling now that tab states have changed.
            Menue_Toolbar_GrafikSteuerung(Nothing)
        End If
        Cursor = Cursors.Default
        ' letzte Verzeichnisnamen aus Formular holen und in Einstellungen schreiben
        sett.Speichern_Verzeichnis(0) = frm_sp.tb_Verz1.Tag
        sett.Speichern_Verzeichnis(1) = frm_sp.tb_Verz2.Tag
        sett.Speichern_Verzeichnis(2) = frm_sp.tb_Verz3.Tag
    End Sub

    ''' <summary>
    ''' Walks the codec list returned by GetImageDecoders and returns the first entry whose FormatID
    ''' equals the format's Guid. It returns Nothing when no entry matches, so callers must check
    ''' the result.
    ''' </summary>
    Private Function GetEncoder(ByVal format As ImageFormat) As ImageCodecInfo
        Dim codecs As ImageCodecInfo() = ImageCodecInfo.GetImageDecoders()
        Dim codec As ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing
    End Function

#Region "Menü Datei"

#Region "Grafik drucken"
    ''' <summary>
    ''' Shared handler for the menu entry and the toolbar button. The print dialog must be confirmed
    ''' before anything is printed.
    ''' </summary>
    Private Sub DateiDruck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DatDruck.Click, tb_DatDruck.Click
        ' startet einen Druckvorgang, aber erst, wenn über Dialog die Druckoptionen bestätigt wurden
        If prDia.ShowDialog = DialogResult.OK Then
            ' Verfügbarkeit Image prüfen. Wird hier zusätzlich zur Prüfung im Drucker-Ereignis benötigt. Sonst wird für jede Seite ab der 2. eine Meldung ausgegeben
            If aktPic.Image Is Nothing Then
                MessageBox.Show("Es ist keine Grafik vorhanden" & vbCrLf & _
                                "Druckauftrag wird abgebrochen", _
                                "Abbruch Drucken", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' When there is no image, prDoc is disposed and no print job starts.
                prDoc.Dispose()
            Else
                Try
                    ' Print raises PrintPage, which Pd_PrintPage handles. Any exception from the
                    ' printer is shown together with the printer's name instead of being passed
                    ' on.
                    prDoc.Print()
                Catch ux As Exception
                    MessageBox.Show("Probem beim Ausdruck der Grafik auf den Drucker '" & prDoc.PrinterSettings.PrinterName & "'" & vbCrLf & vbCrLf & _
                                    "Originalfehlermeldung:" & vbCrLf & _
                                    ux.Message, "Druckproblem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the active tab's image on one page. HasMorePages is never set, so each Print call
    ''' produces a single page. The handler reads aktPic.Image directly and relies on the callers'
    ''' null checks.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prDoc.PrintPage
        prDoc.DocumentName = "Screenshot-Druck Register '" & aktReg.Text & "'"
        Dim gr As Graphics = e.Graphics
        Dim imgWidth As Integer = aktPic.Image.Width 'Breite Original-Grafik
        Dim imgHeight As Integer = aktPic.Image.Height 'Höhe Original-Grafik
        Dim pageWidth As Integer = e.MarginBounds.Width
        Dim pageHeight As Integer = e.MarginBounds.Height
        ' A factor of 1 means images smaller than the printable area keep their size and are never
        ' enlarged.
        Dim multiplikator As Double = 1
        ' Grafik auf Seitengröße reduzieren
        If imgWidth > pageWidth And imgHeight > pageHeight Then
            If imgWidth / imgHeight > pageWidth / pageHeight Then
                multiplikator = pageWidth / imgWidth
            Else
                multiplikator = pageHeight / imgHeight
            End If
        End If
        ' Whenever the first block applies this one applies too and sets the same factor, so the
        ' result comes from this test. The side whose ratio is tighter decides the factor. For
        ' example, a 2000x1000 image on an 800x1000 area has ratio 2 against 0.8, so the factor is
        ' 800/2000 = 0.4 and the image prints at 800x400.
        If imgWidth > pageWidth Or imgHeight > pageHeight Then
            If imgWidth / imgHeight > pageWidth / pageHeight Then
                multiplikator = pageWidth / imgWidth
            Else
                multiplikator = pageHeight / imgHeight
            End If
        End If
        ' Positionierung Druckgrafik auf Seite berechnen und Grafik definieren
        Dim xPos As Integer = e.MarginBounds.Left
        Dim yPos As Integer = e.MarginBounds.Top
        ' Ausrichtung horizontal
        Select Case sett.DruckAusrichtungHorizontal
            ' Centering adds half of the unused width. An alignment value that matches no case
            ' leaves the image at the left margin.
            Case "Zentriert" : xPos += CInt((pageWidth - multiplikator * imgWidth) / 2)
            Case "Linksbündig" ' hier nichts ausführen
            Case "Rechtsbündig" : xPos += CInt(pageWidth - multiplikator * imgWidth)
        End Select
        ' Ausrichtung vertikal
        Select Case sett.DruckAusrichtungVertikal
            ' In the 800x400 example on a 1000-high area, vertical centering adds (1000 - 400) / 2
            ' = 300 to the top margin.
            Case "Zentriert" : yPos += CInt((pageHeight - multiplikator * imgHeight) / 2)
            Case "Oben" ' hier nichts ausführen
            Case "Unten" : yPos += CInt(pageHeight - multiplikator * imgHeight)
        End Select

        ' The Double sizes are converted implicitly to Integer, which rounds to the nearest whole
        ' number.
        Dim rect As New Rectangle(xPos, yPos, multiplikator * imgWidth, multiplikator * imgHeight)
        ' grafik ausgeben
        gr.DrawImage(aktPic.Image, rect)
    End Sub
#End Region

#Region "Seite einrichten"
    ''' <summary>
    ''' Checks for an image before opening prVor's dialog, and prints only when that dialog returns
    ''' OK.
    ''' </summary>
    Private Sub Tb_DatSeiteVorsch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DatSeiteVorsch.Click, tb_DatSeiteVorsch.Click
        If aktPic.Image Is Nothing Then
            MessageBox.Show("Es ist keine Grafik vorhanden" & vbCrLf & _
                            "Druckauftrag wird abgebrochen", _
                            "Abbruch Drucken", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            prDoc.Dispose()
        Else
            If prVor.ShowDialog = DialogResult.OK Then
                prDoc.Print()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the four page margins from drRandLinks, drRandRechts, drRandOben and drRandUnten, then
    ''' opens the page setup dialog. Printing margins are measured in hundredths of an inch.
    ''' </summary>
    Private Sub Mnu_DatSeiteEinr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DatSeiteEinr.Click
        Dim marg As Printing.Margins = pgDia.PageSettings.Margins
        marg.Left = drRandLinks
        marg.Right = drRandRechts
        marg.Top = drRandOben
        marg.Bottom = drRandUnten
        pgDia.ShowDialog()
    End Sub
#End Region

    Private Sub Mnu_DatLoeschReg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DatLoeschReg.Click
        ' kontextMenue is cleared before delegating, so the shared context-menu handler runs with
        ' the flag false when called from the main menu.
        kontextMenue = False
        Cnm_DelReg_Click(cnm_DelReg, Nothing)
    End Sub
    Private Sub Mnu_DatLoeschGraf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DatLoeschGraf.Click
        kontextMenue = False
        Cnm_DelGraf_Click(cnm_DelGraf, Nothing)
    End Sub
    Private Sub Mnu_DatLoeschAlle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DatLoeschAlle.Click
        Dim vorgabe As DialogResult ' Anzahl der zu löschenden Register festlegen
        ' The first tab and the last tab are never removed, so TabCount - 2 is the number of tabs
        ' in between. With 5 tabs, 3 are removed.
        Dim rgCount As Integer = tab_scr.TabCount - 2
        Dim msgLoe As String = String.Empty
        ' The prompt depends on the count: with none in between only the first tab's image is
        ' cleared, and with exactly one the prompt names it.
        If rgCount = 0 Then 'Nachricht in Abhängigkeit von der Zahl noch vorhandener Grafiken anpassen
            msgLoe = "Soll die Grafik des ersten Registers gelöscht werden?"
        ElseIf rgCount = 1 Then
            msgLoe = "Sollen alle Grafiken und das Register '" & tab_scr.TabPages.Item(1).Text.Trim & "' gelöscht werden?"
        Else
            msgLoe = "Sollen alle Grafiken und " & rgCount.ToString & " Register gelöscht werden?"
        End If
        vorgabe = MessageBox.Show(msgLoe, "Löschen bestätigen",
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If vorgabe <> DialogResult.No Then ' Vorgabe = Ja oder ESC
            For k As Integer = 1 To rgCount
                ' Always removing index 1 works because the following pages move down one place
                ' after each removal, which leaves the last page untouched.
                tab_scr.TabPages.RemoveAt(1)
            Next
            ' The first tab is selected, as Windows does after removing the selected page (Mono
            ' does not), so its picture is the one cleared below.
            tab_scr.SelectedIndex = 0
            ' Inhalt der Picturbox explizit löschen
            aktPic.Image = Nothing
            ' The first tab is reset to NONE because its image was just cleared.
            tab_scr.TabPages.Item(0).Tag = Frm_JaldaVo.GrafikStatus.NONE
            Menue_Toolbar_GrafikSteuerung(Nothing)
        End If ' Vorgabe = Nein
    End Sub

    Private Sub Mnu_DatBeenden_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DatBeenden.Click
        Close()
    End Sub
#End Region

#Region "Menü Bearbeiten"
#Region "Rückgängig"
    Private Sub Mnu_BearbRueckgaengig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_BearbRueckgaengig.Click
        ' Undo and redo are carried out by Undo_wiederherstellen and Redo_wiederherstellen, each
        ' called with 0.
        Undo_wiederherstellen(0)
    End Sub
#End Region

    Private Sub Mnu_BearbWiederholen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_BearbWiederholen.Click
        Redo_wiederherstellen(0)
    End Sub

    ''' <summary>
    ''' Cutting is refused while a selection frame is being captured, because the whole image would
    ''' be removed.
    ''' </summary>
    Private Sub BearbAusschn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cnm_BearbAussch.Click, mnu_BearbAusschn.Click, tb_BearbAusschn.Click
        If aktPic.Image IsNot Nothing Then
            If objRb.Status = AuswahlrahmenStatus.Erfassen Then
                MessageBox.Show("Beim Ausschneiden einer Grafik darf kein" & vbCrLf &
                                "Auswahlrahmen aktiv sein", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Try
                    ' KEIN Rahmen sichtbar
                    ' - Grafik ausschneiden und in Zwischenablage
                    Dim imgX As Image = aktPic.Image.Clone
                    ' A clone goes to the clipboard because the original image is disposed a few
                    ' lines below.
                    Clipboard.SetImage(imgX)
                    'Register-Bezeichnung um Klammern korrigieren
                    Dim regTitel As String = aktReg.Text
                    If regTitel.StartsWith("[") Then
                        ' Brackets are removed from the title. For example, "[Shot]" has length 6,
                        ' Substring(1, 4) returns "Shot", and the tab shows the plain title.
                        regTitel = regTitel.Substring(1, regTitel.Length - 2)
                        aktReg.Text = regTitel
                    End If
                    ' Undo_speichern receives the image before it is disposed on the next line, so
                    ' this order must stay.
                    Undo_speichern(2, regTitel, aktPic.Image)
                    aktPic.Image.Dispose()
                    aktPic.Image = Nothing
                    aktPic.Visible = False
                    ' The tab is marked as cut to the clipboard and its picture box is hidden
                    ' until new content arrives.
                    aktReg.Tag = Frm_JaldaVo.GrafikStatus.INZWISCHENABLAGE
                    Menue_Toolbar_GrafikSteuerung(Nothing)
                Catch ex As Exception
                    MessageBox.Show("Problem beim Ausschneiden der Grafik." & vbCrLf & vbCrLf & _
                                    "Originalfehlermeldung:" & vbCrLf & _
                                    ex.Message, "Problem mit Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' With a capture frame active, only the framed part is copied; otherwise the whole image is
    ''' copied. Errors are collected in mlg and shown after the Try block.
    ''' </summary>
    Private Sub BearbKopie_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cnm_BearbKopie.Click, mnu_BearbKopie.Click, tb_BearbKopie.Click
        If aktPic.Image Is Nothing Then
            ' nix machen
        Else
            Dim mlg As String = String.Empty
            Try
                If objRb.Status = AuswahlrahmenStatus.Erfassen Then
                    ' der Benutzer hat einen Rahmen aufgezogen, also wird dessen Ausschnitt kopiert
                    ' x. Aktuli nach Größe des Auswahlrechtecks prüfen, ob eine sinnvolle Grafikgröße möglich ist
                    Dim rcRb As New Rectangle(0, 0, 0, 0)
                    ' When AuswahlrahmenInhaltUebernehmen returns False, nothing is copied and no
                    ' message appears.
                    If AuswahlrahmenInhaltUebernehmen(rcRb, 0, String.Empty, Nothing, Nothing, Nothing, Nothing) = False Then
                        Exit Sub
                    Else
                        Auswahlrahmen_Pruefen(rcRb)
                        Dim stream As New MemoryStream
                        ' Writing the image to a BMP stream and reading it back gives a Bitmap,
                        ' whose Clone accepts a rectangle.
                        aktPic.Image.Save(stream, ImageFormat.Bmp)
                        Dim imgSource As Bitmap = Bitmap.FromStream(stream)
                        ' Clone throws when rcRb lies outside the bitmap. The Catch below turns
                        ' that error into the frame-specific message.
                        Dim imgZiel As Bitmap = imgSource.Clone(rcRb, PixelFormat.DontCare)
                        Clipboard.SetImage(imgZiel)
                    End If
                Else
                    ' kein Rahmen sichtbar
                    ' - Grafik/Ausschnitt kopieren und in Zwischenablage
                    Dim imgX As Image = aktPic.Image.Clone
                    Clipboard.SetImage(imgX)
                End If
            Catch ex As Exception
                ' The wording of the message follows the frame status at the time of the failure.
                If objRb.Status = AuswahlrahmenStatus.Erfassen Then
                    mlg = "Problem beim Kopieren des Ausschnitts in die Zwischenablage." & vbCrLf & vbCrLf & _
                        "Originalfehlermeldung:" & vbCrLf & ex.Message
                Else
                    mlg = "Problem beim Kopieren der Grafik in die Zwischenablage." & vbCrLf & vbCrLf & _
                        "Originalfehlermeldung:" & vbCrLf & ex.Message
                End If
            End Try
            If mlg <> String.Empty Then
                MessageBox.Show(mlg, "Problem mit Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub BearbEinf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cnm_BearbEinf.Click, mnu_BearbEinf.Click, tb_BearbEinf.Click
        Dim regExisting As String = String.Empty
        Dim erzeugeNeuesRegister As Boolean = False
        ' vorhandene Register-Bezeichnung übertragen
        Dim regTitel As String = aktReg.Text
        ' Without an image on the clipboard nothing changes, and only a warning is shown.
        Dim clipboard_Bild As Boolean = Clipboard.ContainsImage
        If clipboard_Bild = True Then
            If aktPic.Image Is Nothing = False Then
                Dim caption As String = "Grafik überschreiben?"
                Dim Mldg As String = "Soll die im Register bereits vorhandene Grafik" & vl & _
                    "überschrieben werden?" & vl2 & _
                    "Ja: Grafik wird durch Inhalt der Zwischenablage ersetzt" & vl & _
                    "Nein: Neues Register wird erzeugt für eingefügte Grafik" & vl & _
                    "Abbrechen: Aktion wird abgebrochen"
                Dim ignoreMldg As DialogResult
                ignoreMldg = Nothing
                ' Yes overwrites the current image, No moves to a new tab for the pasted image,
                ' and Cancel leaves everything as it is.
                ignoreMldg = MessageBox.Show(Mldg, caption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If ignoreMldg = DialogResult.Cancel Then
                    Exit Sub
                ElseIf ignoreMldg = DialogResult.No Then
                    erzeugeNeuesRegister = True
                    ' neues Register erzeugen und Namen aus aktivem Register übernehmen
                    tab_scr.SelectedIndex = tab_scr.TabCount - 1
                    regTitel = "[" & aktReg.Text & "]"
                    Undo_speichern(4, regTitel, Nothing)
                End If
            End If
            Try
                ' In the new-tab case, an undo step with code 4 has already been recorded, so code
                ' 3 is recorded only when pasting into the current tab.
                If erzeugeNeuesRegister = False Then
                    If aktPic.Image Is Nothing Then
                        Undo_speichern(3, regTitel, Nothing)
                    Else
                        Undo_speichern(3, regTitel, aktPic.Image)
                    End If
                End If
                ' GetImage can return Nothing if the clipboard changes in the meantime. The Height
                ' access then throws, and the Catch below reports it.
                Dim imgX As Image = Clipboard.GetImage
                aktPic.Image = imgX
                aktPic.Height = imgX.Height
                aktPic.Width = imgX.Width
                ' The brackets are added only once, so a repeated paste does not nest them.
                If aktReg.Text.StartsWith("[") = False Then
                    aktReg.Text = "[" & aktReg.Text & "]"
                End If
                ' AUSZWISCHENABLAGE marks the tab's image as pasted from the clipboard.
                aktReg.Tag = Frm_JaldaVo.GrafikStatus.AUSZWISCHENABLAGE
                Menue_Toolbar_GrafikSteuerung(Nothing)
            Catch ex As Exception
                MessageBox.Show("Problem beim Einfügen der Grafik aus der Zwischenablage." & _
                                vl2 & "Originalfehlermeldung:" & vl & _
                                ex.Message, "Problem mit der Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Else
            MessageBox.Show("Problem beim Einfügen einer Grafik aus der Zwischenablage.", "Problem mit Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#End Region

#Region "Menü Ansicht"
    Private Sub Mnu_AnsMini_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_AnsMini.Click
        ' sender is read with late binding, so this handler relies on the sender having a Checked
        ' property.
        Dim flag As Boolean = sender.checked
        sett.Anzeige_Minimieren = flag
        If flag Then ' Layout minimieren
            ts_Scr.Visible = True
            grp_ScreenshotMake.Visible = False
            grp_ScreenshotDef.Visible = False
            grp_EinstScreenshot.Visible = False
            grp_Lupe.Visible = False
            ' The compact layout hides the option groups, shows ts_Scr and moves the tabs up. For
            ' example, with screenRes = 1 the tabs start at 15 and are 20 pixels shorter than the
            ' left toolstrip panel.
            tab_scr.Top = 5 + screenRes * 10
            tab_scr.Height = tsc_Scr.LeftToolStripPanel.Height - 10 - screenRes * 10
        Else
            ts_Scr.Visible = False
            grp_ScreenshotMake.Visible = True
            grp_ScreenshotDef.Visible = True
            grp_Lupe.Visible = boolLupeAnzeigen
            grp_EinstScreenshot.Visible = True
            ' The full layout restores the groups, shows the magnifier group only if
            ' boolLupeAnzeigen is set, and places the tabs at 123 + screenRes * 10.
            tab_scr.Top = 123 + screenRes * 10
            tab_scr.Height = tsc_Scr.LeftToolStripPanel.Height - 113 - 15 - screenRes * 10
        End If
        ' The handler of the currently checked capture option runs again as if clicked. If no
        ' option is checked, it is not called.
        If opt_ScrScreen.Checked = True Then
            ScreenshotArt_Click(opt_ScrScreen, Nothing)
        ElseIf opt_ScrWindow.Checked = True Then
            ScreenshotArt_Click(opt_ScrWindow, Nothing)
        ElseIf opt_ScrArea.Checked = True Then
            ScreenshotArt_Click(opt_ScrArea, Nothing)
        ElseIf opt_ScrElem.Checked = True Then
            ScreenshotArt_Click(opt_ScrElem, Nothing)
        End If
    End Sub

#Region "Anzeige Symbolleisten"
    ''' <summary>
    ''' Shared handler for four menu entries. It tells them apart by control name and both shows the
    ''' toolbar and stores the choice in the settings.
    ''' </summary>
    Private Sub Mnu_Symbolleisten_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_AnsSymbStd.CheckedChanged, mnu_AnsSymbGraf.CheckedChanged, mnu_AnsSymbRhm.CheckedChanged, mnu_AnsSymbAns.CheckedChanged
        Dim flag As Boolean = sender.checked
        Select Case sender.name.ToString
            Case "mnu_AnsSymbStd" : ts_Std.Visible = flag : sett.SymbolleisteStandard = flag
            Case "mnu_AnsSymbGraf" : ts_graf.Visible = flag : sett.SymbolleisteGrafik = flag
            Case "mnu_AnsSymbRhm" : ts_obj.Visible = flag : sett.SymbolleisteRahmen = flag
            Case "mnu_AnsSymbAns" : ts_Ansicht.Visible = flag : sett.SymbolleisteAnsicht = flag
        End Select
    End Sub
#End Region

#Region "Symbolleisten-Position"
    ''' <summary>
    ''' Rows 0 to 4 of sett.Symbolleiste_Position belong to ts_Std, ts_Ansicht, ts_graf, ts_obj and
    ''' ts_Scr. Column 0 is X, column 1 is Y, and column 2 is the side: 0 top, 1 bottom, 2 left, 3
    ''' right. Symbolleistenpositionen_auslesen writes the same layout.
    ''' </summary>
    Private Sub Symbolleistenpositionen_setzen()
        mnu__Std.Location = New Point(0, 0)
        ts_Scr.Visible = sett.Anzeige_Minimieren
        ' The loop runs from 4 down to 0, so ts_Std is the last toolbar added to its panel.
        For i As Integer = 4 To 0 Step -1
            Dim degreeToolStrip As New ToolStrip
            Select Case i
                Case 0 : degreeToolStrip = ts_Std
                Case 1 : degreeToolStrip = ts_Ansicht
                Case 2 : degreeToolStrip = ts_graf
                Case 3 : degreeToolStrip = ts_obj
                Case 4 : degreeToolStrip = ts_Scr
            End Select
            ' 1. Position der Symbolleiste festlegen (oben, unten, links rechts)
            Select Case sett.Symbolleiste_Position(i, 2)
                ' A side value outside 0 to 3 leaves the toolbar in its current panel, but its
                ' location is still set below.
                Case 0 : tsc_Scr.TopToolStripPanel.Controls.Add(degreeToolStrip)
                Case 1 : tsc_Scr.BottomToolStripPanel.Controls.Add(degreeToolStrip)
                Case 2 : tsc_Scr.LeftToolStripPanel.Controls.Add(degreeToolStrip)
                Case 3 : tsc_Scr.RightToolStripPanel.Controls.Add(degreeToolStrip)
            End Select
            ' 2. Toolstrips positionieren
            degreeToolStrip.Location = New Point(sett.Symbolleiste_Position(i, 0), sett.Symbolleiste_Position(i, 1))
        Next
    End Sub
    ''' <summary>
    ''' Reverses Symbolleistenpositionen_setzen: for each of the five toolbars it stores the X and Y
    ''' position, then searches the top, bottom, left and right panels in that order for a control
    ''' with the same name.
    ''' </summary>
    Private Sub Symbolleistenpositionen_auslesen()
        Dim flag As Boolean = False
        For j As Integer = 0 To 4
            flag = False
            Dim elToolStrip As New ToolStrip
            Select Case j
                Case 0 : elToolStrip = ts_Std
                Case 1 : elToolStrip = ts_Ansicht
                Case 2 : elToolStrip = ts_graf
                Case 3 : elToolStrip = ts_obj
                Case 4 : elToolStrip = ts_Scr
            End Select
            ' x,y-Position abrufen
            sett.Symbolleiste_Position(j, 0) = elToolStrip.Location.X
            sett.Symbolleiste_Position(j, 1) = elToolStrip.Location.Y
            ' Toolstrip-Seite abrufen
            For i As Integer = 0 To tsc_Scr.TopToolStripPanel.Controls.Count - 1
                If tsc_Scr.TopToolStripPanel.Controls(i).Name = elToolStrip.Name Then
                    ' The first panel that contains the toolbar sets the side, and flag skips the
                    ' remaining panels.
                    sett.Symbolleiste_Position(j, 2) = 0 : flag = True
                    Exit For
                End If
            Next
            If flag = False Then
                For i As Integer = 0 To tsc_Scr.BottomToolStripPanel.Controls.Count - 1
                    If tsc_Scr.BottomToolStripPanel.Controls(i).Name = elToolStrip.Name Then
                        sett.Symbolleiste_Position(j, 2) = 1 : flag = True
                        Exit For
                    End If
                Next
                If flag = False Then
                    For i As Integer = 0 To tsc_Scr.LeftToolStripPanel.Controls.Count - 1
                        If tsc_Scr.LeftToolStripPanel.Controls(i).Name = elToolStrip.Name Then
                            sett.Symbolleiste_Position(j, 2) = 2 : flag = True
                            Exit For
                        End If
                    Next
                    ' If the toolbar is found in no panel, its stored side keeps its previous
                    ' value.
                    If flag = False Then
                        For i As Integer = 0 To tsc_Scr.RightToolStripPanel.Controls.Count - 1
                            If tsc_Scr.RightToolStripPanel.Controls(i).Name = elToolStrip.Name Then
                                sett.Symbolleiste_Position(j, 2) = 3 : flag = True
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        Next
    End Sub
#End Region
#End Region
    '
End Class
