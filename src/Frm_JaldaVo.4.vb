' Refreshes the form's state around the active tab and saves the program options.
' Menue_Toolbar_GrafikSteuerung reads the tab's status from its Tag and records a status code, an
' unsaved marker and a file path in regInfo under that tab's index. It then rebuilds the tab
' caption, enables or disables the menu, toolbar and context items, and reapplies the zoom.
' MagnetKoordinatenDefinieren turns the image size, intZoom and sett.Magnetbereich into four
' snapping edges in intMagnet. OptionenSpeichern writes sett and arrFavAlle as flat elements under
' one XML root, and reports failure by returning False after showing a message.
Imports System.Xml
Imports System.IO

Imports System.Runtime.InteropServices

Imports System.Drawing.Drawing2D 'für Pfeile GraphicsPath
Imports System.Drawing.Text


Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each status branch sets boolBearbVerfuegbar, the tooltip and regInfo rows 1 to 3 for the
    ''' tab. The shared code after the Select then applies these values to the caption, the status
    ''' bar and all dependent items. zoomVorgabe is only used when sett.ZoomOptimal is False. When
    ''' it is Nothing, the zoom list falls back to entry index 3.
    ''' </summary>
    Private Sub Menue_Toolbar_GrafikSteuerung(Optional ByVal zoomVorgabe As String = Nothing)
        Dim boolBearbVerfuegbar As Boolean = False
        ' The NONE, GEOEFFNET, AUSZWISCHENABLAGE and INZWISCHENABLAGE branches clear this flag,
        ' which unchecks tb_ScrRbRhm further down. GESPEICHERT, GEAENDERT and SCREENSHOT leave it
        ' True.
        Dim boolOptimalerZoom As Boolean = True

        ' Returns before regInfo is read or written when the active tab has no caption.
        If aktReg.Text = Nothing Then Exit Sub
        ' The same index selects the regInfo column and becomes the three-digit caption, so index
        ' 7 shows as "007".
        Dim iRegInfo As Integer = RegInfoIndex_Ermitteln(aktReg)
        ' The Tag must hold a value CInt can convert, otherwise the call throws before any control
        ' is updated.
        enumGrStatus = CInt(aktReg.Tag)

        ' The rows of regInfo mean the following. Row 1 holds the status code as text: "0" none,
        ' "1" opened, "2" saved, "6" changed, "3" screenshot, "4" from clipboard. Row 2 holds "*"
        ' for unsaved content or is empty. Row 3 holds the file path, or is empty when there is no
        ' file.
        Select Case enumGrStatus
            ' This is the only branch that touches the insert items, and it switches them off; no
            ' other branch here switches them back on.
            Case GrafikStatus.NONE
                boolBearbVerfuegbar = False
                strFrInfo = "[-/-]"
                mnu_BearbEinf.Enabled = boolBearbVerfuegbar
                tb_BearbEinf.Enabled = boolBearbVerfuegbar
                cnm_BearbEinf.Enabled = boolBearbVerfuegbar
                aktPic.Visible = boolBearbVerfuegbar
                aktReg.ToolTipText = "Keine Grafik geladen"
                regInfo(1, iRegInfo) = "0"
                regInfo(2, iRegInfo) = String.Empty
                regInfo(3, iRegInfo) = String.Empty
                tb_ScrZoomWert.ToolTipText = "Größe der aktuellen Grafik in der Anzeige"
                boolOptimalerZoom = False

            Case GrafikStatus.GEOEFFNET
                boolBearbVerfuegbar = True
                aktPic.Visible = boolBearbVerfuegbar
                aktReg.ToolTipText = "Dateipfad: " & strDatNamReg
                regInfo(1, iRegInfo) = "1"
                regInfo(2, iRegInfo) = String.Empty
                regInfo(3, iRegInfo) = strDatNamReg
                If aktReg.Text.StartsWith("[") = False Then aktReg.Text = "[" & aktReg.Text & "]"
                boolOptimalerZoom = False

            ' A saved graphic is the only available state that leaves the unsaved marker empty.
            Case GrafikStatus.GESPEICHERT
                boolBearbVerfuegbar = True
                aktPic.Visible = boolBearbVerfuegbar
                aktReg.ToolTipText = "Dateipfad: " & strDatNamReg
                regInfo(1, iRegInfo) = "2"
                regInfo(2, iRegInfo) = String.Empty
                regInfo(3, iRegInfo) = strDatNamReg

            ' The "*" in row 2 is appended to the caption below. A bracketed tab 5 becomes
            ' "[005*]".
            Case GrafikStatus.GEAENDERT
                boolBearbVerfuegbar = True
                aktPic.Visible = boolBearbVerfuegbar
                aktReg.ToolTipText = "Grafik geändert; Dateipfad: " & strDatNamReg
                regInfo(1, iRegInfo) = "6"
                regInfo(2, iRegInfo) = CStr("*")
                regInfo(3, iRegInfo) = strDatNamReg
            ' A screenshot has no file yet, so row 3 stays empty while the "*" marks it as
            ' unsaved.
            Case GrafikStatus.SCREENSHOT
                boolBearbVerfuegbar = True
                aktPic.Visible = boolBearbVerfuegbar
                aktReg.ToolTipText = "Screenshot: Bitmap - noch nicht gespeichert"
                regInfo(1, iRegInfo) = "3"
                regInfo(2, iRegInfo) = CStr("*")
                regInfo(3, iRegInfo) = String.Empty

            Case GrafikStatus.AUSZWISCHENABLAGE
                boolBearbVerfuegbar = True
                aktPic.Visible = boolBearbVerfuegbar
                aktReg.ToolTipText = "Grafik: Aus Zwischenablage eingefügt - noch nicht gespeichert"
                regInfo(1, iRegInfo) = "4"
                regInfo(2, iRegInfo) = CStr("*")
                regInfo(3, iRegInfo) = String.Empty
                strFrInfo = "[-/-]"
                boolOptimalerZoom = False

            ' After a cut, the tab is treated like an empty one: the picture is hidden, the code
            ' becomes "0" and enumGrStatus is set to NONE. aktReg.Tag itself is not changed here.
            Case GrafikStatus.INZWISCHENABLAGE
                boolBearbVerfuegbar = False
                regInfo(2, iRegInfo) = String.Empty
                regInfo(3, iRegInfo) = String.Empty
                strFrInfo = "[-/-]"
                aktPic.Visible = boolBearbVerfuegbar
                aktReg.ToolTipText = "Grafik ausgeschnitten und in Zwischenablage kopiert"
                enumGrStatus = GrafikStatus.NONE
                regInfo(1, iRegInfo) = "0"
                boolOptimalerZoom = False
        End Select

        ' The size text is taken from aktPic.Image; in the NONE and INZWISCHENABLAGE branches the
        ' picture is hidden but the image reference is passed as it is.
        stb_InfoGr.Text = Grafik_BrHo_anzeigen(aktPic.Image)
        stb_InfoRe.Text = strFrInfo

        ' The caption is rebuilt from the index and the marker only, so any earlier name text is
        ' dropped. Tab 12, saved and unbracketed, becomes "012"; tab 5, changed and bracketed,
        ' becomes "[005*]".
        If aktReg.Text.StartsWith("[") = True Then
            aktReg.Text = "[" & iRegInfo.ToString("000") & regInfo(2, iRegInfo) & "]"
        Else
            aktReg.Text = iRegInfo.ToString("000") & regInfo(2, iRegInfo)
        End If

        '########### Menüs & Symbolleiste ###########################
        mnu_DatSpeich.Enabled = boolBearbVerfuegbar
        ' Saving, copying, rotating, scaling, printing, fitting and the border button all follow
        ' the single availability flag set by the status branch.
        tb_DatSpeich.Enabled = boolBearbVerfuegbar
        mnu_DatSpeichUnt.Enabled = boolBearbVerfuegbar
        tb_DatSpeichUnt.Enabled = boolBearbVerfuegbar
        mnu_DatSpeichAlle.Enabled = boolBearbVerfuegbar
        tb_DatSpeichAlle.Enabled = boolBearbVerfuegbar
        mnu_BearbKopie.Enabled = boolBearbVerfuegbar
        tb_BearbKopie.Enabled = boolBearbVerfuegbar
        cnm_BearbKopie.Enabled = boolBearbVerfuegbar
        tb_GrafRot.Enabled = boolBearbVerfuegbar
        tb_GrafSkal.Enabled = boolBearbVerfuegbar
        mnu_GrafRot.Enabled = boolBearbVerfuegbar
        mnu_GrafSkal.Enabled = boolBearbVerfuegbar
        tb_DatDruck.Enabled = boolBearbVerfuegbar
        tb_DatSeiteVorsch.Enabled = boolBearbVerfuegbar
        mnu_DatDruck.Enabled = boolBearbVerfuegbar
        mnu_DatSeiteVorsch.Enabled = boolBearbVerfuegbar
        tb_ScrZoomOptAkt.Enabled = boolBearbVerfuegbar
        mnu_ScrZEinpAkt.Enabled = boolBearbVerfuegbar
        cnm_ZEinpAkt.Enabled = boolBearbVerfuegbar
        tb_ScrBorder.Enabled = boolBearbVerfuegbar

        ' The click handler is called directly with Nothing as EventArgs, so its logic runs for
        ' the unchecked state without a real click.
        If boolOptimalerZoom = False Then
            tb_ScrRbRhm.Checked = False
            Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
        End If

        ' When objRb.Status is 2, the cut items stay disabled whatever the graphic status is.
        ' Otherwise they follow availability like the other edit items.
        If objRb.Status = 2 Then
            mnu_BearbAusschn.Enabled = False
            tb_BearbAusschn.Enabled = False
            cnm_BearbAussch.Enabled = False
        Else
            mnu_BearbAusschn.Enabled = boolBearbVerfuegbar
            tb_BearbAusschn.Enabled = boolBearbVerfuegbar
            cnm_BearbAussch.Enabled = boolBearbVerfuegbar
        End If


        ' Rahmen_Anzeige runs only after all edit items, including the cut items, have been set.
        Rahmen_Anzeige()

        ' Register Löschen
        If iRegInfo = tab_scr.TabCount - 1 Or iRegInfo <= 0 Then
            mnu_DatLoeschReg.Enabled = False
            mnu_DatLoeschReg.Text = "Register löschen"
        Else
            mnu_DatLoeschReg.Enabled = True
            mnu_DatLoeschReg.Text = "Register '" & Me.aktReg.Text & "' löschen"
        End If

        ' Grafik Löschen
        If iRegInfo = 0 Then
            If aktPic.Image Is Nothing Then
                mnu_DatLoeschGraf.Enabled = False
            Else
                mnu_DatLoeschGraf.Enabled = True
            End If
        Else
            mnu_DatLoeschGraf.Enabled = boolBearbVerfuegbar
        End If

        ' alles Löschen
        If iRegInfo = 0 And tab_scr.TabCount = 2 And aktPic.Image Is Nothing Then
            mnu_DatLoeschAlle.Enabled = False
        Else
            mnu_DatLoeschAlle.Enabled = True
        End If


        ' Optimaler Zoom
        If sett.ZoomOptimal = True Then
            tb_ScrZoomOptAuto.Checked = True
        Else
            If zoomVorgabe Is Nothing Then
                tb_ScrZoomWert.SelectedIndex = 3
            Else
                tb_ScrZoomWert.Text = zoomVorgabe
            End If
        End If
        ' The auto-zoom handler runs in every case, so whichever zoom was set above is applied
        ' right away.
        Tb_ScrZoomOptAuto_Click(tb_ScrZoomOptAuto, Nothing)

    End Sub

    ''' <summary>
    ''' The four values are in display pixels. Top and left are the margins; bottom and right are
    ''' the scaled size minus the margin. Example: an 800x600 image at intZoom 50 and Magnetbereich
    ''' 5 gives a factor of 0.5, rand_x 20 and rand_y 15. That yields intMagnet = 15, 285, 20, 380.
    ''' </summary>
    Private Sub MagnetKoordinatenDefinieren()
        ' The "/" operator divides as floating point, so a zoom of 75 gives 0.75 rather than 0.
        Dim zoomFaktor As Single = intZoom / 100

        If aktPic.Image Is Nothing Then Exit Sub
        Dim bmp As Image = aktPic.Image
        ' On an early exit intMagnet keeps whatever values it held before.
        If bmp.Width <= 0 Or bmp.Height <= 0 Then Exit Sub


        ' Assigning the Single product to an Integer rounds to the nearest whole number, and exact
        ' halves go to the even neighbour.
        Dim rand_x As Integer = bmp.Width * zoomFaktor * sett.Magnetbereich / 100
        Dim rand_y As Integer = bmp.Height * zoomFaktor * sett.Magnetbereich / 100

        intMagnet(0) = rand_y 'oben
        intMagnet(1) = bmp.Height * zoomFaktor - rand_y 'unten

        intMagnet(2) = rand_x 'links
        intMagnet(3) = bmp.Width * zoomFaktor - rand_x 'rechts

        ' Only the local reference is cleared; the image still belongs to aktPic and is not
        ' disposed.
        bmp = Nothing
    End Sub

    ''' <summary>
    ''' Without a Handles clause this runs only where it is attached with AddHandler. It forwards -1
    ''' to GrafikUebernahmeNachBearbeitung.
    ''' </summary>
    Private Sub Btn_GrafikBearb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GrafikUebernahmeNachBearbeitung(-1)
    End Sub

    ''' <summary>
    ''' Speichert die Optionen als XML in pfad.
    ''' </summary>
    ''' <param name="pfad">Speicherort der XML-Datei</param>
    ''' <param name="optionenVorherLesen">normal ja, aber nicht jedes mal beim Beenden!</param>
    Private Function OptionenSpeichern(ByVal pfad As String, ByVal optionenVorherLesen As Boolean) As Boolean
        Const ZEICHENFOLGE As String = "  " ' 2x Leerzeichen statt Tab nur weil es sonst immer geändert ist ... TAB ist VB8 ... Dateien immer vom Repository gemanaged!

        Dim boolOK As Boolean = True
        ' When the flag is True, OptionenAuslesen runs first, so what it leaves in sett is what
        ' gets written.
        If optionenVorherLesen = True Then OptionenAuslesen()

        Dim settings As New XmlWriterSettings With {.Indent = True, .IndentChars = ZEICHENFOLGE}

        Try
            ' XmlWriter.Create replaces an existing file at pfad. The Using block closes it even
            ' when a write throws, which can leave a partly written file behind.
            Using writer As XmlWriter = XmlWriter.Create(pfad, settings)
                writer.WriteComment("Optionen fuer JaldaVo-Screenshot-Tool")
                writer.WriteComment("Programmversion: " & String.Format("Version {0}", My.Application.Info.Version.ToString))
                ' Date and time use the current culture's short formats and exist only as a
                ' comment, not as data.
                writer.WriteComment("Erstellt/geaendert: " & Now.ToShortDateString & " - " & Now.ToShortTimeString)
                writer.WriteComment("###################################")

                ' Every setting is a direct child of this root, and the element names make up the
                ' file format. Renaming one changes what a reader of the file finds under that
                ' name.
                writer.WriteStartElement("Einstellungen")
                writer.WriteElementString("StandardDateiformat", sett.Dateiformat)
                writer.WriteElementString("StandardDateiformatSpeichern", CStr(sett.DateiformatSpeichern))
                writer.WriteElementString("StandardVerzeichnis", sett.StandardVerzeichnis)
                writer.WriteElementString("StandardVerzeichnisSpeichern", CStr(sett.StandardVerzeichnisSpeichern))
                writer.WriteElementString("EinstellungenAutoSpeichern", CStr(sett.EinstellungenAutoSpeichern))
                writer.WriteElementString("AbfrageUngespeicherteGrafiken", CStr(sett.Abfrage_ungespeicherteGrafiken))
                writer.WriteElementString("ZoomOptimal", sett.ZoomOptimal.ToString)
                writer.WriteElementString("ZoomOptimal_bis100", sett.ZoomOptimal_bis100.ToString)
                writer.WriteElementString("ZoomFensterVariabel", sett.ZoomFensterVariabel.ToString)
                writer.WriteElementString("Lupe", sett.Lupe.ToString)
                writer.WriteElementString("CursorAnzeige", sett.CursorAnzeige.ToString)
                ' Colours are stored as signed ARGB integers. Opaque red, for example, is written
                ' as -65536.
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
                ' The default indexed property of sett is read with a row per external program (0
                ' to 2) and a column for path, label and parameters (0 to 2).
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
                ' Rows 0 to 4 are the Standard, Ansicht, Grafik, Rahmen and Mini toolbars; columns
                ' 0 to 2 are X, Y and area.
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
                ' Rows 0 to 3 of HotKey are desktop, window, element and area capture. Columns 0
                ' to 4 are the active flag, ALT, STRG, UMSCH and the key number.
                writer.WriteElementString("HotKeyDesktopAktiv", CStr(sett.HotKey(0, 0)))
                writer.WriteElementString("HotKeyDesktopALT", CStr(sett.HotKey(0, 1)))
                writer.WriteElementString("HotKeyDesktopSTRG", CStr(sett.HotKey(0, 2)))
                writer.WriteElementString("HotKeyDesktopUMSCH", CStr(sett.HotKey(0, 3)))
                writer.WriteElementString("HotKeyDesktopTasteNr", CStr(sett.HotKey(0, 4)))
                writer.WriteElementString("HotKeyWindowAktiv", CStr(sett.HotKey(1, 0)))
                writer.WriteElementString("HotKeyWindowALT", CStr(sett.HotKey(1, 1)))
                writer.WriteElementString("HotKeyWindowSTRG", CStr(sett.HotKey(1, 2)))
                writer.WriteElementString("HotKeyWindowUMSCH", CStr(sett.HotKey(1, 3)))
                writer.WriteElementString("HotKeyWindowTasteNr", CStr(sett.HotKey(1, 4)))
                writer.WriteElementString("HotKeyElementAktiv", CStr(sett.HotKey(2, 0)))
                writer.WriteElementString("HotKeyElementALT", CStr(sett.HotKey(2, 1)))
                writer.WriteElementString("HotKeyElementSTRG", CStr(sett.HotKey(2, 2)))
                writer.WriteElementString("HotKeyElementUMSCH", CStr(sett.HotKey(2, 3)))
                writer.WriteElementString("HotKeyElementTasteNr", CStr(sett.HotKey(2, 4)))
                writer.WriteElementString("HotKeyAreaAktiv", CStr(sett.HotKey(3, 0)))
                writer.WriteElementString("HotKeyAreaALT", CStr(sett.HotKey(3, 1)))
                writer.WriteElementString("HotKeyAreaSTRG", CStr(sett.HotKey(3, 2)))
                writer.WriteElementString("HotKeyAreaUMSCH", CStr(sett.HotKey(3, 3)))
                writer.WriteElementString("HotKeyAreaTasteNr", CStr(sett.HotKey(3, 4)))
                writer.WriteElementString("SeitenrandLinks", CStr(sett.SeitenrandLinks))
                writer.WriteElementString("SeitenrandRechts", CStr(sett.SeitenrandRechts))
                writer.WriteElementString("SeitenrandOben", CStr(sett.SeitenrandOben))
                writer.WriteElementString("SeitenrandUnten", CStr(sett.SeitenrandUnten))
                writer.WriteElementString("AusrichtungHorizontal", sett.DruckAusrichtungHorizontal.ToString)
                writer.WriteElementString("AnzahlUndo", CStr(sett.UndoAnzahl))
                writer.WriteElementString("AusrichtungVertikal", sett.DruckAusrichtungVertikal.ToString)
                writer.WriteElementString("FensterProgArt", sett.FensterProg_Art.ToString)
                writer.WriteElementString("FensterProgPosOben", (sett.FensterProgPosition_Oben).ToString)
                writer.WriteElementString("FensterProgPosLinks", (sett.FensterProgPosition_Links).ToString)
                writer.WriteElementString("FensterProgBreite", (sett.FensterProg_Breite).ToString)
                writer.WriteElementString("FensterProgHoehe", (sett.FensterProg_Hoehe).ToString)
                writer.WriteElementString("FensterSavePosOben", (sett.FensterSavePosition_Oben).ToString)
                writer.WriteElementString("FensterSavePosLinks", (sett.FensterSavePosition_Links).ToString)
                writer.WriteElementString("FensterSaveBreite", (sett.FensterSave_Breite).ToString)
                writer.WriteElementString("FensterSaveHoehe", (sett.FensterSave_Hoehe).ToString)
                writer.WriteElementString("RisslinieOptionenSpeichern", sett.RissEinstSpeichern.ToString)
                writer.WriteElementString("RisslinieAuswahl", sett.RissLinieAuswahl.ToString)
                writer.WriteElementString("RisslinieDicke", (sett.RissLinieDicke).ToString)
                writer.WriteElementString("RisslinieBereichGroesse", (sett.RissBereichGroesse).ToString)
                writer.WriteElementString("RisslinieFarbeLinie", sett.RissLinieFarbe.ToArgb.ToString)
                writer.WriteElementString("RisslinieFarbeFuell", sett.RissLinieFuell.ToArgb.ToString)
                ' One Favorit element is written per entry, in collection order, so an empty
                ' collection writes none. If arrFavAlle is Nothing, the loop throws and the method
                ' ends up in the Catch with False.
                For Each s As String In arrFavAlle
                    writer.WriteElementString("Favorit", s)
                Next
                writer.WriteEndElement()
                writer.Flush()
            End Using
        Catch exp As Exception
            MessageBox.Show("Probleme beim Speichern der Einstellungen in der Datei '" & pfad & "'." & vbCrLf & vbCr _
                    & "Original-Fehlermeldung:" & vbCrLf & exp.Message, "Speicherproblem", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            boolOK = False
        End Try

        Return boolOK
    End Function


End Class
