' Keeps the main form's controls in step with the state of the picture in the active tab, works
' out magnet zones from the current image and zoom, and writes the program options to an XML file.
' Menue_Toolbar_GrafikSteuerung reads the status stored in the active tab's Tag and records it in
' the shared regInfo table. It then rebuilds the tab caption, switches menu, toolbar and
' context-menu items, and hands off to the frame and zoom click handlers.
' magnetKoordinatenDefinieren fills intMagnet from the image size, intZoom and the percentage in
' sett. optionenSpeichern writes the sett values and the favourites list as flat elements under
' one root and returns whether writing succeeded.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports BetterImageProcessorQuantization
Imports System.Xml
Imports System.Windows.Forms


Partial Public Class frm_JaldaVo
    Inherits Form

    ''' <summary>
    ''' Central refresh for the active tab; zoomVorgabe is a zoom text to apply when optimal zoom is
    ''' off, and Nothing selects the fourth zoom list entry instead.
    ''' </summary>
    Private Sub Menue_Toolbar_GrafikSteuerung(ByVal zoomVorgabe As String)
        Dim intRegEintragNr As Integer
        Dim blnEnable As Boolean = False
        Dim blnZoomAktion As Boolean = True

        ' With the = operator, VB treats a Nothing string as empty, so this also exits when the
        ' caption is an empty string.
        If aktReg.Text = Nothing Then Exit Sub
        ' Hier wird der Reiter-Eintrag des aktuellen Registers abgerufen (siehe Sub 'registerEintragAnpassen'
        intRegEintragNr = regInfoIndex_Ermitteln(aktReg)
        ' The tab's Tag holds the GrafikStatus for that tab; it is copied into the shared
        ' enumGrStatus field before the branches below act on it.
        enumGrStatus = CType(aktReg.Tag, GrafikStatus)
        ' Each branch writes three rows of regInfo for this tab: row 1 holds a status code ("0"
        ' none, "1" opened, "2" saved, "3" screenshot, "4" pasted, "6" changed), row 2 holds the
        ' caption suffix ("*" for unsaved content) and row 3 holds the file path or an empty
        ' string.
        Select Case enumGrStatus
            Case GrafikStatus.NONE
                blnEnable = False
                strFrInfo = "[-/-]"
                mnu_BearbEinf.Enabled = blnEnable
                tb_BearbEinf.Enabled = blnEnable
                cnm_BearbEinf.Enabled = blnEnable
                aktPic.Visible = blnEnable
                aktReg.ToolTipText = "Keine Grafik geladen"
                ' No picture: the editing commands and the picture box are switched off here, and
                ' the zoom-tooltip text is reset.
                regInfo(1, intRegEintragNr) = "0"
                regInfo(2, intRegEintragNr) = ""
                regInfo(3, intRegEintragNr) = ""
                tb_ScrZoomWert.ToolTipText = "Größe der aktuellen Grafik in der Anzeige"
                blnZoomAktion = False
            ' Branches that leave blnZoomAktion True (saved, changed, screenshot) keep the frame
            ' tool as it is; every other branch turns it off further down.
            Case GrafikStatus.GEOEFFNET
                blnEnable = True
                aktPic.Visible = blnEnable
                aktReg.ToolTipText = "Dateipfad: " + strDatNamReg
                regInfo(1, intRegEintragNr) = "1"
                regInfo(2, intRegEintragNr) = ""
                regInfo(3, intRegEintragNr) = strDatNamReg
                ' Adding square brackets here marks the caption, and the bracket test further down
                ' keeps that mark when the caption is rebuilt.
                If aktReg.Text.StartsWith("[") = False Then aktReg.Text = "[" + aktReg.Text + "]"
                blnZoomAktion = False
            Case GrafikStatus.GESPEICHERT
                blnEnable = True
                aktPic.Visible = blnEnable
                aktReg.ToolTipText = "Dateipfad: " + strDatNamReg
                regInfo(1, intRegEintragNr) = "2"
                regInfo(2, intRegEintragNr) = ""
                regInfo(3, intRegEintragNr) = strDatNamReg
            Case GrafikStatus.GEAENDERT
                blnEnable = True
                aktPic.Visible = blnEnable
                aktReg.ToolTipText = "Grafik geändert; Dateipfad: " + strDatNamReg
                ' Changed graphics keep their file path in row 3 but get the "*" suffix, so the
                ' caption shows the tab needs saving.
                regInfo(1, intRegEintragNr) = "6"
                regInfo(2, intRegEintragNr) = "*"
                regInfo(3, intRegEintragNr) = strDatNamReg
            Case GrafikStatus.SCREENSHOT
                blnEnable = True
                aktPic.Visible = blnEnable
                aktReg.ToolTipText = "Screenshot: Bitmap - noch nicht gespeichert"
                regInfo(1, intRegEintragNr) = "3"
                regInfo(2, intRegEintragNr) = "*"
                regInfo(3, intRegEintragNr) = ""
            Case GrafikStatus.AUSZWISCHENABLAGE
                blnEnable = True
                aktPic.Visible = blnEnable
                aktReg.ToolTipText = "Grafik: Aus Zwischenablage eingefügt - noch nicht gespeichert"
                regInfo(1, intRegEintragNr) = "4"
                regInfo(2, intRegEintragNr) = "*"
                regInfo(3, intRegEintragNr) = ""
                strFrInfo = "[-/-]"
                blnZoomAktion = False
            ' After a cut the tab is treated as empty: the shared status field is set to NONE and
            ' row 1 gets "0", the same code as the NONE branch.
            Case GrafikStatus.INZWISCHENABLAGE
                blnEnable = False
                regInfo(2, intRegEintragNr) = ""
                regInfo(3, intRegEintragNr) = ""
                strFrInfo = "[-/-]"
                aktPic.Visible = blnEnable
                aktReg.ToolTipText = "Grafik ausgeschnitten und in Zwischenablage kopiert"
                ' Only the field is changed here; aktReg.Tag keeps the value read above.
                enumGrStatus = GrafikStatus.NONE
                regInfo(1, intRegEintragNr) = "0"
                blnZoomAktion = False
        End Select

        ' The status bar shows the picture's dimensions and the frame info text; branches that do
        ' not set strFrInfo leave its previous value in place.
        stb_InfoGr.Text = grafik_BrHo_anzeigen(aktPic.Image)
        stb_InfoRe.Text = strFrInfo
        ' The caption is always rebuilt from the regInfo index and row 2. Example: index 5 in
        ' state GEAENDERT gives "005*", or "[005*]" if the caption already started with a bracket.
        If aktReg.Text.StartsWith("[") Then
            aktReg.Text = "[" + intRegEintragNr.ToString("000") + regInfo(2, intRegEintragNr) + "]"
        Else
            aktReg.Text = intRegEintragNr.ToString("000") + regInfo(2, intRegEintragNr)
        End If
        ' Save, copy, rotate, scale, print and preview items share one flag, so they are all on
        ' only when the tab holds a picture in a state that set blnEnable.
        mnu_DatSpeich.Enabled = blnEnable
        tb_DatSpeich.Enabled = blnEnable
        mnu_DatSpeichUnt.Enabled = blnEnable
        tb_DatSpeichUnt.Enabled = blnEnable
        mnu_DatSpeichAlle.Enabled = blnEnable
        tb_DatSpeichAlle.Enabled = blnEnable
        mnu_BearbKopie.Enabled = blnEnable
        tb_BearbKopie.Enabled = blnEnable
        cnm_BearbKopie.Enabled = blnEnable
        tb_GrafRot.Enabled = blnEnable
        tb_GrafSkal.Enabled = blnEnable
        mnu_GrafRot.Enabled = blnEnable
        mnu_GrafSkal.Enabled = blnEnable
        tb_DatDruck.Enabled = blnEnable
        tb_DatSeiteVorsch.Enabled = blnEnable
        mnu_DatDruck.Enabled = blnEnable
        mnu_DatSeiteVorsch.Enabled = blnEnable

        tb_ScrZoomOptAkt.Enabled = blnEnable
        mnu_ScrZEinpAkt.Enabled = blnEnable
        cnm_ZEinpAkt.Enabled = blnEnable

        ' Unchecking the frame button and then calling its click handler directly runs the same
        ' logic as a user click, so the frame tool is left off.
        If blnZoomAktion = False Then
            tb_ScrRbRhm.Checked = False
            tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
        End If

        ' Bearbeitung: Rahmenausschnitt kopieren & löschen
        ' -> kann nur aktiv sein, wenn ein Rahmenausschnitt festgelegt ist
        If objRb.Status = RB_Status.Konstant Then
            ' Cutting out a frame section needs a defined frame; in the Konstant frame state the
            ' cut commands stay off regardless of the picture state.
            mnu_BearbAusschn.Enabled = False
            tb_BearbAusschn.Enabled = False
            cnm_BearbAussch.Enabled = False
        Else
            mnu_BearbAusschn.Enabled = blnEnable
            tb_BearbAusschn.Enabled = blnEnable
            cnm_BearbAussch.Enabled = blnEnable
        End If

        ' Redraws the frame display after the frame tool may have been switched off above.
        rahmen_Anzeige()

        'Menüeinträge zum Löschen von Reitern und deren Grafiken anpassen:
        If intRegEintragNr = tab_scr.TabCount - 1 Or intRegEintragNr <= 0 Then
            ' The first tab (index 0 or below) and the tab at TabCount - 1 can never be deleted.
            mnu_DatLoeschReg.Enabled = False
            mnu_DatLoeschReg.Text = "Register löschen"
        Else
            mnu_DatLoeschReg.Enabled = True
            mnu_DatLoeschReg.Text = "Register '" + aktReg.Text + "' löschen"
        End If
        ' On the first tab, deleting the graphic depends only on whether the picture box holds an
        ' image. On other tabs it follows the status flag.
        If intRegEintragNr = 0 Then
            If aktPic.Image Is Nothing Then
                mnu_DatLoeschGraf.Enabled = False
            Else
                mnu_DatLoeschGraf.Enabled = True
            End If
        Else
            mnu_DatLoeschGraf.Enabled = blnEnable
        End If
        ' Fall: nur eine Grafik im Register_0 vorhanden sein darf:
        If intRegEintragNr = 0 And tab_scr.TabCount = 2 And aktPic.Image Is Nothing Then
            mnu_DatLoeschAlle.Enabled = False
        Else
            mnu_DatLoeschAlle.Enabled = True
        End If

        ' Zoom anpassen
        ' - OPTIMAL (Park-Symbol (autoscale on/off)
        If sett.ZoomOptimal = True Then
            tb_ScrZoomOptAuto.Checked = True
        ElseIf zoomVorgabe Is Nothing Then
            tb_ScrZoomWert.SelectedIndex = 3
        Else
            tb_ScrZoomWert.Text = zoomVorgabe
        End If
        tb_ScrZoomOptAuto_Click(tb_ScrZoomOptAuto, Nothing)
    End Sub

    ''' <summary>
    ''' Fills intMagnet with four edge positions in displayed (zoomed) pixels: index 0 top, 1
    ''' bottom, 2 left, 3 right, each set in by sett.Magnetbereich percent of the zoomed size.
    ''' </summary>
    Private Sub magnetKoordinatenDefinieren()
        ' intZoom is a percentage, so 50 gives a factor of 0.5; this is computed before the image
        ' check and is unused if the sub exits.
        Dim faktZoom As Single = intZoom / 100
        ' Die Berücksichtigung des Zoom erfolgt, indem die tatsächliche Bild-Höhe und -Breite auf das Zoom (Faktor) abgestimmt wird

        If aktPic.Image Is Nothing Then Exit Sub

        Dim intXlinks, intYoben As Integer ' Breite und Höhe des Magnetbereichs.
        Dim objGrafik As Image = aktPic.Image

        ' A zero or negative size would give meaningless zones, so intMagnet keeps its previous
        ' values in that case.
        If objGrafik.Width <= 0 Or objGrafik.Height <= 0 Then Exit Sub

        ' Example: an 800×600 image at intZoom 50 with Magnetbereich 10 gives intXlinks = 800 ×
        ' 0.5 × 10 / 100 = 40 and intYoben = 600 × 0.5 × 10 / 100 = 30; fractional results are
        ' rounded on assignment to Integer.
        intXlinks = objGrafik.Width * faktZoom * sett.Magnetbereich / 100
        intYoben = objGrafik.Height * faktZoom * sett.Magnetbereich / 100

        ' Magnetbereiche auslesen beim Start des Auswahlfensters:
        intMagnet(0) = intYoben
        ' With the example above, intMagnet becomes 30, 300 − 30 = 270, 40 and 400 − 40 = 360.
        intMagnet(1) = objGrafik.Height * faktZoom - intYoben
        intMagnet(2) = intXlinks
        intMagnet(3) = objGrafik.Width * faktZoom - intXlinks

        ' Only the local reference is cleared; the image is still owned by aktPic and is not
        ' disposed.
        objGrafik = Nothing
    End Sub

    ''' <summary>
    ''' Passes -1 to grafikUebernahmeNachBearbeitung, which does all the work.
    ''' </summary>
    Private Sub btn_GrafikBearb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grafikUebernahmeNachBearbeitung(-1)
    End Sub

    ''' <summary>
    ''' Writes all options to the XML file at pfad, replacing any existing content, and returns
    ''' False if any step throws; when optionenVorherLesen is True, optionenAuslesen runs first.
    ''' </summary>
    Private Function optionenSpeichern(ByVal pfad As String, ByVal optionenVorherLesen As Boolean) As Boolean
        Dim booStatus As Boolean = True

        If optionenVorherLesen = True Then optionenAuslesen()

        ' Indented output with two spaces puts one option per line, which keeps the file readable
        ' by hand.
        Dim einstellungen As New XmlWriterSettings With {.Indent = True, .IndentChars = "  "}

        Try
            ' The Using block disposes the writer, which closes the file even when an exception
            ' leaves the block early.
            Using writer As XmlWriter = XmlWriter.Create(pfad, einstellungen)


                ' These comments come before the root element; the XML prolog allows that, so a
                ' reader only sees them as comment nodes.
                writer.WriteComment("Optionen fuer JaldaVo-Screenshot-Tool")
                writer.WriteComment("Programmversion: " + String.Format("Version {0}", My.Application.Info.Version.ToString))
                writer.WriteComment("Erstellt/geaendert: " + Now.ToShortDateString + " - " + Now.ToShortTimeString)
                writer.WriteComment("###################################")

                ' Start Element: Deklaration des Begins der Daten
                writer.WriteStartElement("Einstellungen")

                ' Each option is one child element of "Einstellungen", and the element names are
                ' the keys a reader must match; ToString and CStr turn the values into text.
                writer.WriteElementString("StandardDateiformat", sett.Dateiformat)
                writer.WriteElementString("StandardDateiformatSpeichern", CStr(sett.DateiformatSpeichern))
                writer.WriteElementString("StandardVerzeichnis", sett.StandardVerzeichnis)
                writer.WriteElementString("StandardVerzeichnisSpeichern", CStr(sett.StandardVerzeichnisSpeichern))
                writer.WriteElementString("EinstellungenAutoSpeichern", sett.EinstellungenAutoSpeichern)
                writer.WriteElementString("AbfrageUngespeicherteGrafiken", CStr(sett.Abfrage_ungespeicherteGrafiken))
                writer.WriteElementString("ZoomOptimal", sett.ZoomOptimal.ToString)
                writer.WriteElementString("ZoomOptimal_bis100", sett.ZoomOptimal_bis100.ToString)
                writer.WriteElementString("Lupe", sett.Lupe.ToString)
                writer.WriteElementString("CursorAnzeige", sett.CursorAnzeige.ToString)
                ' Colours are stored as the signed integer from ToArgb, so Color.FromArgb can
                ' rebuild them with alpha included.
                writer.WriteElementString("FadenkreuzFarbe", sett.FadenkreuzFarbe.ToArgb.ToString)
                writer.WriteElementString("RahmenFarbe", sett.RahmenFarbe.ToArgb.ToString)
                writer.WriteElementString("RahmenTransparent", sett.RahmenTransparent.ToString)
                writer.WriteElementString("RahmenOhneLinien", sett.RahmenAusschnittOhneLinien.ToString)
                writer.WriteElementString("GitterAuto", sett.GitterAuto.ToString)
                writer.WriteElementString("GitterProzent", sett.GitterProzent.ToString)
                writer.WriteElementString("GitterFarbe", sett.GitterFarbe.ToArgb.ToString)
                writer.WriteElementString("MagnetBereich", sett.Magnetbereich.ToString)
                writer.WriteElementString("MagnetMax2Pt", sett.MagnetMax_2terPunkt.ToString)
                writer.WriteElementString("RegisterVorschau", sett.RegVorschau.ToString)
                writer.WriteElementString("RegisterVorschBreite", sett.RegVorschBreite.ToString)
                writer.WriteElementString("RegisterVorschHoehe", sett.RegVorschHoehe.ToString)
                writer.WriteElementString("RegisterVorschFarbe", sett.RegVorschFarbe.ToArgb.ToString)
                writer.WriteElementString("RegisterVorschUnten", sett.RegVorschUnten.ToString)
                ' The indexed sett values hold three external programs, each with path (0), label
                ' (1) and parameters (2) by the second index.
                writer.WriteElementString("ExternesProgramm1_Pfad", sett(0, 0))
                writer.WriteElementString("ExternesProgramm1_Bez", sett(0, 1))
                writer.WriteElementString("ExternesProgramm1_Param", sett(0, 2))
                writer.WriteElementString("ExternesProgramm2_Pfad", sett(1, 0))
                writer.WriteElementString("ExternesProgramm2_Bez", sett(1, 1))
                writer.WriteElementString("ExternesProgramm2_Param", sett(1, 2))
                writer.WriteElementString("ExternesProgramm3_Pfad", sett(2, 0))
                writer.WriteElementString("ExternesProgramm3_Bez", sett(2, 1))
                writer.WriteElementString("ExternesProgramm3_Param", sett(2, 2))
                writer.WriteElementString("NurPrimaer", CStr(sett.NurPrimaer))
                writer.WriteElementString("JPGQualitaet", sett.Speichern_JPG_Qualitaet.ToString)
                writer.WriteElementString("TIFKomprimierung", sett.Speichern_TIF_Komprimierung.ToString)
                writer.WriteElementString("IconAnzeige", CStr(sett.Speichern_IconAnzeige))
                writer.WriteElementString("Verzeichnis1", sett.Speichern_Verzeichnis(0))
                writer.WriteElementString("Verzeichnis2", sett.Speichern_Verzeichnis(1))
                writer.WriteElementString("Verzeichnis3", sett.Speichern_Verzeichnis(2))
                writer.WriteElementString("SpeichernAnsFilter", sett.Speichern_Ansicht_Filter.ToString)
                writer.WriteElementString("SpeichernAnsAutoZoom", sett.Speichern_Ansicht_AutoZoom.ToString)
                writer.WriteElementString("SpeichernAnsDetails", sett.Speichern_Ansicht_Details.ToString)
                writer.WriteElementString("SplitterHorizontal", sett.Speichern_SplitterPos_ListView.ToString)
                writer.WriteElementString("SplitterVorschau", sett.Speichern_SplitterPos_Vorschau.ToString)
                writer.WriteElementString("Speichern_MultiVorlage", sett.Speichern_MultiVorlage.ToString)
                writer.WriteElementString("Speichern_MultiExplorerAutoOpen", sett.Speichern_Explorer_AutoOeffnen.ToString)
                writer.WriteElementString("Speichern_MultiMsgShow", sett.Speichern_Msg_AutoAnzeige.ToString)
                writer.WriteElementString("SymbolleisteStandard", sett.SymbolleisteStandard.ToString)
                writer.WriteElementString("SymbolleisteAnsicht", sett.SymbolleisteAnsicht.ToString)
                writer.WriteElementString("SymbolleisteGrafik", sett.SymbolleisteGrafik.ToString)
                writer.WriteElementString("SymbolleisteRahmen", sett.SymbolleisteRahmen.ToString)
                ' Symbolleiste_Position is read as X (0), Y (1) and area (2) for five toolbars, in
                ' the order standard, view, graphic, frame and mini.
                writer.WriteElementString("PosSymbolleisteStandard_X", sett.Symbolleiste_Position(0, 0).ToString)
                writer.WriteElementString("PosSymbolleisteStandard_Y", sett.Symbolleiste_Position(0, 1).ToString)
                writer.WriteElementString("PosSymbolleisteStandard_Bereich", sett.Symbolleiste_Position(0, 2).ToString)
                writer.WriteElementString("PosSymbolleisteAnsicht_X", sett.Symbolleiste_Position(1, 0).ToString)
                writer.WriteElementString("PosSymbolleisteAnsicht_Y", sett.Symbolleiste_Position(1, 1).ToString)
                writer.WriteElementString("PosSymbolleisteAnsicht_Bereich", sett.Symbolleiste_Position(1, 2).ToString)
                writer.WriteElementString("PosSymbolleisteGrafik_X", sett.Symbolleiste_Position(2, 0).ToString)
                writer.WriteElementString("PosSymbolleisteGrafik_Y", sett.Symbolleiste_Position(2, 1).ToString)
                writer.WriteElementString("PosSymbolleisteGrafik_Bereich", sett.Symbolleiste_Position(2, 2).ToString)
                writer.WriteElementString("PosSymbolleisteRahmen_X", sett.Symbolleiste_Position(3, 0).ToString)
                writer.WriteElementString("PosSymbolleisteRahmen_Y", sett.Symbolleiste_Position(3, 1).ToString)
                writer.WriteElementString("PosSymbolleisteRahmen_Bereich", sett.Symbolleiste_Position(3, 2).ToString)
                writer.WriteElementString("PosSymbolleisteMini_X", sett.Symbolleiste_Position(4, 0).ToString)
                writer.WriteElementString("PosSymbolleisteMini_Y", sett.Symbolleiste_Position(4, 1).ToString)
                writer.WriteElementString("PosSymbolleisteMini_Bereich", sett.Symbolleiste_Position(4, 2).ToString)
                writer.WriteElementString("ScreenshotArt", sett.ScreenshotArt)
                writer.WriteElementString("AnzeigeMinimieren", CStr(sett.Anzeige_Minimieren))
                writer.WriteElementString("AnzeigeScreenshotArtElement", CStr(sett.Anzeige_ElementScreenshot))
                writer.WriteElementString("Aktualisierungsrate", sett.Aktualisierungsrate.ToString)
                writer.WriteElementString("EinstCursor", sett.CursorJaNein.ToString)
                writer.WriteElementString("EinstCountdown", sett.CountDownJaNein.ToString)
                writer.WriteElementString("EinstCountdownZeit", sett.CountDownZeit.ToString)
                writer.WriteElementString("EinstCountdownAnzeige", sett.CountDownAnzeige.ToString)
                writer.WriteElementString("EinstCountdownAbblendZeit", sett.CountDownAbblendzeit.ToString)
                writer.WriteElementString("AutoKopie", sett.AutoKopie.ToString)
                writer.WriteElementString("AutoRegister", sett.AutoRegister.ToString)
                writer.WriteElementString("AutoSpeichernDialog", sett.AutoSpeichernDialog.ToString)
                writer.WriteElementString("SpeicherOptionenAnzeigen", sett.SpeicherOptionenAnzeigen.ToString)
                writer.WriteElementString("AutoMinimierung", sett.AutoMinimierung.ToString)

                ' For each of the four capture kinds (desktop, window, element, area), the five
                ' HotKey entries are active flag, ALT, STRG, UMSCH and key number.
                writer.WriteElementString("HotKeyDesktopAktiv", sett.HotKey(0, 0))
                writer.WriteElementString("HotKeyDesktopALT", sett.HotKey(0, 1))
                writer.WriteElementString("HotKeyDesktopSTRG", sett.HotKey(0, 2))
                writer.WriteElementString("HotKeyDesktopUMSCH", sett.HotKey(0, 3))
                writer.WriteElementString("HotKeyDesktopTasteNr", sett.HotKey(0, 4))
                writer.WriteElementString("HotKeyWindowAktiv", sett.HotKey(1, 0))
                writer.WriteElementString("HotKeyWindowALT", sett.HotKey(1, 1))
                writer.WriteElementString("HotKeyWindowSTRG", sett.HotKey(1, 2))
                writer.WriteElementString("HotKeyWindowUMSCH", sett.HotKey(1, 3))
                writer.WriteElementString("HotKeyWindowTasteNr", sett.HotKey(1, 4))
                writer.WriteElementString("HotKeyElementAktiv", sett.HotKey(2, 0))
                writer.WriteElementString("HotKeyElementALT", sett.HotKey(2, 1))
                writer.WriteElementString("HotKeyElementSTRG", sett.HotKey(2, 2))
                writer.WriteElementString("HotKeyElementUMSCH", sett.HotKey(2, 3))
                writer.WriteElementString("HotKeyElementTasteNr", sett.HotKey(2, 4))
                writer.WriteElementString("HotKeyAreaAktiv", sett.HotKey(3, 0))
                writer.WriteElementString("HotKeyAreaALT", sett.HotKey(3, 1))
                writer.WriteElementString("HotKeyAreaSTRG", sett.HotKey(3, 2))
                writer.WriteElementString("HotKeyAreaUMSCH", sett.HotKey(3, 3))
                writer.WriteElementString("HotKeyAreaTasteNr", sett.HotKey(3, 4))
                writer.WriteElementString("SeitenrandLinks", sett.SeitenrandLinks.ToString)
                writer.WriteElementString("SeitenrandRechts", sett.SeitenrandRechts.ToString)
                writer.WriteElementString("SeitenrandOben", sett.SeitenrandOben.ToString)
                writer.WriteElementString("SeitenrandUnten", sett.SeitenrandUnten.ToString)
                writer.WriteElementString("AusrichtungHorizontal", sett.DruckAusrichtungHorizontal.ToString)
                writer.WriteElementString("AnzahlUndo", sett.UndoAnzahl.ToString)
                writer.WriteElementString("AusrichtungVertikal", sett.DruckAusrichtungVertikal.ToString)
                writer.WriteElementString("FensterProgArt", sett.FensterProg_Art.ToString)
                writer.WriteElementString("FensterProgPosOben", sett.FensterProgPosition_Oben.ToString)
                writer.WriteElementString("FensterProgPosLinks", sett.FensterProgPosition_Links.ToString)
                writer.WriteElementString("FensterProgBreite", sett.FensterProg_Breite.ToString)
                writer.WriteElementString("FensterProgHoehe", sett.FensterProg_Hoehe.ToString)
                writer.WriteElementString("FensterSavePosOben", sett.FensterSavePosition_Oben.ToString)
                writer.WriteElementString("FensterSavePosLinks", sett.FensterSavePosition_Links.ToString)
                writer.WriteElementString("FensterSaveBreite", sett.FensterSave_Breite.ToString)
                writer.WriteElementString("FensterSaveHoehe", sett.FensterSave_Hoehe.ToString)
                writer.WriteElementString("RisslinieOptionenSpeichern", sett.RissEinstSpeichern.ToString)
                writer.WriteElementString("RisslinieAuswahl", sett.RissLinieAuswahl.ToString)
                writer.WriteElementString("RisslinieDicke", sett.RissLinieDicke.ToString)
                writer.WriteElementString("RisslinieBereichGroesse", sett.RissBereichGroesse.ToString)
                writer.WriteElementString("RisslinieFarbeLinie", sett.RissLinieFarbe.ToArgb.ToString)
                writer.WriteElementString("RisslinieFarbeFuell", sett.RissLinieFuell.ToArgb.ToString)
                ' Favourites are written as repeated "Favorit" elements in list order; an empty
                ' list writes none, so a reader must accept zero or more of them.
                For Each strFav As String In arrFavAlle
                    writer.WriteElementString("Favorit", strFav)
                Next

                ' Einstellungen von "Einstellungen" abschliessen; die Leerzeile soll den Lesefluss verbessern
                writer.WriteEndElement()
                ' The newline is written after the root is closed; whitespace is allowed at
                ' document level, so the file stays well formed.
                writer.WriteWhitespace(Environment.NewLine)

                ' Endet die Datei im Flush-Buffer? -> schliessen!
                writer.Flush()
            End Using ' (Abschluss XmlWriter)
        Catch ex As Exception
            ' Any failure, from creating the file or from writing, is reported with the exception
            ' text. The method does not rethrow, and the file may be left partly written.
            MessageBox.Show("Probleme beim Speichern der Einstellungen in der Datei " + pfad +
                            "'." + vbCrLf + vbCr + "Original-Fehlermeldung:" + vbCrLf + ex.Message, "Speicherproblem",
                                                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            booStatus = False
        Finally
        End Try

        ' True only if the whole document was written and flushed without an exception.
        Return booStatus
    End Function

End Class
