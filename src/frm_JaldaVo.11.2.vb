' Partial main-form code that drives the save dialog, printing and page setup, deleting tabs and
' graphics, clipboard cut, copy and paste, the compact view toggle, toolbar visibility and
' docking, and the zoom menu. Most handlers work on the active tab and picture box (aktReg,
' aktPic) and read or write the shared settings object sett, which carries dialog layout, print
' alignment and toolbar positions between calls. After a handler changes a tab's image or status
' it calls Menue_Toolbar_GrafikSteuerung(Nothing) so menus and toolbars match the new state.
' Symbolleistenpositionen_setzen and Symbolleistenpositionen_auslesen are counterparts that share
' the layout stored in sett.Symbolleiste_Position. Option Strict Off allows the late-bound
' sender.checked and sender.name calls used below.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Runtime.InteropServices
Imports BetterImageProcessorQuantization

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form
#Region "Registerkartenverwaltung"
#Region "neue Registerkarte"
    ''' <summary>
    ''' Builds frm_Save from the settings, shows it modally, and on OK marks tabs as saved, updates
    ''' regInfo, strips the unsaved marker from tab captions and writes the dialog layout back into
    ''' sett. The incoming strForm is always replaced on the first line, and strVerz is replaced
    ''' when a standard directory is pinned.
    ''' </summary>
    Private Sub speichernUnterDialogAufrufen(ByVal imgSp As Image, ByVal strVerz As String, ByVal strDatei As String, ByVal strForm As String, ByVal vorgabe As Boolean, ByVal arrFavAlle As ArrayList)
        ' The format comes either from the stored default or from tb_DatSpeichUnt.Tag, which a
        ' successful save refreshes further down, so the next call starts with the last used
        ' extension.
        If sett.DateiformatSpeichern = True Then strForm = sett.Dateiformat Else strForm = CStr(tb_DatSpeichUnt.Tag) 'Filter ist oder war identisch mit der Vorgabe
        If sett.StandardVerzeichnisSpeichern Then strVerz = sett.StandardVerzeichnis
        ' The shared lists are seeded only when empty, so a caller that already filled them with
        ' several images keeps its entries and the passed image and directory are not added.
        If regArrSaveImg.Count = 0 Then 'Grafische Übersicht aller aufrufbaren Grafiken
            regArrSaveImg.Add(imgSp)
        End If
        If regArrSavePath.Count = 0 Then 'Übersicht über alle vorhandenen Pfade (Restore etc.)
            regArrSavePath.Add(strVerz)
        End If
        'Speicherdialog aufrufen
        Dim frmSp As New frm_Save(imgSp, strVerz, strDatei, strForm, True, arrFavAlle, sett.Speichern_IconAnzeige, regArrSaveImg, regArrSaveID, regArrSavePath)
        ' View options are loaded from sett here and written back only after the dialog closes
        ' with OK.
        frmSp.tb_AnsFilter.Checked = sett.Speichern_Ansicht_Filter
        frmSp.tb_AnsZoomOpt.Checked = sett.Speichern_Ansicht_AutoZoom
        'Kompressionswerte einstellen
        frmSp.nup_jpgQuali.Value = sett.Speichern_JPG_Qualitaet
        ' True selects entry 1 of the TIFF compression combo, False selects entry 0.
        If sett.Speichern_TIF_Komprimierung Then frmSp.cbo_tifCompr.SelectedIndex = 1 Else frmSp.cbo_tifCompr.SelectedIndex = 0
        'Splitterpositionen voreinstellen
        frmSp.spl_Dat_Opt.SplitterDistance = sett.Speichern_SplitterPos_ListView
        frmSp.spl_Vor.SplitterDistance = sett.Speichern_SplitterPos_Vorschau
        'Multisave-Vorlage übernehmen
        frmSp.txt_MTempl.Text = sett.Speichern_MultiVorlage
        frmSp.chk_MAutoOpen.Checked = sett.Speichern_Explorer_AutoOeffnen
        frmSp.chk_MMessage.Checked = sett.Speichern_Msg_AutoAnzeige
        ' The wait cursor is reset further down whether the dialog ended with OK or not.
        frmSp.Cursor = Cursors.WaitCursor
        'Eigener Bildschirm des Hauptfensterzentrums suchen
        Dim hauptBereich As Rectangle = My.Computer.Screen.Bounds
        Dim hauptFenster As New Point(sett.FensterSavePosition_Links, sett.FensterSavePosition_Oben)
        If hauptBereich.Contains(hauptFenster) = False Then 'Hauptprogramm auf 2. Bildschirm verschoben
            'Mit Standardfenster öffnen
            frmSp.Top = 50 : frmSp.Left = 50
        Else 'Mit letzter bekannter Position öffnen
            frmSp.Top = sett.FensterSavePosition_Oben
            frmSp.Left = sett.FensterSavePosition_Links
        End If
        ' The size is restored unconditionally, even when the position falls back to the default.
        frmSp.Width = sett.FensterSave_Breite
        frmSp.Height = sett.FensterSave_Hoehe
        ' Only OK updates tabs and settings. Cancel still reaches the cursor reset and the
        ' template-directory update at the end.
        If frmSp.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' More than one image means a multi-save. Otherwise only the active tab is marked
            ' saved and its path is taken from the Tag of the dialog's file-name combo.
            If regArrSaveImg.Count > 1 Then 'Wenn zwei oder mehr Bilder ausgewählt waren...
                Dim zw As Integer
                ' Every tab gets the GESPEICHERT tag, but regInfo and the tooltip change only for
                ' tabs whose caption appears in regArrSaveID.
                For Each reg As TabPage In tab_scr.TabPages 'Jedes Register aktualisieren
                    Dim curIndex As Integer = regInfoIndex_Ermitteln(reg)
                    reg.Tag = GrafikStatus.GESPEICHERT
                    ' zw indexes regArrSaveID and, in parallel, regArrSavePath, so the two lists
                    ' must stay aligned position by position.
                    zw = 0
                    For Each eintrag As String In regArrSaveID
                        ' The comparison uses the caption before the asterisk is removed below, so
                        ' an ID must equal the caption exactly as shown.
                        If eintrag = reg.Text Then '...nämlich eins, das auch gespeichert wurde...
                            reg.ToolTipText = "Dateipfad: " & regArrSavePath.Item(zw) 'Registertooltip auf neuen Dateinamen ändern
                            ' Row 1 of the tab's regInfo column holds the status, row 2 is cleared
                            ' and row 3 receives the saved path.
                            regInfo(1, curIndex) = GrafikStatus.GESPEICHERT '...Infoarray an das durchsuchte Register angleichen...
                            regInfo(2, curIndex) = ""
                            regInfo(3, curIndex) = regArrSavePath.Item(zw)
                            Exit For
                        End If
                        ' After a full pass without a match, zw equals regArrSaveID.Count, and the
                        ' active-tab lookup below skips that value.
                        zw = zw + 1
                    Next
                    ' Two marker forms are handled. "[Bild3*]" (length 8) becomes "[" &
                    ' Substring(1, 5) & "]" = "[Bild3]", and "Bild3*" becomes "Bild3".
                    If reg.Text.EndsWith("*]") Then
                        reg.Text = "[" & reg.Text.Substring(1, reg.Text.Length - 3) & "]"
                    ElseIf reg.Text.EndsWith("*") Then
                        reg.Text = reg.Text.Substring(0, reg.Text.Length - 1)
                    End If
                    ' zw still holds the position found in the search above, so the active tab
                    ' gets the path stored for its own name when it was among the saved tabs.
                    If reg.Equals(aktReg) AndAlso zw < regArrSaveID.Count Then strDatNamReg = regArrSavePath.Item(zw)
                Next
            Else : aktReg.Tag = GrafikStatus.GESPEICHERT : strDatNamReg = CStr(frmSp.cbo_datName.Tag) 'Sonst nur das aktive abändern, geht schneller...
            End If
            ' The dialog's position and size are stored so the next call reopens it in the same
            ' place.
            sett.FensterSavePosition_Oben = frmSp.Top
            sett.FensterSavePosition_Links = frmSp.Left
            sett.FensterSave_Breite = frmSp.Width
            sett.FensterSave_Hoehe = frmSp.Height
            sett.Speichern_Ansicht_Filter = frmSp.tb_AnsFilter.Checked
            sett.Speichern_Ansicht_AutoZoom = frmSp.tb_AnsZoomOpt.Checked
            sett.Speichern_SplitterPos_ListView = frmSp.spl_Dat_Opt.SplitterDistance
            sett.Speichern_SplitterPos_Vorschau = frmSp.spl_Vor.SplitterDistance
            sett.Speichern_MultiVorlage = frmSp.txt_MTempl.Text
            sett.Speichern_Explorer_AutoOeffnen = frmSp.chk_MAutoOpen.Checked
            sett.Speichern_Msg_AutoAnzeige = frmSp.chk_MMessage.Checked
            ' This mirrors the check at the start: the last used directory is remembered only when
            ' no standard directory is pinned.
            If sett.StandardVerzeichnisSpeichern = False Then sett.StandardVerzeichnis = frmSp.tb_cboVerz.Text
            ' In a single-line If, both colon-separated statements run only when the condition
            ' holds. A saved path "…\bild.png" stores ".png", which the first line of this method
            ' reads back through the Tag on the next call.
            If sett.DateiformatSpeichern = False Then sett.Dateiformat = Path.GetExtension(strDatNamReg) : tb_DatSpeichUnt.Tag = sett.Dateiformat
            'Toolbar und Menüpunkte aktualisieren
            Menue_Toolbar_GrafikSteuerung(Nothing)
        End If
        frmSp.Cursor = Cursors.Default
        '==========ÄNDERUNG DER SPEICHERVORLAGEN=============================
        sett.Speichern_Verzeichnis(0) = CStr(frmSp.tb_Verz1.Tag)
        sett.Speichern_Verzeichnis(1) = CStr(frmSp.tb_Verz2.Tag)
        sett.Speichern_Verzeichnis(2) = CStr(frmSp.tb_Verz3.Tag)
    End Sub
    ''' <summary>
    ''' Walks the codecs returned by GetImageDecoders and returns the first whose FormatID equals
    ''' the format's Guid, or Nothing when none matches, so callers must handle Nothing.
    ''' </summary>
    Private Function GetEncoder(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo
        Dim codecs As Imaging.ImageCodecInfo() = Imaging.ImageCodecInfo.GetImageDecoders()
        Dim codec As Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then Return codec
        Next codec
        Return Nothing
    End Function
#End Region
#End Region
#Region "Datei"
#Region "Drucken"
    ''' <summary>
    ''' pdDOK is only another reference to the form's prDia, so setting it to Nothing at the end
    ''' leaves the dialog itself intact. The image check comes after the printer dialog.
    ''' </summary>
    Private Sub DateiDruck_Click(sender As Object, e As System.EventArgs) Handles tb_DatDruck.Click, mnu_DatDruck.Click
        Dim pdDOK As PrintDialog = prDia
        If pdDOK.ShowDialog = Windows.Forms.DialogResult.OK Then
            If aktPic.Image Is Nothing Then MessageBox.Show("Es ist keine Grafik vorhanden" & vbNewLine & "Druckauftrag wird abgebrochen", "Abbruch Drucken", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : prDoc.Dispose() : Exit Sub
            Try
                ' Print raises PrintPage, handled by pd_PrintPage. Any exception is shown together
                ' with the selected printer's name.
                prDoc.Print()
            Catch errEx As Exception
                MessageBox.Show("Probem beim Ausdruck der Grafik auf den Drucker '" & prDoc.PrinterSettings.PrinterName & "'" & vbNewLine & vbNewLine & "Originalfehlermeldung:" & vbNewLine & errEx.Message, "Druckproblem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        pdDOK = Nothing
    End Sub
    ''' <summary>
    ''' Scales the active image uniformly to fit the page margins, never enlarging it, then places
    ''' it according to the alignment settings. HasMorePages is never set, so each print job has one
    ''' page.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prDoc.PrintPage
        prDoc.DocumentName = "Screenshot-Druck Register '" & aktReg.Text & "'"
        '(ermöglicht komfortables Positionieren auf Papier und leichteren Code)
        Dim g As Graphics = e.Graphics
        'Quelle: Ausdruckbereich Breite x Höhe (Grafik) und Papier-Maximum Breite x Höhe erstellen
        Dim srcW, srcH, papW, papH As Integer
        srcW = aktPic.Image.Width : srcH = aktPic.Image.Height
        ' MarginBounds already reflects orientation and margins chosen in page setup.
        papW = e.MarginBounds.Width : papH = e.MarginBounds.Height 'Dies ergibt sich aus der Größenbestimmung (Hoch/Quer) und den festgelegten Rändern
        'Ausdruckgröße bestimmen und Wert anlegen (1=Originalgröße; Standard)
        Dim percentage As Double = 1.0
        If srcW > papW And srcH > papH Then
            If (srcW / srcH) > (papW / papH) Then percentage = papW / srcW Else percentage = papH / srcH
        End If
        ' The "/" operator yields Double, and comparing aspect ratios picks the limiting side. For
        ' a 2000×1000 image on a 650×900 area, 2 > 0.72, so percentage = 650/2000 = 0.325, giving
        ' 650×325. For a 500×1500 image, 0.33 < 0.72, so percentage = 900/1500 = 0.6, giving
        ' 300×900.
        If srcW > papW Or srcH > papH Then '...falls die Grafik zu groß für die maximal bedruckbare Fläche...
            If (srcW / srcH) > (papW / papH) Then percentage = papW / srcW Else percentage = papH / srcH '...werden Skalierungswerte gesucht...
        End If 'Ende der Dimensions-Abfrage
        'Startpositionen als X und Y definieren
        Dim X As Integer = e.MarginBounds.Left
        Dim Y As Integer = e.MarginBounds.Top
        'aktuelle Bildvorschaurichtung in X und Y abbilden
        Select Case sett.DruckAusrichtungHorizontal 'X
            ' The Double result is converted to Integer implicitly. For example, 650 wide with a
            ' 300-wide image adds 175 to the left margin. An unrecognized setting leaves X at the
            ' margin.
            Case "Zentriert" : X = X + ((papW - (percentage * srcW)) / 2)
            Case "Linksbündig" 'nichts zu tun!
            Case "Rechtsbündig" : X = X + (papW - (percentage * srcW))
        End Select
        Select Case sett.DruckAusrichtungVertikal 'Y
            ' Same scheme vertically. An unrecognized setting leaves Y at the top margin.
            Case "Zentriert" : Y = Y + ((papH - (percentage * srcH)) / 2)
            Case "Oben" 'nichts zu tun!
            Case "Unten" : Y = Y + (papH - (percentage * srcH))
        End Select
        'Rechteck für den Ausdruck XY = linke obere Ecke; WH = Breite/Höhe
        Dim rectDest As Rectangle = New Rectangle(X, Y, CInt(percentage * srcW), CInt(percentage * srcH))
        g.DrawImage(aktPic.Image, rectDest) 'Ab damit in den Druck
    End Sub
    Private Sub tb_DatSeiteVorsch_Click(sender As Object, e As System.EventArgs) Handles mnu_DatSeiteVorsch.Click, tb_DatSeiteVorsch.Click
        ' Without an image the preview is refused. The job is printed only when the preview dialog
        ' returns OK.
        If aktPic.Image Is Nothing Then MessageBox.Show("Es ist keine Grafik vorhanden" & vbNewLine & "Druckauftrag wird abgebrochen", "Abbruch Drucken", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : prDoc.Dispose() : Exit Sub
        If prVor.ShowDialog = Windows.Forms.DialogResult.OK Then prDoc.Print()
    End Sub
    ''' <summary>
    ''' Margins is a class, so assigning through myMargin changes pgDia.PageSettings.Margins
    ''' directly. Setting myMargin to Nothing afterwards only drops the local reference. Values are
    ''' converted with CInt into the hundredths-of-an-inch units Margins uses.
    ''' </summary>
    Private Sub mnu_DatSeiteEinr_Click(sender As Object, e As System.EventArgs) Handles mnu_DatSeiteEinr.Click
        'Die Vorbelegungswerte
        Dim myMargin As Printing.Margins = pgDia.PageSettings.Margins
        'Als Rand abziehen von der Breite, also linken und rechten Rand, von der Höhe entsprechend
        myMargin.Left = CInt(drRandLinks) : myMargin.Right = CInt(drRandRechts)
        myMargin.Top = CInt(drRandOben) : myMargin.Bottom = CInt(drRandUnten)
        myMargin = Nothing
        pgDia.ShowDialog()
    End Sub
#End Region
#Region "Löschen"
    Private Sub mnu_DatLoeschReg_Click(sender As Object, e As System.EventArgs) Handles mnu_DatLoeschReg.Click
        ' Clears kontextMenue before delegating to the context-menu handler, passing that menu
        ' item as sender.
        kontextMenue = False
        cnm_DelReg_Click(cnm_DelReg, Nothing)
    End Sub
    Private Sub mnu_DatLoeschGraf_Click(sender As Object, e As System.EventArgs) Handles mnu_DatLoeschGraf.Click
        kontextMenue = False
        cnm_DelGraf_Click(cnm_DelGraf, Nothing)
    End Sub
    Private Sub mnu_DatLoeschAlle_Click(sender As Object, e As System.EventArgs) Handles mnu_DatLoeschAlle.Click
        ' The first and last tabs are kept and zw counts the tabs between them. With TabCount 5,
        ' zw = 3 and three tabs are removed.
        Dim zw As Integer = tab_scr.TabCount - 2
        Dim strMsg As String = ""
        ' The wording depends on zw. 0 clears only the first tab's graphic, 1 names the single tab
        ' at index 1, and larger counts give the number.
        If zw = 0 Then
            strMsg = "Soll die Grafik des ersten Registers gelöscht werden?"
        ElseIf zw = 1 Then
            strMsg = "Sollen alle Grafiken und das Register '" & tab_scr.TabPages.Item(1).Text.Trim & "' gelöscht werden?"
        Else : strMsg = "Sollen alle Grafiken und " & zw.ToString & " Register gelöscht werden?"
        End If
        If MessageBox.Show(strMsg, "Löschen bestätigen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Index 1 is removed each time because the remaining tabs shift down after every removal.
        For i = 1 To zw
            tab_scr.TabPages.RemoveAt(1)
        Next
        'Zuweisung an Picturebox entfernen
        aktPic.Image = Nothing
        'den Default Wert auf das einzige Register
        tab_scr.TabPages.Item(0).Tag = GrafikStatus.NONE
        'Toolbar aktualisieren
        Menue_Toolbar_GrafikSteuerung(Nothing)
    End Sub
#End Region
    Private Sub mnu_DatBeenden_Click(sender As Object, e As System.EventArgs) Handles mnu_DatBeenden.Click
        Close()
    End Sub
#End Region
#Region "Bearbeiten"
#Region "Rückgängig"
    Private Sub mnu_BearbRueckgaengig_Click(sender As Object, e As System.EventArgs) Handles mnu_BearbRueckgaengig.Click
        undo_wiederherstellen(0)
    End Sub
    Private Sub mnu_BearbWiederholen_Click(sender As Object, e As System.EventArgs) Handles mnu_BearbWiederholen.Click
        redo_wiederherstellen(0)
    End Sub
#End Region
#Region "Zwischenablage"
#Region "Ausschneiden"
    ''' <summary>
    ''' Cutting is refused while a selection frame is shown. The whole image is cloned to the
    ''' clipboard, then removed from the tab.
    ''' </summary>
    Private Sub BearbAusschn_Click(sender As Object, e As System.EventArgs) Handles cnm_BearbAussch.Click, tb_BearbAusschn.Click, mnu_BearbAusschn.Click
        If aktPic.Image Is Nothing Then Exit Sub
        If objRb.Status = ObjRb_Status.AUSWAHLANZEIGE Then
            MessageBox.Show("Beim Ausschneiden einer Grafik darf kein" & vbNewLine & "Auswahlrahmen aktiv sein", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            Dim imgAus As Image = CType(aktPic.Image.Clone, Image)
            Clipboard.SetImage(imgAus)
            imgAus.Dispose()
            Dim strReg As String = aktReg.Text
            ' Removes the pasted-state brackets, for example "[Bild2]" (length 7) becomes
            ' Substring(1, 5) = "Bild2".
            If strReg.StartsWith("[") Then
                strReg = strReg.Substring(1, strReg.Length - 2)
                aktReg.Text = strReg
            End If
            ' The undo entry (kind 2) must receive the image before it is disposed on the next
            ' line.
            undo_speichern(2, strReg, aktPic.Image)
            'Objekt löschen
            aktPic.Image.Dispose()
            aktPic.Image = Nothing : aktPic.Visible = False
            'Status des Registers anpassen
            aktReg.Tag = GrafikStatus.INZWISCHENABLAGE 'Grafik befindet sich jetzt in der Zwischenablage
            Menue_Toolbar_GrafikSteuerung(Nothing)
        Catch errEx As Exception
            MessageBox.Show("Problem beim Ausschneiden der Grafik." & vbNewLine & vbNewLine & "Originalfehlermeldung:" & vbNewLine & errEx.Message, "Problem mit Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
#Region "Kopie"
    ''' <summary>
    ''' With a selection frame shown, only the framed region is copied. Otherwise the whole image is
    ''' copied. Failures are collected in errMsg and shown once at the end.
    ''' </summary>
    Private Sub BearbKopie_Click(sender As Object, e As System.EventArgs) Handles cnm_BearbKopie.Click, tb_BearbKopie.Click, mnu_BearbKopie.Click
        If aktPic.Image Is Nothing Then Exit Sub
        Dim errMsg As String = ""
        Try
            If objRb.Status = ObjRb_Status.AUSWAHLANZEIGE Then 'Wenn ein Auswahlrahmen eingeblendet ist
                'Inhalt des Auswahlrahmens in die Zwischenablage übertragen
                Dim objRec As New Rectangle(0, 0, 0, 0) : Dim Inhalt As String = ""
                ' When the frame content cannot be taken over, the method returns without any
                ' message.
                If auswahlrahmenInhaltUebernehmen(objRec, objRb.DickeRhm, Inhalt, Nothing, Nothing, Nothing, Nothing) = False Then Exit Sub 'Inhalt als string
                auswahlrahmen_Pruefen(objRec) : Dim bmpClone As Bitmap
                ' The image goes through a BMP stream to obtain a Bitmap, because the rectangle
                ' overload of Clone exists on Bitmap. Clone throws when the rectangle lies outside
                ' the image, and the Catch below reports it.
                Dim ms As New System.IO.MemoryStream 'Kopie, Bild auslesen
                aktPic.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp) 'In MemoryStream laden
                Dim bmpVoll As Bitmap = CType(System.Drawing.Bitmap.FromStream(ms), Bitmap)
                bmpClone = bmpVoll.Clone(objRec, Imaging.PixelFormat.DontCare)
                Clipboard.SetImage(bmpClone)
                bmpClone.Dispose()
                bmpVoll.Dispose() : ms.Dispose()
            Else 'Ansonsten die ganze Grafik kopieren
                Dim imgKop As Image = CType(aktPic.Image.Clone, Image)
                Clipboard.SetImage(imgKop)
                imgKop.Dispose()
            End If
        Catch errEx As Exception
            ' Status value 2 selects the wording for a partial copy, and any other value the
            ' wording for the whole image.
            If objRb.Status = 2 Then
                errMsg = "Problem beim Kopieren des Ausschnitts in die Zwischenablage." & vbNewLine & vbNewLine & "Originalfehlermeldung:" & vbNewLine & errEx.Message
            Else : errMsg = "Problem beim Kopieren der Grafik in die Zwischenablage." & vbNewLine & vbNewLine & "Originalfehlermeldung:" & vbNewLine & errEx.Message
            End If
        End Try
        ' errMsg stays empty on success, so a message appears only after a caught exception.
        If errMsg = "" Then Exit Sub Else MessageBox.Show(errMsg, "Problem mit Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
#End Region
#Region "Einfügen"
    ''' <summary>
    ''' When the tab already holds an image, Yes overwrites it, No pastes into a newly selected last
    ''' tab, and Cancel aborts. Without a clipboard image, only a message is shown.
    ''' </summary>
    Private Sub BearbEinf_Click(sender As Object, e As System.EventArgs) Handles cnm_BearbEinf.Click, tb_BearbEinf.Click, mnu_BearbEinf.Click
        'Zuerst die Voraussetzungen prüfen (und evtl. merken)
        Dim errMsg As String = "" : Dim neuerReg As Boolean = False : Dim curStr As String = aktReg.Text 'Default auf aktuellen Regname
        If Clipboard.ContainsImage Then
            'Ist bereits eine Grafik vorhanden?
            If aktPic.Image IsNot Nothing Then 'Nachfragen
                errMsg = "Soll die im Register bereits vorhandene Grafik" & vl & "überschrieben werden?" & vl2 & _
                    "Ja: Grafik wird durch Inhalt der Zwischenablage ersetzt" & vl & _
                    "Nein: Neues Register wird erzeugt für eingefügte Grafik" & vl & "Abbrechen: Aktion wird abgebrochen"
                Dim dlgMsg As New Windows.Forms.DialogResult : dlgMsg = MessageBox.Show(errMsg, "Grafik überschreiben?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If dlgMsg = Windows.Forms.DialogResult.Cancel Then Exit Sub 'Aktion abbrechen
                If dlgMsg = Windows.Forms.DialogResult.No Then 'Neues Register anlegen
                    ' The last tab is selected, and its caption, wrapped in brackets, names the
                    ' undo entry of kind 4.
                    neuerReg = True : tab_scr.SelectedIndex = tab_scr.TabCount - 1 'Neues Register auswählen
                    curStr = "[" & aktReg.Text & "]" : undo_speichern(4, curStr, Nothing)  'Text anpassen, Kopie in Undospeicher anlegen
                End If
            End If
            Try 'Undo vorbereiten
                ' Undo kind 3 is recorded only when pasting into the current tab, with Nothing
                ' when that tab had no image yet.
                If neuerReg = False Then 'Wenn nicht in ein neues Register eingefügt wird dann vor Löschen der Bildinformationen...
                    If aktPic.Image Is Nothing Then
                        undo_speichern(3, curStr, Nothing)
                    Else
                        undo_speichern(3, curStr, aktPic.Image) 'undo speichern (hier 3 Einfügen)
                    End If
                End If
                Dim imgEinf As Image = Clipboard.GetImage
                aktPic.Image = imgEinf
                ' The picture box takes the pasted image's pixel size.
                aktPic.Height = imgEinf.Height : aktPic.Width = imgEinf.Width
                ' Brackets mark pasted, unsaved content. This is the counterpart of cut removing
                ' them, and the check avoids doubling them.
                If aktReg.Text.StartsWith("[") = False Then aktReg.Text = "[" & aktReg.Text & "]"
                aktReg.Tag = GrafikStatus.AUSZWISCHENABLAGE
                Menue_Toolbar_GrafikSteuerung(Nothing)
            Catch errEx As Exception
                errMsg = "Problem beim Einfügen der Grafik aus der Zwischenablage." & vl2 & "Originalfehlermeldung:" & vl & errEx.Message
                MessageBox.Show(errMsg, "Problem mit der Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Else : MessageBox.Show("Problem beim Einfügen einer Grafik aus der Zwischenablage.", "Problem mit Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) 'Wenn keine Grafik in der Zwischenablage ist...
        End If
    End Sub
#End Region
#End Region
#End Region
#Region "Ansicht"
#Region "Einstellungen bei Programmstart"
    ''' <summary>
    ''' True switches to compact mode with the ts_Scr toolbar and hidden groups, False restores the
    ''' grouped layout. With screenRes 1, the tab control's Top is 15 in compact mode and 133
    ''' otherwise, and its height is the left panel height minus 20 or minus 138.
    ''' </summary>
    Private Sub mnu_AnsMini_Click(sender As Object, e As System.EventArgs) Handles mnu_AnsMini.Click
        'Darstellungsform "Minimieren" umschalten
        Dim status As Boolean = CBool(sender.checked) : sett.Anzeige_Minimieren = status 'Einstellung speichern
        If status = True Then
            ts_Scr.Visible = True : grp_ScreenshotMake.Visible = False : grp_ScreenshotDef.Visible = False 'Einzelgruppen der "Textanzeigevariante" unsichtbar
            grp_EinstScreenshot.Visible = False : grp_Lupe.Visible = False : tab_scr.Top = 5 + screenRes * 10 'Position der Tabcontrol in Netbookstatus oben fest
            tab_scr.Height = tsc_Scr.LeftToolStripPanel.Height - 10 - screenRes * 10 'Höhe
        Else : ts_Scr.Visible = False : grp_ScreenshotMake.Visible = True : grp_ScreenshotDef.Visible = True 'Einzelgruppen der "Symbolanzeigevariante" sichtbar
            grp_Lupe.Visible = boolLupeAnzeigen : grp_EinstScreenshot.Visible = True : tab_scr.Top = 123 + screenRes * 10 'Tabposition unter den Gruppen
            tab_scr.Height = tsc_Scr.LeftToolStripPanel.Height - 113 - 15 - screenRes * 10 'Größe
        End If
        ' Re-runs ScreenshotArt_Click for whichever capture option is checked, so that option's UI
        ' follows the new layout.
        If opt_ScrScreen.Checked = True Then
            ScreenshotArt_Click(Me.opt_ScrScreen, Nothing)
        ElseIf opt_ScrWindow.Checked = True Then
            ScreenshotArt_Click(Me.opt_ScrWindow, Nothing)
        ElseIf opt_ScrArea.Checked = True Then
            ScreenshotArt_Click(Me.opt_ScrArea, Nothing)
        ElseIf opt_ScrElem.Checked = True Then
            ScreenshotArt_Click(Me.opt_ScrElem, Nothing)
        End If
    End Sub
#End Region
#Region "Screenshot"
#Region "Symbolleiste Datei"
#Region "Symbolleisten"
#Region "Sichtbarkeit ein-/ausschalten"
    Private Sub mnu_Symbolleisten_CheckedChanged(sender As Object, e As System.EventArgs) _
    Handles mnu_AnsSymbStd.CheckedChanged, mnu_AnsSymbGraf.CheckedChanged, mnu_AnsSymbRhm.CheckedChanged, mnu_AnsSymbAns.CheckedChanged
        ' Dispatches on the late-bound control Name, so renaming one of the four menu items
        ' silently drops its case.
        Dim status As Boolean = CBool(sender.checked) : Dim curName As String = sender.name.ToString
        Select Case curName
            Case "mnu_AnsSymbStd" : Me.ts_Std.Visible = status : sett.SymbolleisteStandard = status
            Case "mnu_AnsSymbGraf" : Me.ts_graf.Visible = status : sett.SymbolleisteGrafik = status
            Case "mnu_AnsSymbRhm" : Me.ts_obj.Visible = status : sett.SymbolleisteRahmen = status
            Case "mnu_AnsSymbAns" : Me.ts_Ansicht.Visible = status : sett.SymbolleisteAnsicht = status
        End Select
    End Sub
#End Region
#End Region
#Region "Symbolleisteposition"
    ''' <summary>
    ''' Each row i of sett.Symbolleiste_Position holds X, Y and a panel code (0 top, 1 bottom, 2
    ''' left, 3 right). Rows map 0 ts_Std, 1 ts_Ansicht, 2 ts_graf, 3 ts_obj, 4 ts_Scr, and the loop
    ''' adds ts_Scr first and ts_Std last.
    ''' </summary>
    Private Sub Symbolleistenpositionen_setzen()
        mnu__Std.Location = New Point(0, 0) : ts_Scr.Visible = sett.Anzeige_Minimieren
        Dim objTool As ToolStrip
        For For1 = 4 To 0 Step -1
            objTool = New ToolStrip
            Select Case For1
                Case 0 : objTool = Me.ts_Std
                Case 1 : objTool = Me.ts_Ansicht
                Case 2 : objTool = Me.ts_graf
                Case 3 : objTool = Me.ts_obj
                Case 4 : objTool = Me.ts_Scr
            End Select
            ' A panel code outside 0–3 leaves the toolbar in its current panel, though its
            ' location is still applied.
            Select Case sett.Symbolleiste_Position(For1, 2)
                Case 0 : Me.tsc_Scr.TopToolStripPanel.Controls.Add(objTool)
                Case 1 : Me.tsc_Scr.BottomToolStripPanel.Controls.Add(objTool)
                Case 2 : Me.tsc_Scr.LeftToolStripPanel.Controls.Add(objTool)
                Case 3 : Me.tsc_Scr.RightToolStripPanel.Controls.Add(objTool)
            End Select
            objTool.Location = New Point(sett.Symbolleiste_Position(For1, 0), sett.Symbolleiste_Position(For1, 1))
        Next
    End Sub
    ''' <summary>
    ''' Reverse of the placement routine: it stores each toolbar's X and Y, then the code of the
    ''' first panel, searched top, bottom, left, right, whose controls contain a control with that
    ''' name.
    ''' </summary>
    Private Sub Symbolleistenpositionen_auslesen()
        Dim run As Boolean = False 'Vorsichtsmaßnahme bei doppelten Controls
        Dim zw As Integer = 0
        Dim objTool As ToolStrip
        For i = 0 To 4
            run = False : objTool = New ToolStrip
            Select Case i
                Case 0 : objTool = Me.ts_Std
                Case 1 : objTool = Me.ts_Ansicht
                Case 2 : objTool = Me.ts_graf
                Case 3 : objTool = Me.ts_obj
                Case 4 : objTool = Me.ts_Scr
            End Select
            sett.Symbolleiste_Position(i, 0) = objTool.Location.X : sett.Symbolleiste_Position(i, 1) = objTool.Location.Y
            For zw = 0 To Me.tsc_Scr.TopToolStripPanel.Controls.Count - 1
                ' The run flag and Continue For stop a later panel from overwriting the code once
                ' a match is found. A toolbar found in no panel keeps its previous code.
                If Me.tsc_Scr.TopToolStripPanel.Controls.Item(zw).Name = objTool.Name Then sett.Symbolleiste_Position(i, 2) = 0 : run = True : Exit For
            Next
            If run = True Then Continue For 'Doppelte verhindern!
            For zw = 0 To Me.tsc_Scr.BottomToolStripPanel.Controls.Count - 1
                If Me.tsc_Scr.BottomToolStripPanel.Controls.Item(zw).Name = objTool.Name Then sett.Symbolleiste_Position(i, 2) = 1 : run = True : Exit For
            Next
            If run = True Then Continue For 'Doppelte verhindern!
            For zw = 0 To Me.tsc_Scr.LeftToolStripPanel.Controls.Count - 1
                If Me.tsc_Scr.LeftToolStripPanel.Controls.Item(zw).Name = objTool.Name Then sett.Symbolleiste_Position(i, 2) = 2 : run = True : Exit For
            Next
            If run = True Then Continue For 'Doppelte verhindern!
            For zw = 0 To Me.tsc_Scr.RightToolStripPanel.Controls.Count - 1
                If Me.tsc_Scr.RightToolStripPanel.Controls.Item(zw).Name = objTool.Name Then sett.Symbolleiste_Position(i, 2) = 3 : run = True : Exit For
            Next
        Next
    End Sub
#End Region
#End Region
#End Region
#End Region
#Region "Zoom"
    Private Sub mnu_ScrZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ScrZ0025.Click, mnu_ScrZ0050.Click,
        mnu_ScrZ0075.Click, mnu_ScrZ0100.Click, mnu_ScrZ0150.Click, mnu_ScrZ0200.Click, mnu_ScrZ0300.Click, mnu_ScrZ0500.Click,
        mnu_ScrZ0750.Click, mnu_ScrZ1000.Click, cnm_Z0025.Click, cnm_Z0050.Click, cnm_Z0075.Click, cnm_Z0100.Click, cnm_Z0150.Click,
        cnm_Z0200.Click, cnm_Z0300.Click, cnm_Z0500.Click, cnm_Z0750.Click, cnm_Z1000.Click
        Dim zw As String
        ' The last four characters of the sender's name select the zoom entry, for example
        ' "cnm_Z0150" gives "0150" and index 4. Any other suffix leaves the selection unchanged.
        zw = sender.name.ToString : zw = zw.Substring(zw.Length - 4) : tb_ScrZoomWert.Focus()
        Select Case zw
            Case "0025" : tb_ScrZoomWert.SelectedIndex = 0
            Case "0050" : tb_ScrZoomWert.SelectedIndex = 1
            Case "0075" : tb_ScrZoomWert.SelectedIndex = 2
            Case "0100" : tb_ScrZoomWert.SelectedIndex = 3
            Case "0150" : tb_ScrZoomWert.SelectedIndex = 4
            Case "0200" : tb_ScrZoomWert.SelectedIndex = 5
            Case "0300" : tb_ScrZoomWert.SelectedIndex = 6
            Case "0500" : tb_ScrZoomWert.SelectedIndex = 7
            Case "0750" : tb_ScrZoomWert.SelectedIndex = 8
            Case "1000" : tb_ScrZoomWert.SelectedIndex = 9
        End Select
    End Sub
    Private Sub tb_ScrZoomWert_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_ScrZoomWert.KeyPress
        ' Every non-digit keystroke is suppressed, including control characters such as Backspace.
        If Char.IsDigit(e.KeyChar) = False Then e.Handled = True
    End Sub
#End Region
End Class
