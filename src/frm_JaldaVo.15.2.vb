' Copies the options dialog's values into the shared sett object and mirrors many of them onto
' this form's controls; it also starts external programs with the current image, toggles
' status-bar flags and serves the help menu. settings_aus_Optionsfenster_uebernehmen goes through
' the options form section by section. Before each step it updates mldg, so a failure can be
' located. It calls helper routines for magnet coordinates, toolbar positions, external programs,
' hotkeys and zoom only after the values they depend on are stored. The external-program handlers
' read the paths and parameters kept in sett.ExtProg, which come from this transfer or from
' extProg_DefaultSetzen. They hand the image over through the clipboard and a file in settPfad.
Option Strict Off
Option Explicit On

Imports System.IO
Imports ImageQuantization
Imports BetterImageProcessorQuantization

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"
#End Region

#Region "Einstellungen"
    ''' <summary>
    ''' Returns False when every value was transferred and True when an exception stopped the
    ''' transfer. mldg is ByRef and keeps the label of the step that was running, so the caller can
    ''' name the setting that failed. Settings applied before the failing step stay applied; nothing
    ''' is rolled back.
    ''' </summary>
    Private Function settings_aus_Optionsfenster_uebernehmen(ByRef mldg As String, ByVal frm As frm_Opt) As Boolean
        settings_aus_Optionsfenster_uebernehmen = False
        ' Unchecked before anything else and not restored afterwards, whatever the outcome.
        Me.tb_ScrRbAusschn.Checked = False
        Try
            With frm

                ' Allgemein
                mldg = "Allgemein: AutoMinimierung bei Programmstart"
                sett.AutoMinimierung = .chk_allgAutoMini.Checked
                mldg = "Allgemein: Einstellungen bei Programmende automatisch speichern"
                sett.EinstellungenAutoSpeichern = .chk_AllgSpBeenden.Checked
                mldg = "Allgemein: Nur primären Bildschirm verwenden"
                sett.NurPrimaer = .chk_AllgNurPrimaer.Checked
                mldg = "Allgemein: Abfrage bei Programmende, wenn Grafiken noch nicht gespeichert"
                sett.Abfrage_ungespeicherteGrafiken = .chk_AllgAbfrGrafik.Checked
                mldg = "Allgemein: Automatisch Speichern Dialog aufrufen"
                sett.AutoSpeichernDialog = .chk_AutoSave.Checked
                mldg = "Allgemein: Druckausrichtung horizontal"
                sett.DruckAusrichtungHorizontal = .cbo_drAusrHori.Text.ToString
                mldg = "Allgemein: Druckausrichtung vertikal"
                sett.DruckAusrichtungVertikal = .cbo_drAusrVert.Text.ToString
                ' A non-empty Tag on this combo box works as a reset marker: the auto options and
                ' the four page margins go back to fixed values, overriding what was stored.
                If .cbo_drAusrVert.Tag <> "" Then
                    mldg = "Allgemein: Zurücksetzen der AutoOptionen und Seitenränder"
                    sett.AutoKopie = False
                    sett.AutoRegister = True
                    sett.SeitenrandLinks = 150
                    sett.SeitenrandRechts = 100
                    sett.SeitenrandOben = 150
                    sett.SeitenrandUnten = 100
                End If
                mldg = "Allgemein: Anzahl Schritte Undo"
                sett.UndoAnzahl = Convert.ToInt32(.nup_Undo.Value)

                ' Screenshot
                mldg = "Screenshot: Screenshot-Art 'Element' anzeigen"
                sett.Anzeige_ElementScreenshot = .chk_AllgAnzeigeElement.Checked
                mldg = "Screenshot: Aktualisierungsrate bei Screenshot-Art 'Bereich'"
                sett.Aktualisierungsrate = Convert.ToInt32(.nup_Aktualisierung.Value)
                ' When the 'Element' screenshot type is hidden, a checked Element option is first
                ' switched to Screen, so no hidden option stays selected.
                If Not sett.Anzeige_ElementScreenshot Then
                    If opt_ScrElem.Checked Then
                        Me.opt_ScrScreen.Checked = True
                    End If
                    Me.opt_ScrElem.Visible = False
                    Me.lbl_scrElemHK.Visible = False
                    Me.tb_ScrElem.Visible = False
                Else
                    Me.opt_ScrElem.Visible = True
                    Me.lbl_scrElemHK.Visible = True
                    Me.tb_ScrElem.Visible = True
                End If
                ' Reset marker for the screenshot options: each sett value is written together
                ' with its control on this form so both agree, e.g. countdown on with 5 seconds.
                If .lbl_ScrInfo.Tag <> "" Then
                    mldg = "Screenshot: Zurücksetzen der Screenshot-Optionen"
                    sett.ScreenshotArt = "Screen"
                    Me.opt_ScrScreen.Checked = True
                    sett.CursorJaNein = False
                    Me.chk_Cursor.Checked = False
                    sett.CountDownJaNein = True
                    Me.chk_CountDown.Checked = True
                    sett.CountDownZeit = 5
                    Me.nup_CountDown.Value = 5
                    sett.CountDownAnzeige = True
                    Me.chk_CountDAnzeige.Checked = True
                End If

                ' Speichern
                mldg = "Speichern: Qualität JPG-Komprimierung"
                sett.Speichern_JPG_Qualitaet = Convert.ToInt32(.nup_jpgQuali.Value)
                mldg = "Speichern: Aktivierung TIF-Komprimierung"
                ' Index 0 means no TIF compression; every other index turns it on, so new entries
                ' added to the list would all map to True.
                If .cbo_tifCompr.SelectedIndex = 0 Then
                    sett.Speichern_TIF_Komprimierung = False
                Else
                    sett.Speichern_TIF_Komprimierung = True
                End If
                mldg = "Icon-Anzeige in Speichern-Dialog"
                sett.Speichern_IconAnzeige = .chk_SpIconAnzeige.Checked
                mldg = "Speichern: Standard-Dateiformat"
                ' The combo order must match 0=.bmp through 4=.tif. An index outside 0..4, such as
                ' -1 when nothing is selected, leaves the previous Dateiformat unchanged.
                Select Case .cbo_SpDatFormat.SelectedIndex
                    Case 0
                        sett.Dateiformat = ".bmp"
                    Case 1
                        sett.Dateiformat = ".png"
                    Case 2
                        sett.Dateiformat = ".jpg"
                    Case 3
                        sett.Dateiformat = ".gif"
                    Case 4
                        sett.Dateiformat = ".tif"
                End Select
                mldg = "Speichern: Standard-Dateiformat festlegen"
                sett.DateiformatSpeichern = .chk_SpFormatBehalten.Checked
                mldg = "Speichern: Standard-Verzeichnis"
                sett.StandardVerzeichnis = .txt_SpPfad.Text
                mldg = "Speichern: Standard-Verzeichnis festlegen"
                sett.StandardVerzeichnisSpeichern = .chk_SpPfadBehalten.Checked

                ' Ansicht
                mldg = "Ansicht: Einstellung Zoomstufe 'Optimal_bis100%'"
                sett.ZoomOptimal_bis100 = .chk_AnsZoom100.Checked
                ' With the 100% cap on, a zoom above 100 is pulled down by writing '100%' into the
                ' zoom box: intZoom 150 becomes 100%, while 80 stays. The toolbar and menu
                ' tooltips are kept identical in both branches.
                If sett.ZoomOptimal_bis100 Then
                    If Me.intZoom > 100 Then
                        Me.tb_ScrZoomWert.Text = "100%"
                    End If
                    Dim t As String = "Grafik automatisch optimal in Fenster einpassen (max 100%)"
                    Me.tb_ScrZoomOptAuto.ToolTipText = t
                    Me.mnu_ScrZoomEinpAuto.ToolTipText = t
                Else
                    Dim t As String = "Grafik automatisch optimal in Fenster einpassen"
                    Me.tb_ScrZoomOptAuto.ToolTipText = t
                    Me.mnu_ScrZoomEinpAuto.ToolTipText = t
                End If
                mldg = "Ansicht: Einstellung Farbe Fadenkreuz"
                sett.FadenkreuzFarbe = .lbl_AnsFKFarbBsp.BackColor
                mldg = "Ansicht: Einstellung Farbe Rahmen"
                sett.RahmenFarbe = .lbl_AnsRhmFarbBsp.BackColor
                mldg = "Ansicht: Einstellung 'Innenbereich Rahmen transparent ausfüllen'"
                sett.RahmenTransparent = .chk_AnsRhmTransp.Checked
                mldg = "Ansicht: Einstellung 'Nur Innenbereich Rahmen erfassen' (ohne Linien)"
                sett.RahmenAusschnittOhneLinien = .chk_AnsRhmOhneLinie.Checked
                ' Reset marker for grid and magnifier: each flag is set to False, its control is
                ' updated, and its click handler is called directly with Nothing as EventArgs, so
                ' the handler's side effects run as if clicked.
                If .lbl_AnsGitterZoom.Tag <> "" Then
                    sett.GitterAuto = False
                    Me.tb_AnsGitter.Checked = sett.GitterAuto
                    Me.tb_AnsGitter_Click(Me.tb_AnsGitter, Nothing)
                    sett.Lupe = False
                    Me.mnu_AnsLupe.Checked = sett.Lupe
                    Me.mnu_AnsLupe_Click(Me.mnu_AnsLupe, Nothing)
                End If
                mldg = "Ansicht: Einstellung min. Prozentgröße für Gitteranzeige"
                sett.GitterProzent = Convert.ToInt32(.nup_AnsGitterZoom.Value)
                ' The threshold appears in both tooltips; e.g. GitterProzent 400 reads 'größer
                ' 400%'.
                Me.tb_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer " & sett.GitterProzent.ToString & "%"
                Me.mnu_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer " & sett.GitterProzent.ToString & "%"
                mldg = "Ansicht: Einstellung Farbe Gitteranzeige"
                sett.GitterFarbe = .lbl_AnsGitterFarbBsp.BackColor
                mldg = "Ansicht: Einstellung 'Bereich Magnetwirkung'"
                sett.Magnetbereich = Convert.ToInt32(.nup_AnsMagn.Value)
                mldg = "Ansicht: Einstellung 'Magnetwirkung bei 2tem Punkt maximieren'"
                sett.MagnetMax_2terPunkt = .chk_AnsMagnMax.Checked
                ' Runs after both magnet settings are stored, so it works with the new values.
                magnetKoordinatenDefinieren()

                ' Programmoberfläche
                mldg = "Programmoberfläche: Miminalmodus aktivieren"
                sett.Anzeige_Minimieren = .chk_ProgMini.Checked
                Me.mnu_AnsMini.Checked = sett.Anzeige_Minimieren
                ' Calling the handler directly switches minimal mode at once. It runs before the
                ' toolbar reset below, which chooses positions from sett.Anzeige_Minimieren.
                Me.mnu_AnsMini_Click(Me.mnu_AnsMini, Nothing)
                ' Window reset writes the defaults into sett and applies them to Me immediately:
                ' position 50,50 and size 800x540.
                If .chk_ProgFenstZurueck.Checked Then
                    sett.FensterProgPosition_Oben = 50
                    sett.FensterProgPosition_Links = 50
                    sett.FensterProg_Breite = 800
                    sett.FensterProg_Hoehe = 540
                    Me.Top = sett.FensterProgPosition_Oben
                    Me.Left = sett.FensterProgPosition_Links
                    Me.Width = sett.FensterProg_Breite
                    Me.Height = sett.FensterProg_Hoehe
                End If
                ' Only sett values are reset for the save window and its splitters; no window is
                ' changed here.
                If .chk_ProgSpeichZurueck.Checked Then
                    sett.FensterSavePosition_Oben = 50
                    sett.FensterSavePosition_Links = 50
                    sett.FensterSave_Breite = 650
                    sett.FensterSave_Hoehe = 600
                    sett.Speichern_SplitterPos_ListView = 240.0!
                    sett.Speichern_SplitterPos_Vorschau = 425.0!
                End If
                mldg = "Programmoberfläche: Vorschaufenster Registerinhalt"
                sett.RegVorschau = .chk_ProgRegVor.Checked
                mldg = "Programmoberfläche: Höhe Vorschaufenster Registerinhalt"
                sett.RegVorschHoehe = Convert.ToInt32(.nup_ProgRegHoehe.Value)
                Me.frmPic.Height = sett.RegVorschHoehe
                mldg = "Programmoberfläche: Breite Vorschaufenster Registerinhalt"
                sett.RegVorschBreite = Convert.ToInt32(.nup_ProgRegBreite.Value)
                Me.frmPic.Width = sett.RegVorschBreite
                mldg = "Programmoberfläche: Einstellung Farbe Vorschaufenster Register"
                sett.RegVorschFarbe = .lbl_ProgRegVorAktFarbe.BackColor
                ' Requires frmPic to contain at least one control; its first child receives the
                ' preview colour.
                Me.frmPic.Controls.Item(0).BackColor = sett.RegVorschFarbe
                mldg = "Programmoberfläche: Vorschaufenster Registerinhalt unten"
                sett.RegVorschUnten = .chk_ProgRegVorUnten.Checked

                ' Symbolleisten
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Standard'"
                ' The item indexes 0 to 3 must follow the list order Standard, Ansicht, Grafik,
                ' Rahmen; a shorter list throws and ends the transfer at this step.
                sett.SymbolleisteStandard = .lst_Symb.GetItemChecked(0)
                Me.mnu_AnsSymbStd.Checked = sett.SymbolleisteStandard
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Ansicht'"
                sett.SymbolleisteAnsicht = .lst_Symb.GetItemChecked(1)
                Me.mnu_AnsSymbAns.Checked = sett.SymbolleisteAnsicht
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Grafik'"
                sett.SymbolleisteGrafik = .lst_Symb.GetItemChecked(2)
                Me.mnu_AnsSymbGraf.Checked = sett.SymbolleisteGrafik
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Rahmen'"
                sett.SymbolleisteRahmen = .lst_Symb.GetItemChecked(3)
                Me.mnu_AnsSymbRhm.Checked = sett.SymbolleisteRahmen
                ' Toolbar reset: rows 0 and 1 of Symbolleiste_Position differ only in column 0
                ' between minimal mode (188, 363) and normal mode (4, 270). Rows 2 to 4 are fixed,
                ' and Symbolleistenpositionen_setzen then applies the whole table.
                If .chk_SymbStdEinst.Checked Then
                    Me.mnu__Std.Location = New System.Drawing.Point(0, 0)
                    If sett.Anzeige_Minimieren Then
                        sett.Symbolleiste_Position(0, 0) = 188
                        sett.Symbolleiste_Position(0, 1) = 24
                        sett.Symbolleiste_Position(0, 2) = 0
                        sett.Symbolleiste_Position(1, 0) = 363
                        sett.Symbolleiste_Position(1, 1) = 24
                        sett.Symbolleiste_Position(1, 2) = 0
                    Else
                        sett.Symbolleiste_Position(0, 0) = 4
                        sett.Symbolleiste_Position(0, 1) = 24
                        sett.Symbolleiste_Position(0, 2) = 0
                        sett.Symbolleiste_Position(1, 0) = 270
                        sett.Symbolleiste_Position(1, 1) = 24
                        sett.Symbolleiste_Position(1, 2) = 0
                    End If
                    sett.Symbolleiste_Position(2, 0) = 3
                    sett.Symbolleiste_Position(2, 1) = 0
                    sett.Symbolleiste_Position(2, 2) = 1
                    sett.Symbolleiste_Position(3, 0) = 84
                    sett.Symbolleiste_Position(3, 1) = 0
                    sett.Symbolleiste_Position(3, 2) = 1
                    sett.Symbolleiste_Position(4, 0) = 3
                    sett.Symbolleiste_Position(4, 1) = 24
                    sett.Symbolleiste_Position(4, 2) = 0
                    Symbolleistenpositionen_setzen()
                End If

                ' Externe Programme
                mldg = "Externe Programme: Vorgabe 'externes Programm 1'"
                ' Each ExtProg row holds path, label and parameter string in columns 0, 1 and 2.
                ' tb_ExtProg_Click reads columns 0 and 2 by slot number minus one.
                sett.ExtProg(0, 0) = .txt_ProgExtPfad1.Text
                sett.ExtProg(0, 1) = .txt_ProgExtBez1.Text
                sett.ExtProg(0, 2) = .txt_ProgExtParam1.Text
                mldg = "Externe Programme: Vorgabe 'externes Programm 2'"
                sett.ExtProg(1, 0) = .txt_ProgExtPfad2.Text
                sett.ExtProg(1, 1) = .txt_ProgExtBez2.Text
                sett.ExtProg(1, 2) = .txt_ProgExtParam2.Text
                mldg = "Externe Programme: Vorgabe 'externes Programm 3'"
                sett.ExtProg(2, 0) = .txt_ProgExtPfad3.Text
                sett.ExtProg(2, 1) = .txt_ProgExtBez3.Text
                sett.ExtProg(2, 2) = .txt_ProgExtParam3.Text
                Call externeProgrammme_zuweisen()

                ' HotKeys
                sett.HotKey(0, 0) = CType(.chk_HKScrOK.Checked, String)
                sett.HotKey(0, 1) = CType(.chk_HKScrALT.Checked, String)
                sett.HotKey(0, 2) = CType(.chk_HKScrSTRG.Checked, String)
                sett.HotKey(0, 3) = CType(.chk_HKScrUMSCH.Checked, String)
                sett.HotKey(0, 4) = .cbo_HKScrHotKey.Text.ToString

                sett.HotKey(1, 0) = CType(.chk_HKWindOK.Checked, String)
                sett.HotKey(1, 1) = CType(.chk_HKWindALT.Checked, String)
                sett.HotKey(1, 2) = CType(.chk_HKWindSTRG.Checked, String)
                sett.HotKey(1, 3) = CType(.chk_HKWindUMSCH.Checked, String)
                sett.HotKey(1, 4) = .cbo_HKWindHotKey.Text.ToString

                sett.HotKey(2, 0) = CType(.chk_HKElemOK.Checked, String)
                sett.HotKey(2, 1) = CType(.chk_HKElemALT.Checked, String)
                sett.HotKey(2, 2) = CType(.chk_HKElemSTRG.Checked, String)
                sett.HotKey(2, 3) = CType(.chk_HKElemUMSCH.Checked, String)
                sett.HotKey(2, 4) = .cbo_HKElemHotKey.Text.ToString

                sett.HotKey(3, 0) = CType(.chk_HKAreaOK.Checked, String)
                sett.HotKey(3, 1) = CType(.chk_HKAreaALT.Checked, String)
                sett.HotKey(3, 2) = CType(.chk_HKAreaSTRG.Checked, String)
                sett.HotKey(3, 3) = CType(.chk_HKAreaUMSCH.Checked, String)
                sett.HotKey(3, 4) = .cbo_HKAreaHotKey.Text.ToString

                Call HotKeysAktualisieren()

                ' Reset-all marker: restores the default format, uses MyPictures as the default
                ' folder, clears the three save-folder slots to a placeholder text, turns the save
                ' view flags on and sets boolRb.
                If .btn_ZurAlle.Tag <> "" Then
                    sett.Dateiformat = ".bmp"
                    sett.StandardVerzeichnis = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                    sett.Speichern_Verzeichnis(0) = "Kein Verzeichnis zugewiesen"
                    sett.Speichern_Verzeichnis(1) = "Kein Verzeichnis zugewiesen"
                    sett.Speichern_Verzeichnis(2) = "Kein Verzeichnis zugewiesen"
                    sett.Speichern_Ansicht_Filter = True
                    sett.Speichern_Ansicht_AutoZoom = True
                    sett.Speichern_Ansicht_Details = True
                    Me.boolRb = True
                End If

                ' Called last, after all view and window settings above are stored.
                zoomEinstellen(0)

            End With
        Catch ex As Exception
            ' The exception itself is discarded; only the True result and mldg reach the caller.
            settings_aus_Optionsfenster_uebernehmen = True
        End Try
    End Function

