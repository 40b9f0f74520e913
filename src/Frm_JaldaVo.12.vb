Imports BetterImageProcessorQuantization

Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    'Pfad der Program-Einstellungen

    'Pfad der Hilfe bzw. der HTML-Dokumentation

    'Hilfe-Pfad lokal kopiert

    'Pfad der Hilfedatei lokal kopiert

    'Pfad der Hilfe zu Vorgehensweisen

    'Pfad des Verzeichnisses mit zusätzlichen Komponenten

#Region "Globale Variablen und Formatierung"
    'aktuelles Bild

    'Picturebox bei Doppelklick auf die Statusleiste

    'Werte, die häufig abgerufen werden

    'Vorlagen für Textzeilen, die häufiger auftauchen

    '&#13;

    '&#10;&#13;

    'Verzeichnistrennzeichen als VCHAR

#End Region

#Region "Definition der Controls"
#End Region

#Region "1. Allgemein"
    '#############################################

    Private Function Settings_aus_Optionsfenster_uebernehmen(ByRef mldg As String, frm As Frm_Opt) As Boolean

        'Zur Fehlerabfrage
        Settings_aus_Optionsfenster_uebernehmen = False

        ' This button is unchecked before any setting is applied, even if a later step fails.
        tb_ScrRbAusschn.Checked = False

        Try
            With frm

                'Allgemein
                'AutoMinimierung bei Programmstart
                mldg = "Allgemein: AutoMinimierung bei Programmstart"
                sett.AutoMinimierung = .chk_allgAutoMini.Checked

                'Einstellungen bei Programmende automatisch speichern
                mldg = "Allgemein: Einstellungen bei Programmende automatisch speichern"
                sett.EinstellungenAutoSpeichern = .chk_AllgSpBeenden.Checked

                'Nur primären Bildschirm verwenden
                mldg = "Allgemein: Nur primären Bildschirm verwenden"
                sett.NurPrimaer = .chk_AllgNurPrimaer.Checked

                'Abfrage bei Programmende, wenn Grafiken noch nicht gespeichert
                mldg = "Allgemein: Abfrage bei Programmende, wenn Grafiken noch nicht gespeichert"
                sett.Abfrage_ungespeicherteGrafiken = .chk_AllgAbfrGrafik.Checked

                'Automatisch Speichern Dialog aufrufen
                mldg = "Allgemein: Automatisch Speichern Dialog aufrufen"
                sett.AutoSpeichernDialog = .chk_AutoSave.Checked

                'Druckausrichtung horizontal
                mldg = "Allgemein: Druckausrichtung horizontal"
                sett.DruckAusrichtungHorizontal = .cbo_drAusrHori.Text.ToString
                'Druckausrichtung vertikal
                mldg = "Allgemein: Druckausrichtung vertikal"
                sett.DruckAusrichtungVertikal = .cbo_drAusrVert.Text.ToString

                'Erst am Ende des Settings zurücksetzen, wird später gebraucht
                'Wenn das Tag verändert wurde, wurde zumindest einmal der Button gedrückt
                If .cbo_drAusrVert.Tag <> String.Empty Then

                    'Zurücksetzen der AutoOptionen und Seitenränder
                    mldg = "Allgemein: Zurücksetzen der AutoOptionen und Seitenränder"
                    sett.AutoKopie = False
                    sett.AutoRegister = True

                    'Einrückung der Seitenränder, sowie der Zeichnungsbereich auf einen Standardwert setzen
                    sett.SeitenrandLinks = 150
                    sett.SeitenrandRechts = 100
                    sett.SeitenrandOben = 150
                    sett.SeitenrandUnten = 100

                End If

                'Anzahl Schritte Undo
                mldg = "Allgemein: Anzahl Schritte Undo"
                sett.UndoAnzahl = CInt(.nup_Undo.Value)

                'Screenshot

                'Screenshot-Art 'Element' anzeigen
                mldg = "Screenshot: Screenshot-Art 'Element' anzeigen"
                sett.Anzeige_ElementScreenshot = .chk_AllgAnzeigeElement.Checked

                'Aktualisierungsrate bei 'Bereich'
                mldg = "Screenshot: Aktualisierungsrate bei Screenshot-Art 'Bereich'"
                sett.Aktualisierungsrate = CInt(.nup_Aktualisierung.Value)

                'Die Symboleinstellungen direkt vornehmen
                If sett.Anzeige_ElementScreenshot = False Then
                    'Wenn das Element zum Erstellen eines Screenshots deaktiviert werden soll und derzeit als Standard aktiv ist, wird die Auswahl zurückgesetzt
                    If opt_ScrElem.Checked = True Then
                        opt_ScrScreen.Checked = True
                    End If

                    opt_ScrElem.Visible = False
                    lbl_scrElemHK.Visible = False
                    tb_ScrElem.Visible = False

                Else
                    opt_ScrElem.Visible = True
                    lbl_scrElemHK.Visible = True
                    tb_ScrElem.Visible = True
                End If

                'Wenn die Tag-Eigenschaften festgelegt wurde, wurde der Button gedrückt
                If .lbl_ScrInfo.Tag <> String.Empty Then
                    'Zurücksetzen der Screenshot-Optionen
                    mldg = "Screenshot: Zurücksetzen der Screenshot-Optionen"
                    ' Each reset value is written both to sett and to its control on this form, so
                    ' the two stay in step.
                    sett.ScreenshotArt = "Screen"
                    opt_ScrScreen.Checked = True
                    sett.CursorJaNein = False
                    chk_Cursor.Checked = False
                    sett.CountDownJaNein = True
                    chk_CountDown.Checked = True
                    sett.CountDownZeit = 5
                    nup_CountDown.Value = 5
                    sett.CountDownAnzeige = True
                    chk_CountDAnzeige.Checked = True
                End If

                'Speichern

                'Qualität JPG-Komprimierung
                mldg = "Speichern: Qualität JPG-Komprimierung"
                sett.Speichern_JPG_Qualitaet = CInt(.nup_jpgQuali.Value)

                'Aktivierung TIF-Komprimierung
                mldg = "Speichern: Aktivierung TIF-Komprimierung"
                ' Index 0 is the only entry that turns compression off; every other index turns it
                ' on.
                If .cbo_tifCompr.SelectedIndex = 0 Then
                    sett.Speichern_TIF_Komprimierung = False
                Else
                    sett.Speichern_TIF_Komprimierung = True
                End If

                'Icon-Anzeige in Speichern-Dialog
                mldg = "Icon-Anzeige in Speichern-Dialog"
                sett.Speichern_IconAnzeige = .chk_SpIconAnzeige.Checked

                'Standard-Dateiformat
                mldg = "Speichern: Standard-Dateiformat"
                ' The indexes must follow the order of the dialog's format list. An index outside
                ' 0 to 4, such as -1 with nothing selected, leaves the previous format in place.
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

                'Standard-Dateiformat festlegen
                mldg = "Speichern: Standard-Dateiformat festlegen"
                sett.DateiformatSpeichern = .chk_SpFormatBehalten.Checked

                'Standard-Verzeichnis
                mldg = "Speichern: Standard-Verzeichnis"
                sett.StandardVerzeichnis = .txt_SpPfad.Text
                'Standard-Verzeichnis festlegen
                mldg = "Speichern: Standard-Verzeichnis festlegen"
                sett.StandardVerzeichnisSpeichern = .chk_SpPfadBehalten.Checked

                'Ansicht

                'Einstellung Zoomstufe 'Optimal_bis100%'
                mldg = "Ansicht: Einstellung Zoomstufe 'Optimal_bis100%'"
                sett.ZoomOptimal_bis100 = .chk_AnsZoom100.Checked

                'Einstellung 'Zoomfenster variabel anzeigen'
                mldg = "Ansicht: Einstellung 'Zoomfenster variabel anzeigen'"
                sett.ZoomFensterVariabel = .chk_AnsZoomVariabel.Checked

                'Abhängig von der Einstellung, den Text für den Autozoom anpassen
                If sett.ZoomOptimal_bis100 = True Then
                    ' Only the displayed text is capped at 100% here; the zoom itself is
                    ' recomputed at the end of this method.
                    If intZoom > 100 Then
                        tb_ScrZoomWert.Text = "100%"
                    End If
                    Dim strTextMax100 As String = "Grafik automatisch optimal in Fenster einpassen (max 100%)"
                    tb_ScrZoomOptAuto.ToolTipText = strTextMax100
                    mnu_ScrZoomEinpAuto.ToolTipText = strTextMax100
                Else
                    Dim strTextNormal As String = "Grafik automatisch optimal in Fenster einpassen"
                    tb_ScrZoomOptAuto.ToolTipText = strTextNormal
                    mnu_ScrZoomEinpAuto.ToolTipText = strTextNormal
                End If

                'Einstellung Farbe Fadenkreuz
                mldg = "Ansicht: Einstellung Farbe Fadenkreuz"
                sett.FadenkreuzFarbe = .lbl_AnsFKFarbBsp.BackColor

                'Einstellung Farbe Rahmen
                mldg = "Ansicht: Einstellung Farbe Rahmen"
                sett.RahmenFarbe = .lbl_AnsRhmFarbBsp.BackColor

                'Einstellung 'Innenbereich Rahmen transparent ausfüllen'
                mldg = "Ansicht: Einstellung 'Innenbereich Rahmen transparent ausfüllen'"
                sett.RahmenTransparent = .chk_AnsRhmTransp.Checked

                'Einstellung 'Nur Innenbereich Rahmen erfassen' (ohne Linien)
                mldg = "Ansicht: Einstellung 'Nur Innenbereich Rahmen erfassen' (ohne Linien)"
                sett.RahmenAusschnittOhneLinien = .chk_AnsRhmOhneLinie.Checked

                'Einstellung min. Prozentgröße für Gitteranzeige
                'Wenn die Tag-Eigenschaften festgelegt wurde, wurde der Button gedrückt
                If .lbl_AnsGitterZoom.Tag <> String.Empty Then
                    sett.GitterAuto = False
                    tb_AnsGitter.Checked = sett.GitterAuto
                    ' The click handler is called directly to apply the state just set, and it
                    ' gets Nothing as EventArgs, so it must not use e. The same holds for the Lupe
                    ' and minimal-mode handlers below.
                    Tb_AnsGitter_Click(tb_AnsGitter, Nothing)

                    'Die Lupe macht auch keinen Sinn mehr, wenn das Gitter zugewiesen werden soll
                    'AutoEinpassen ist nicht möglich
                    sett.Lupe = False
                    mnu_AnsLupe.Checked = sett.Lupe
                    Mnu_AnsLupe_Click(mnu_AnsLupe, Nothing)
                End If

                'min. Prozentgröße für Gitteranzeige
                mldg = "Ansicht: Einstellung min. Prozentgröße für Gitteranzeige"
                sett.GitterProzent = Convert.ToInt32(.nup_AnsGitterZoom.Value)
                tb_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer " & sett.GitterProzent.ToString & "%"
                mnu_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer " & sett.GitterProzent.ToString & "%"

                'Farbe Gitteranzeige
                mldg = "Ansicht: Einstellung Farbe Gitteranzeige"
                sett.GitterFarbe = .lbl_AnsGitterFarbBsp.BackColor

                'Einstellung 'Bereich Magnetwirkung'
                mldg = "Ansicht: Einstellung 'Bereich Magnetwirkung'"
                sett.Magnetbereich = Convert.ToInt32(.nup_AnsMagn.Value)

                'Einstellung 'Magnetwirkung bei 2tem Punkt maximieren'
                mldg = "Ansicht: Einstellung 'Magnetwirkung bei 2tem Punkt maximieren'"
                sett.MagnetMax_2terPunkt = .chk_AnsMagnMax.Checked

                'neuen Streuradius berechnen
                MagnetKoordinatenDefinieren()

                'Programmoberfläche

                'Miminalmodus aktivieren
                mldg = "Programmoberfläche: Miminalmodus aktivieren"
                sett.Anzeige_Minimieren = .chk_ProgMini.Checked

                mnu_AnsMini.Checked = sett.Anzeige_Minimieren
                ' Minimal mode is applied before the toolbar reset below, which picks its
                ' positions from sett.Anzeige_Minimieren.
                Mnu_AnsMini_Click(mnu_AnsMini, Nothing)


                'Größe des Fensters skalieren, wenn 'Fenster wieder verkleinern' aktiviert wurde
                If .chk_ProgFenstZurueck.Checked = True Then
                    ' These are fixed default values for the main window; the window is moved and
                    ' resized at once.
                    sett.FensterProgPosition_Oben = 50
                    sett.FensterProgPosition_Links = 50
                    sett.FensterProg_Breite = 800
                    sett.FensterProg_Hoehe = 540

                    'Verschieben und Skalieren
                    Me.Top = sett.FensterProgPosition_Oben
                    Me.Left = sett.FensterProgPosition_Links
                    Me.Width = sett.FensterProg_Breite
                    Me.Height = sett.FensterProg_Hoehe
                End If

                'Speicherfenster zurücksetzen
                If .chk_ProgSpeichZurueck.Checked = True Then
                    ' Only the stored values change here; the save window reads them when it is
                    ' next set up.
                    sett.FensterSavePosition_Oben = 50
                    sett.FensterSavePosition_Links = 50
                    sett.FensterSave_Breite = 650
                    sett.FensterSave_Hoehe = 600
                    sett.Speichern_SplitterPos_ListView = 240
                    sett.Speichern_SplitterPos_Vorschau = 425

                    'Die Bedingungen zur geänderten Größe werden im Begin_Control berücksichtigt
                End If

                'Registerinhalt zeigen
                mldg = "Programmoberfläche: Vorschaufenster Registerinhalt"
                sett.RegVorschau = .chk_ProgRegVor.Checked

                'Höhe Registerinhlat zeigen
                mldg = "Programmoberfläche: Höhe Vorschaufenster Registerinhalt"
                sett.RegVorschHoehe = Convert.ToInt32(.nup_ProgRegHoehe.Value)
                ' frmPic must already exist when the options are applied. Its first child control
                ' takes the preview colour, so it needs at least one control.
                frmPic.Height = sett.RegVorschHoehe

                'Breite Registerinhalt zeigen
                mldg = "Programmoberfläche: Breite Vorschaufenster Registerinhalt"
                sett.RegVorschBreite = Convert.ToInt32(.nup_ProgRegBreite.Value)
                frmPic.Width = sett.RegVorschBreite

                'Einstellung 'Farbe Vorschaufenster Register' bzw. 'Aktualisierungsrate in ms'
                mldg = "Programmoberfläche: Einstellung Farbe Vorschaufenster Register"
                sett.RegVorschFarbe = .lbl_ProgRegVorAktFarbe.BackColor
                frmPic.Controls(0).BackColor = sett.RegVorschFarbe

                'Vorschaufenster Registerinhalt unten
                mldg = "Programmoberfläche: Vorschaufenster Registerinhalt unten"
                sett.RegVorschUnten = .chk_ProgRegVorUnten.Checked

                'Symbolleisten

                'Anzeige Symbolleiste 'Standard'
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Standard'"
                ' The items of lst_Symb must stay in the order Standard, Ansicht, Grafik, Rahmen
                ' to match indexes 0 to 3.
                sett.SymbolleisteStandard = .lst_Symb.GetItemChecked(0)
                mnu_AnsSymbStd.Checked = sett.SymbolleisteStandard

                'Anzeige Symbolleiste 'Ansicht'
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Ansicht'"
                sett.SymbolleisteAnsicht = .lst_Symb.GetItemChecked(1)
                mnu_AnsSymbAns.Checked = sett.SymbolleisteAnsicht

                'Anzeige Symbolleiste 'Grafik'
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Grafik'"
                sett.SymbolleisteGrafik = .lst_Symb.GetItemChecked(2)
                mnu_AnsSymbGraf.Checked = sett.SymbolleisteGrafik

                'Anzeige Symbolleiste 'Rahmen'
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Rahmen'"
                sett.SymbolleisteRahmen = .lst_Symb.GetItemChecked(3)
                mnu_AnsSymbRhm.Checked = sett.SymbolleisteRahmen

                'Sicherheitspositionen im Menü werden nur neu gesetzt, wenn die Option danach aktiviert wird
                If .chk_SymbStdEinst.Checked = True Then
                    mnu__Std.Location = New Point(0, 0)

                    'Symbolleisten

                    If sett.Anzeige_Minimieren Then
                        'Standard
                        sett.Symbolleiste_Position(0, 0) = 188
                        sett.Symbolleiste_Position(0, 1) = 24
                        sett.Symbolleiste_Position(0, 2) = 0
                        'Ansicht
                        sett.Symbolleiste_Position(1, 0) = 363
                        sett.Symbolleiste_Position(1, 1) = 24
                        sett.Symbolleiste_Position(1, 2) = 0
                    Else
                        'Standard
                        sett.Symbolleiste_Position(0, 0) = 4
                        sett.Symbolleiste_Position(0, 1) = 24
                        sett.Symbolleiste_Position(0, 2) = 0
                        'Ansicht
                        sett.Symbolleiste_Position(1, 0) = 270
                        sett.Symbolleiste_Position(1, 1) = 24
                        sett.Symbolleiste_Position(1, 2) = 0
                    End If
                    'Grafik
                    sett.Symbolleiste_Position(2, 0) = 3
                    sett.Symbolleiste_Position(2, 1) = 0
                    sett.Symbolleiste_Position(2, 2) = 1
                    'Rahmen
                    sett.Symbolleiste_Position(3, 0) = 84
                    sett.Symbolleiste_Position(3, 1) = 0
                    sett.Symbolleiste_Position(3, 2) = 1
                    'Extras
                    sett.Symbolleiste_Position(4, 0) = 3
                    sett.Symbolleiste_Position(4, 1) = 24
                    sett.Symbolleiste_Position(4, 2) = 0

                    ' The positions stored above only take effect on the toolbars once this call
                    ' runs.
                    Symbolleistenpositionen_setzen()
                End If

                'Externe Programme

                'Vorgabe 'externes Programm 1'
                mldg = "Externe Programme: Vorgabe 'externes Programm 1'"
                ' sett(row, column) holds one external program per row, 0 to 2. Column 0 is the
                ' path, 1 the label and 2 the parameters; the toolbar handler reads columns 0 and
                ' 2.
                sett(0, 0) = .txt_ProgExtPfad1.Text
                sett(0, 1) = .txt_ProgExtBez1.Text
                sett(0, 2) = .txt_ProgExtParam1.Text

                'Vorgabe 'externes Programm 2'
                mldg = "Externe Programme: Vorgabe 'externes Programm 2'"
                sett(1, 0) = .txt_ProgExtPfad2.Text
                sett(1, 1) = .txt_ProgExtBez2.Text
                sett(1, 2) = .txt_ProgExtParam2.Text

                'Vorgabe 'externes Programm 3'
                mldg = "Externe Programme: Vorgabe 'externes Programm 3'"
                sett(2, 0) = .txt_ProgExtPfad3.Text
                sett(2, 1) = .txt_ProgExtBez3.Text
                sett(2, 2) = .txt_ProgExtParam3.Text

                'externe Programmdaten zuweisen
                ExterneProgrammme_zuweisen()

                'Hot Keys

                'Screenshot: Aufnahme starten
                sett.HotKey(0, 0) = .chk_HKScrOK.Checked.ToString
                sett.HotKey(0, 1) = .chk_HKScrALT.Checked.ToString
                sett.HotKey(0, 2) = .chk_HKScrSTRG.Checked.ToString
                sett.HotKey(0, 3) = .chk_HKScrUMSCH.Checked.ToString
                sett.HotKey(0, 4) = .cbo_HKScrHotKey.Text.ToString

                'Screenshot:'Fensteraufnahme
                sett.HotKey(1, 0) = .chk_HKWindOK.Checked.ToString
                sett.HotKey(1, 1) = .chk_HKWindALT.Checked.ToString
                sett.HotKey(1, 2) = .chk_HKWindSTRG.Checked.ToString
                sett.HotKey(1, 3) = .chk_HKWindUMSCH.Checked.ToString
                sett.HotKey(1, 4) = .cbo_HKWindHotKey.Text.ToString

                'Screenshot: 'Elementaufnahme'
                sett.HotKey(2, 0) = .chk_HKElemOK.Checked.ToString
                sett.HotKey(2, 1) = .chk_HKElemALT.Checked.ToString
                sett.HotKey(2, 2) = .chk_HKElemSTRG.Checked.ToString
                sett.HotKey(2, 3) = .chk_HKElemUMSCH.Checked.ToString
                sett.HotKey(2, 4) = .cbo_HKElemHotKey.Text.ToString

                'Screenshot: 'Bereichaufnahme'
                sett.HotKey(3, 0) = .chk_HKAreaOK.Checked.ToString
                sett.HotKey(3, 1) = .chk_HKAreaALT.Checked.ToString
                sett.HotKey(3, 2) = .chk_HKAreaSTRG.Checked.ToString
                sett.HotKey(3, 3) = .chk_HKAreaUMSCH.Checked.ToString
                sett.HotKey(3, 4) = .cbo_HKAreaHotKey.Text.ToString

                'Hot keys aktualisieren
                HotKeysAktualisieren()

                'Zurücksetzen der Einstellungen aller Bilder
                If .btn_ZurAlle.Tag <> String.Empty Then
                    'Eigenschaften
                    sett.Dateiformat = ".bmp"
                    sett.StandardVerzeichnis = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                    sett.Speichern_Verzeichnis(0) = "Kein Verzeichnis zugewiesen"
                    sett.Speichern_Verzeichnis(1) = "Kein Verzeichnis zugewiesen"
                    sett.Speichern_Verzeichnis(2) = "Kein Verzeichnis zugewiesen"
                    'Ansicht
                    sett.Speichern_Ansicht_Filter = True
                    sett.Speichern_Ansicht_AutoZoom = True
                    sett.Speichern_Ansicht_Details = True

                    'Vorgang negieren und Button auf die Ausgangsbedingung kehren lassen
                    boolRb = True
                End If

                'Zoom anpassen
                Dim intZ As Integer = 0
                ' The zoom is recomputed last, so it sees the new zoom cap, grid and minimal-mode
                ' settings.
                ZoomEinstellen(intZ)

            End With
            ' False means success here, the reverse of the usual meaning.
            Return False
        Catch ex As Exception
            ' mldg still holds the text of the last step begun, so the caller can name the step
            ' that failed.
            Return True
        End Try
    End Function

    Private Sub Mnu_ExAkt_Click(sender As Object, e As EventArgs) Handles mnu_AnsAkt.Click
        AnzeigeAktualisieren()
    End Sub

    Private Sub Tb_ExtProg_Click(sender As Object, e As EventArgs) Handles tb_ExtProg1.Click, tb_ExtProg2.Click, tb_ExtProg3.Click, mnu_ExExtProg1.Click, mnu_ExExtProg2.Click, mnu_ExExtProg3.Click
        'Pfad der temporären Übergabedatei
        Dim strDatei As String = String.Empty
        Dim intNr As Integer
        Dim strProgPfad, strParam As String

        'Aktuelle Grafik in die Zwischenablage und in eine temporäre Datei kopieren
        If aktPic.Image IsNot Nothing Then
            Dim format As System.Drawing.Imaging.ImageFormat = aktPic.Image.RawFormat
            Dim strEndung As String = String.Empty
            Dim std As New Cls_std
            strEndung = std.GrafikFormat_alsKuerzel(format, False)
            ' settPfad is joined without a separator, so it must end with one. The file name is
            ' fixed, so each call overwrites the previous handover file of the same extension.
            strDatei = settPfad & "JaldaVo_Uebergabe" & strEndung
            Try
                ' A clone is put on the clipboard and saved, so aktPic keeps its own image. The
                ' clone stays alive: the clipboard may hold that very object.
                Dim bild As Image = CType(aktPic.Image.Clone(), Image)
                Clipboard.SetImage(bild)
                bild.Save(strDatei)
            Catch ex As Exception
                MessageBox.Show("Problem beim Kopieren der Grafik in die Zwischenablage bzw. bei der Erzeugung der temporären Datei." & vbCrLf & vbCrLf &
                                "Originalfehlermeldung:" & vbCrLf & ex.Message, "Problem mit Zwischenablage",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If

        'Nummer des externen Programms aus dem Namen des Controls ermitteln
        intNr = CInt(sender.name.ToString.Substring(Len(sender.name.ToString) - 1))
        strProgPfad = sett(intNr - 1, 0)
        strParam = sett(intNr - 1, 2)

        Try
            ' With no assigned path, the method returns before starting anything; the handover
            ' file may already have been written.
            If strProgPfad = String.Empty Then
                MessageBox.Show("Es wurde kein externes Programm zugewiesen" & vbLf & vbLf &
                                "Prüfen Sie bitte die Vorgaben unter" & vbLf &
                                "'Extras - Optionen' in der Kategorie " & vbLf &
                                "'Externe Programme'", "Problem",
                MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Without parameters the program starts with no file, even when a handover file was
            ' written.
            If strParam = String.Empty Then
                Process.Start(strProgPfad)
            Else
                'Platzhalter durch den Pfad der temporären Datei ersetzen
                If strParam.Contains("#DATEI#") Then
                    ' Only the first "#DATEI#" is replaced, and 7 is the placeholder's length.
                    ' Only the file path is quoted, so a path with spaces stays one argument and
                    ' "-open #DATEI#" gives -open "C:\s\JaldaVo_Uebergabe.png". When there is no
                    ' image, strDatei is empty and the placeholder becomes "".
                    Dim intPos As Integer = strParam.IndexOf("#DATEI#")
                    Dim intEnde As Integer = intPos + 7
                    strParam = strParam.Substring(0, intPos) & """" & strDatei & """" & strParam.Substring(intEnde)
                End If
                Process.Start(strProgPfad, strParam)
            End If
        Catch ex As Exception
            MessageBox.Show("Problem beim Starten der externen Anwendung." & vbCrLf & vbCrLf &
                            "Originalfehlermeldung:" & vbCrLf & ex.Message, "Problem",
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ExtProg_DefaultSetzen()
        'Prüfen, ob bereits ein externes Programm zugewiesen wurde
        Dim boolVorhanden As Boolean = False
        Dim strDatei, strPfad As String

        For i As Integer = 0 To 2
            ' The default is set only when all three program paths are empty, so any user
            ' assignment is never overwritten.
            If sett(i, 0) <> String.Empty Then
                boolVorhanden = True
            End If
        Next

        'Falls nicht, Paint als Standard festlegen
        If Not boolVorhanden Then
            Dim strSystem As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
            strDatei = "mspaint.exe"
            strPfad = strSystem & vtr & strDatei
            Try
                ' If Paint is not in the system folder, nothing is assigned and all three entries
                ' stay empty.
                If Not System.IO.File.Exists(strPfad) Then
                    Exit Sub
                End If
                Dim dateiInfo As New Cls_FileInfo(strPfad)
                sett(0, 0) = strPfad
                sett(0, 1) = "Paint"
                ' The parameter is the bare placeholder, so Paint receives the quoted handover
                ' file when it is started.
                sett(0, 2) = "#DATEI#"
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub Mnu_ExScreens_Click(sender As Object, e As EventArgs) Handles mnu_ExScreens.Click
        ' The overview opens as a modal dialog, so the main window waits until it is closed.
        Dim frmScreens As New Frm_screensOverview
        frmScreens.ShowDialog()
    End Sub

    Private Sub Stb_AutoReg_DoubleClick(sender As Object, e As EventArgs) Handles stb_AutoReg.DoubleClick
        ' The flag is flipped first, and AutoReg_umschalten then applies the new value.
        sett.AutoRegister = Not sett.AutoRegister
        AutoReg_umschalten()
    End Sub

    Private Sub Stb_AutoKopie_DoubleClick(sender As Object, e As EventArgs) Handles stb_AutoKopie.DoubleClick
        ' The flag is flipped first, and AutoKopie_umschalten then applies the new value.
        sett.AutoKopie = Not sett.AutoKopie
        AutoKopie_umschalten()
    End Sub
#End Region

#Region "5b. Hilfe"
    '###################################

    Private Sub Mnu_HilfeHilfe_Click(sender As Object, e As EventArgs) Handles mnu_HilfeHilfe.Click
        'Hilfedatei aufrufen
        Dim strPfad As String = hilfePfad
        If System.IO.File.Exists(hilfePfad) Then
            Try
                ' When the help is not meant to be local, it is copied to hilfePfadLokal once. An
                ' existing copy is reused as is and not refreshed from hilfePfad.
                If boolHilfeLokal = False Then
                    'Kopieren an den angegebenen Pfad
                    If Not System.IO.File.Exists(hilfePfadLokal) Then
                        stb_Allg.Text = "Aufruf temporäre lokale Hilfedatei"
                        System.IO.File.Copy(hilfePfad, hilfePfadLokal)
                    End If
                    strPfad = hilfePfadLokal
                End If
            Catch ex As Exception
                MessageBox.Show("Hilfedatei konnte nicht in den lokalen Pfad" & vbNewLine &
                                hilfePfadLokal & vbNewLine &
                                "kopiert werden." & vl2 &
                                "Versuchen Sie bitte das Problem anhand der Original-Fehlermeldung zu lösen:" &
                                vl & ex.Message, "Problem beim Kopieren der Hilfedatei",
                MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' If the copy fails, no help is opened at all.
                Exit Sub
            End Try
            Process.Start(strPfad)
            ' The status text set for the copy is cleared only after the file has been opened.
            stb_Allg.Text = String.Empty

        Else
            ' In this branch strPfad still equals hilfePfad, so the message names the path that
            ' was checked.
            MessageBox.Show("Hilfedatei konnte nicht in dem gewünschten Pfad" & vbNewLine &
                    strPfad & vbNewLine &
                    "gefunden werden", "Problem mit Online-Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Mnu_HilfeInfo_Click(sender As Object, e As EventArgs) Handles mnu_HilfeInfo.Click
        Dim strPfad As String = System.Windows.Forms.Application.ExecutablePath

        'Infostelle aufrufen
        Dim frmInfo As New frm_infoProg(strPfad, settPfad)
        frmInfo.ShowDialog()
    End Sub

    Private Sub Mnu_HilfeVorgehen_Click(sender As Object, e As EventArgs) Handles mnu_HilfeVorgehen.Click
        'Hilfedatei mit Vorgehensanleitungen aufrufen
        If System.IO.File.Exists(vorgehenPfad) Then
            'Wenn sich die Datei im vorgesehenen Pfad befindet, diese aufrufen
            Process.Start(vorgehenPfad)

        Else
            MessageBox.Show("Hilfedatei mit einer Beschreibung häufiger " & vl &
                "Vorgehensweisen konnte nicht in dem gewünschten Pfad" & vl &
                vorgehenPfad & vl &
                "gefunden werden", "Problem mit Hilfedatei",
            MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    Private Sub Mnu_HilfeTasten_Click(sender As Object, e As EventArgs) Handles mnu_HilfeTasten.Click
        ' This opens the topic page within hilfePfad itself and does not use the local copy.
        Help.ShowHelp(Me, hilfePfad, "Online-Doku/Tastenkombinationen.html")
    End Sub

    Private Sub Mnu_HilfeOnlineUpdate_Click(sender As Object, e As EventArgs) Handles mnu_HilfeOnlineUpdate.Click
        'Pfade zusammensetzen und in einem Array zusammenfassen
        Dim strProg As String = System.Windows.Forms.Application.ExecutablePath
        ' arr has four entries, indexes 0 to 3. The order program, help, procedures, components is
        ' what frm_onlUpdate receives.
        Dim arr(3) As String
        arr(0) = strProg
        arr(1) = hilfePfad
        arr(2) = vorgehenPfad
        arr(3) = zusKompPfad

        'Infostelle aufrufen
        Dim frmOnlUpd As New frm_onlUpdate(arr)
        frmOnlUpd.ShowDialog()

        'Hilfedokumente festlegen
        If System.IO.File.Exists(hilfePfad) Then
            Me.mnu_HilfeHilfe.Enabled = True
            Me.mnu_HilfeTasten.Enabled = True
        End If
        If System.IO.File.Exists(vorgehenPfad) Then
            Me.mnu_HilfeVorgehen.Enabled = True
        End If
    End Sub
#End Region

End Class