#End Region

#Region "aktuelle Grafik im externen Program zeigen"
    Private Sub mnu_ExAkt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AnsAkt.Click
        Call anzeigeAktualisieren()
    End Sub
    ''' <summary>
    ''' Shared by three toolbar buttons and three menu items. The slot is taken from the last
    ''' character of the sender's name, so every handled control's name must end in 1, 2 or 3.
    ''' </summary>
    Private Sub tb_ExtProg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ExtProg1.Click, tb_ExtProg2.Click, tb_ExtProg3.Click, mnu_ExExtProg1.Click, mnu_ExExtProg2.Click, mnu_ExExtProg3.Click
        Dim tmpPfad As String
        Dim trennZ As String = Path.DirectorySeparatorChar
        tmpPfad = ""
        ' With an image shown, a clone goes to the clipboard and is saved in settPfad as
        ' JaldaVo_Uebergabe plus the extension cls_std derives from the RawFormat, replacing the
        ' previous handover file. Without an image tmpPfad stays empty and nothing is written, but
        ' the program is still started.
        If aktPic.Image IsNot Nothing Then
            Dim frmForm As System.Drawing.Imaging.ImageFormat = aktPic.Image.RawFormat
            Dim endung As String = String.Empty

            Dim clsStd As cls_std = New cls_std
            endung = clsStd.grafikFormat_alsKuerzel(frmForm, False)

            tmpPfad = Me.settPfad & "JaldaVo_Uebergabe" & endung
            Try
                ' Working on a clone leaves aktPic.Image untouched; Using disposes the clone after
                ' both the clipboard and the save.
                Using bild As Image = CType(aktPic.Image.Clone, Image)
                    System.Windows.Forms.Clipboard.SetImage(bild)
                    With bild
                        .Save(tmpPfad)
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show("Problem beim Kopieren der Grafik in die Zwischenablage bzw. bei der Erzeugung der temporären Datei." & vbCrLf & vbCrLf & "Originalfehlermeldung:" & vbCrLf & ex.Message, "Problem mit Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        ' sender.name is resolved late-bound under Option Strict Off. Example: mnu_ExExtProg2
        ' yields "2", which reads row 1 of sett.ExtProg.
        Dim intAkt As Integer = CType(sender.name.ToString.Substring(Len(sender.name.ToString) - 1), Integer)
        Dim pfad As String = sett.ExtProg(intAkt - 1, 0)
        Dim param As String = sett.ExtProg(intAkt - 1, 2)
        Try
            If pfad = "" Then
                ' An empty path only shows a warning; the AbortRetryIgnore result is not
                ' evaluated.
                MessageBox.Show("Es wurde kein externes Programm zugewiesen" & vbLf & vbLf & _
                        "Prüfen Sie bitte die Vorgaben unter" & vbLf & "'Extras - Optionen' in der Kategorie " & vbLf & "'Externe Programme'", _
                        "Problem", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Warning)
            Else
                ' Without parameters the program starts with no arguments; the image then reaches
                ' it only through the clipboard.
                If param = "" Then
                    Dim pr As Process = Process.Start(pfad)
                Else
                    If param.Contains("#DATEI#") Then
                        ' IndexOf finds the first occurrence, and 7 is the length of "#DATEI#", so
                        ' vl2 points just past the placeholder.
                        Dim intInd As Integer = param.IndexOf("#DATEI#")
                        Dim vl2 As Integer = intInd + 7
                        Dim tmpStr As String = param.Substring(intInd, 7)
                        ' Only the first "#DATEI#" is replaced. Only the file path is wrapped in
                        ' quotes, so "-open #DATEI#" is passed as: -open
                        ' "<settPfad>JaldaVo_Uebergabe.png".
                        Dim neuStr As String = (param.Substring(0, intInd) + """" + tmpPfad + """" + param.Substring(vl2))
                        param = neuStr
                    End If
                    Dim pr As Process = Process.Start(pfad, param)
                End If
            End If
        Catch ex As Exception
            ' Catches Process.Start failures, such as a missing or invalid program path.
            MessageBox.Show("Problem beim Starten der externen Anwendung." & vbCrLf & vbCrLf & "Originalfehlermeldung:" & vbCrLf & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Fills slot 1 with Paint only when all three ExtProg paths are empty; a path in any slot
    ''' makes it return at once. The path is the Windows system folder joined with vtr and
    ''' mspaint.exe. The "#DATEI#" parameter makes tb_ExtProg_Click pass the handover file, and
    ''' sett.ExtProg stays unchanged if the file is absent or a step throws.
    ''' </summary>
    Private Sub extProg_DefaultSetzen()
        Dim boolLeer As Boolean = False
        For z As Integer = 0 To 2
            If sett.ExtProg(z, 0) <> "" Then boolLeer = True
        Next
        If boolLeer Then Exit Sub

        Dim winPfad As String = Environment.GetFolderPath(Environment.SpecialFolder.System)

        Dim paintPfad As String = "mspaint.exe"

        Dim vl As String = winPfad & vtr & paintPfad
        Try
            If Not File.Exists(vl) Then Exit Sub
            Dim intGroesse As cls_FileInfo = New cls_FileInfo(vl)
            sett.ExtProg(0, 0) = vl
            sett.ExtProg(0, 1) = "Paint"
            sett.ExtProg(0, 2) = "#DATEI#"
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "AutoReg -Ein/Ausschalten durch Doppelklick"
    Private Sub stb_AutoReg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stb_AutoReg.DoubleClick
        ' The flag is flipped first, so autoReg_umschalten works from the new value.
        sett.AutoRegister = Not sett.AutoRegister
        autoReg_umschalten()
    End Sub
#End Region

#Region "AutoKopie -Ein/Ausschalten durch Doppelklick"
    Private Sub stb_AutoKopie_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stb_AutoKopie.DoubleClick
        ' Same order as AutoReg: flip the flag, then let autoKopie_umschalten act on the new
        ' value.
        sett.AutoKopie = Not sett.AutoKopie
        autoKopie_umschalten()
    End Sub
#End Region

#Region "Hilfe-Menü"

    ''' <summary>
    ''' Unless boolHilfeLokal is set, the help file is copied once to hilfePfadLokal and opened from
    ''' there; an existing local copy is reused without refreshing it. A failed copy shows an error
    ''' and returns without opening anything. The status text is cleared after Process.Start.
    ''' </summary>
    Private Sub mnu_HilfeHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_HilfeHilfe.Click
        Dim gesHilfePfad As String = Me.hilfePfad
        If File.Exists(Me.hilfePfad) Then
            Try
                If Not Me.boolHilfeLokal Then
                    If Not File.Exists(Me.hilfePfadLokal) Then
                        stb_Allg.Text = "Aufruf temporäre lokale Hilfedatei"
                        File.Copy(Me.hilfePfad, Me.hilfePfadLokal)
                    End If
                    gesHilfePfad = Me.hilfePfadLokal
                End If
            Catch ex As Exception
                MessageBox.Show("Hilfedatei konnte nicht in den lokalen Pfad" & vbCrLf & Me.hilfePfadLokal & vbCrLf & "kopiert werden." & vl2 & "Versuchen Sie bitte das Problem anhand der Original-Fehlermeldung zu lösen:" & vl & ex.Message, "Problem beim Kopieren der Hilfedatei", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Dim pr As Process = Process.Start(gesHilfePfad)
            stb_Allg.Text = ""
        Else
            ' Reached only when hilfePfad does not exist, so gesHilfePfad still equals hilfePfad
            ' here.
            MessageBox.Show("Hilfedatei konnte nicht in dem gewünschten Pfad" & vbCrLf & gesHilfePfad & vbCrLf & "gefunden werden", "Problem mit Online-Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub mnu_HilfeInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_HilfeInfo.Click
        Dim prgPfad As String = System.Windows.Forms.Application.ExecutablePath
        Dim frm As frm_infoProg = New frm_infoProg(prgPfad, settPfad)
        frm.ShowDialog()
    End Sub
    Private Sub mnu_HilfeVorgehen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_HilfeVorgehen.Click
        If File.Exists(Me.vorgehenPfad) Then
            Dim pr As Process = Process.Start(Me.vorgehenPfad)
        Else
            MessageBox.Show("Hilfedatei mit einer Beschreibung häufiger " & vl & "Vorgehensweisen konnte nicht in dem gewünschten Pfad" & vl & Me.vorgehenPfad & vl & "gefunden werden", "Problem mit Hilfedatei", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub mnu_HilfeTasten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_HilfeTasten.Click
        ' Opens the help file at the keyboard-shortcut topic through Help.ShowHelp. Unlike
        ' mnu_HilfeHilfe_Click, it does not check here that the file exists.
        Help.ShowHelp(Me, Me.hilfePfad, "Online-Doku/Tastenkombinationen.html")
    End Sub
    ''' <summary>
    ''' Passes executable, help, procedure and extra-component paths to the update dialog as one
    ''' array in that order. After the dialog closes, menu items are enabled for files that now
    ''' exist; nothing is disabled here.
    ''' </summary>
    Private Sub mnu_HilfeOnlineUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_HilfeOnlineUpdate.Click
        Dim prgPfad As String = System.Windows.Forms.Application.ExecutablePath
        Dim gesamt() As String = {prgPfad, Me.hilfePfad, Me.vorgehenPfad, Me.zusKompPfad}
        Dim frm As frm_onlUpdate = New frm_onlUpdate(gesamt)
        frm.ShowDialog()

        If File.Exists(Me.hilfePfad) Then
            Me.mnu_HilfeHilfe.Enabled = True
            Me.mnu_HilfeTasten.Enabled = True
        End If

        If File.Exists(Me.vorgehenPfad) Then Me.mnu_HilfeVorgehen.Enabled = True
    End Sub

#End Region


End Class
