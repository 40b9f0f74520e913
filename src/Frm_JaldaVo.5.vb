' Moves program settings between the shared settings object sett and the main form.
' DefaultOptionenSetzen resets sett group by group. OptionenAnwenden pushes sett into controls,
' tool strips and window geometry, often by setting a control's state and then calling that
' control's handler directly so dependent UI follows. OptionenAuslesen runs the other way, copying
' the form's current toolbar, countdown, zoom and window state back into sett.
' SettingsBeiProgrammstartHinterlegen copies an ordered list of sett values as strings into
' tempSett, leaving a snapshot whose slot numbers are fixed by the order of the copies.
Imports System.Math
Imports System.Drawing.Printing


Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resets sett by calling DefaultSettings_setzen once per group number. This method itself
    ''' touches no control, so reset values reach the form only when OptionenAnwenden reads sett
    ''' afterwards.
    ''' </summary>
    Private Sub DefaultOptionenSetzen()

        ' Groups 0 to 7 are requested in ascending order, then 99; no number between 8 and 98 is
        ' passed.
        sett.DefaultSettings_setzen(0)
        sett.DefaultSettings_setzen(1)
        sett.DefaultSettings_setzen(2)
        sett.DefaultSettings_setzen(3)
        sett.DefaultSettings_setzen(4)
        sett.DefaultSettings_setzen(5)
        sett.DefaultSettings_setzen(6)
        sett.DefaultSettings_setzen(7)
        sett.DefaultSettings_setzen(99)

    End Sub
    ''' <summary>
    ''' Applies the values held in sett to the form's controls, tool strips and window. Several
    ''' blocks assign a Checked state and then call the matching handler with Nothing as the event
    ''' argument, so those handlers must not rely on e.
    ''' </summary>
    Private Sub OptionenAnwenden()

        Dim schalttext As String

        If sett.ZoomOptimal_bis100 Then
            schalttext = "Grafik automatisch optimal in Fenster einpassen (max 100%)"
            tb_ScrZoomOptAuto.ToolTipText = schalttext
            mnu_ScrZoomEinpAuto.ToolTipText = schalttext
        Else
            schalttext = "Grafik automatisch optimal in Fenster einpassen"
            tb_ScrZoomOptAuto.ToolTipText = schalttext
            mnu_ScrZoomEinpAuto.ToolTipText = schalttext
        End If

        tb_AnsGitter.Checked = sett.GitterAuto
        ' The threshold in the text comes from GitterProzent; a value of 400, for instance, yields
        ' "…falls Zoomstufe größer 400%". Toolbar button and menu item receive identical texts.
        tb_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer " & sett.GitterProzent.ToString & "%"
        mnu_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer " & sett.GitterProzent.ToString & "%"

        mnu_AnsLupe.Checked = sett.Lupe
        ' Assigning Checked does not raise Click, so the handler is called directly to act on the
        ' restored Lupe state at once.
        Mnu_AnsLupe_Click(mnu_AnsLupe, Nothing)

        ' When element screenshots are turned off, tb_ScrElem, opt_ScrElem and lbl_scrElemHK are
        ' hidden. A stored mode of "Element" is rewritten to "Screen" inside sett itself, so the
        ' Select below cannot pick the hidden option and the change persists in sett, not only on
        ' the form.
        If Not sett.Anzeige_ElementScreenshot Then
            tb_ScrElem.Visible = False
            opt_ScrElem.Visible = False
            lbl_scrElemHK.Visible = False
            If sett.ScreenshotArt = "Element" Then sett.ScreenshotArt = "Screen"
        End If
        ' The stored mode must equal one of the four strings exactly, case included; any other
        ' value checks no option and calls no handler, leaving the options as they were.
        Select Case sett.ScreenshotArt
            Case "Screen"
                opt_ScrScreen.Checked = True
                ScreenshotArt_Click(opt_ScrScreen, Nothing)
            Case "Window"
                opt_ScrWindow.Checked = True
                ScreenshotArt_Click(opt_ScrWindow, Nothing)
            Case "Area"
                opt_ScrArea.Checked = True
                ScreenshotArt_Click(opt_ScrArea, Nothing)
            Case "Element"
                opt_ScrElem.Checked = True
                ScreenshotArt_Click(opt_ScrElem, Nothing)
        End Select

        mnu_AnsMini.Checked = sett.Anzeige_Minimieren
        ' Same pattern as the magnifier: the handler runs directly so whatever depends on
        ' mnu_AnsMini.Checked is applied now.
        Mnu_AnsMini_Click(mnu_AnsMini, Nothing)

        ' Each toolbar's menu check mark and its tool strip visibility come from the same flag,
        ' keeping them in step; OptionenAuslesen later reads only the check marks back.
        mnu_AnsSymbStd.Checked = sett.SymbolleisteStandard
        ts_Std.Visible = sett.SymbolleisteStandard
        mnu_AnsSymbAns.Checked = sett.SymbolleisteAnsicht
        ts_Ansicht.Visible = sett.SymbolleisteAnsicht
        mnu_AnsSymbGraf.Checked = sett.SymbolleisteGrafik
        ts_graf.Visible = sett.SymbolleisteGrafik
        mnu_AnsSymbRhm.Checked = sett.SymbolleisteRahmen
        ts_obj.Visible = sett.SymbolleisteRahmen
        Symbolleistenpositionen_setzen()

        chk_Cursor.Checked = sett.CursorJaNein
        chk_CountDown.Checked = sett.CountDownJaNein
        ' NumericUpDown.Value throws ArgumentOutOfRangeException when the value lies outside the
        ' control's Minimum to Maximum range, so the stored CountDownZeit has to fit those limits.
        nup_CountDown.Value = sett.CountDownZeit
        chk_CountDAnzeige.Checked = sett.CountDownAnzeige
        AutoKopie_umschalten()
        AutoReg_umschalten()

        ' The stored selection is compared with captions that include their ampersand mnemonics,
        ' e.g. "&Keine Linie"; a value stored without the ampersand matches no case and no line
        ' style is applied.
        Select Case sett.RissLinieAuswahl
            Case "&Ohne Bereich und Linie"
                Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRissOhneBereich, Nothing)
            Case "&Keine Linie"
                Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieKeine, Nothing)
            Case "&Durchgehende Linie"
                Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieLinear, Nothing)
            Case "Ge&strichelte Linie"
                Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieStri, Nothing)
            Case "Ge&punktete Linie"
                Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LiniePunkt, Nothing)
            Case "St&richpunktierte Linie"
                Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieStriPu, Nothing)
            Case "Ge&zackte Linie"
                Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieZacke, Nothing)
            Case "Ge&wellte Linie"
                Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieWelle, Nothing)
        End Select

        undo.Capacity = maxUndo
        redo.Capacity = maxUndo

        ' Setting Checked above raises CheckedChanged only when the value actually changes, so
        ' these calls make the three handlers run even when the restored state equals the previous
        ' one.
        Chk_Cursor_CheckedChanged(chk_Cursor, Nothing)
        Chk_CountDown_CheckedChanged(chk_CountDown, Nothing)
        Chk_CountDownAnzeige_CheckedChanged(chk_CountDAnzeige, Nothing)
        ExterneProgrammme_zuweisen()

        ' Top and Left are applied before the window state; values written by OptionenAuslesen are
        ' never negative because it clamps them to 0.
        Me.Top = sett.FensterProgPosition_Oben
        Me.Left = sett.FensterProgPosition_Links
        ' Only "Minimiert" and "Maximiert" are matched; any other text, including "Standard" as
        ' written by OptionenAuslesen, gives a normal window.
        If sett.FensterProg_Art = "Minimiert" Then
            Me.WindowState = FormWindowState.Minimized
        ElseIf sett.FensterProg_Art = "Maximiert" Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
            ' Width and height are restored only for a normal window; in the other two states the
            ' stored size goes unused.
            Me.Width = sett.FensterProg_Breite
            Me.Height = sett.FensterProg_Hoehe
        End If

    End Sub
    ''' <summary>
    ''' Reads the form's current state back into sett, the reverse of OptionenAnwenden for toolbars,
    ''' cursor, countdown, zoom and window geometry.
    ''' </summary>
    Private Sub OptionenAuslesen()

        ' Toolbar visibility is taken from the menu check marks, not from the tool strips' Visible
        ' property.
        sett.Anzeige_Minimieren = mnu_AnsMini.Checked
        sett.SymbolleisteStandard = mnu_AnsSymbStd.Checked
        sett.SymbolleisteAnsicht = mnu_AnsSymbAns.Checked
        sett.SymbolleisteGrafik = mnu_AnsSymbGraf.Checked
        sett.SymbolleisteRahmen = mnu_AnsSymbRhm.Checked
        Symbolleistenpositionen_auslesen()

        ' CursorAnzeige is always written as True here, whatever it held before; only CursorJaNein
        ' follows chk_Cursor.
        sett.CursorAnzeige = True
        sett.CursorJaNein = chk_Cursor.Checked
        sett.CountDownJaNein = chk_CountDown.Checked
        ' The countdown time comes from nup_CountDown when Anzeige_Minimieren is off and from the
        ' tb_ScrCDZeit text when it is on. If it is on and tb_ScrCDZeit is Nothing, CountDownZeit
        ' keeps its previous value.
        If Not sett.Anzeige_Minimieren Then
            sett.CountDownZeit = CInt(nup_CountDown.Value)
        ElseIf tb_ScrCDZeit IsNot Nothing Then
            ' CInt throws InvalidCastException for an empty or non-numeric text such as "" or
            ' "abc".
            sett.CountDownZeit = CInt(tb_ScrCDZeit.Text)
        End If
        sett.CountDownAnzeige = chk_CountDAnzeige.Checked
        ' ZoomOptimal is read from the checked state of tb_ScrZoomOptAuto, while OptionenAnwenden
        ' only sets that button's tooltip.
        sett.ZoomOptimal = tb_ScrZoomOptAuto.Checked
        ' Size is stored only in the normal state, so a maximised or minimised window leaves the
        ' last normal width and height in sett.
        If Me.WindowState = FormWindowState.Minimized Then
            sett.FensterProg_Art = "Minimiert"
        ElseIf Me.WindowState = FormWindowState.Maximized Then
            sett.FensterProg_Art = "Maximiert"
        Else
            sett.FensterProg_Art = "Standard"
            sett.FensterProg_Breite = Me.Width
            sett.FensterProg_Hoehe = Me.Height
        End If
        ' Negative coordinates are stored as 0. Windows places a minimised window at about -32000
        ' for Top and Left, so such a window stores its normal position from RestoreBounds.
        Dim pos As System.Drawing.Rectangle = If(Me.WindowState = FormWindowState.Minimized, Me.RestoreBounds, Me.Bounds)
        ' Example: a maximised form whose Bounds.Top is -8 stores 0, so OptionenAnwenden never
        ' places the window above the top edge.
        If pos.Top < 0 Then sett.FensterProgPosition_Oben = 0 Else sett.FensterProgPosition_Oben = pos.Top
        If pos.Left < 0 Then sett.FensterProgPosition_Links = 0 Else sett.FensterProgPosition_Links = pos.Left

        ' This line changes the form itself rather than sett, and tests Me.Left rather than pos,
        ' moving the live window whenever its left edge is negative at this point.
        If Me.Left < 0 Then Me.Left = 0
    End Sub
    ''' <summary>
    ''' Copies a fixed list of sett values, converted to strings, into tempSett at consecutive
    ''' indices 0 to 122, 123 slots in all, so tempSett needs at least 123 elements. Each value's
    ''' slot is defined only by its position in this sequence: inserting or removing a copy shifts
    ''' every later index, and anything addressing tempSett by number must change with it.
    ''' </summary>
    Private Sub SettingsBeiProgrammstartHinterlegen()

        Dim tempwert As Integer

        ' Booleans become "True" or "False"; numbers use ToString in the current culture.
        tempwert = 0
        tempSett(tempwert) = sett.Dateiformat
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.DateiformatSpeichern
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.StandardVerzeichnis
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.StandardVerzeichnisSpeichern
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.EinstellungenAutoSpeichern.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Abfrage_ungespeicherteGrafiken.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ZoomOptimal.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ZoomOptimal_bis100.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ZoomFensterVariabel.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Lupe.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.CursorAnzeige.ToString
        tempwert = tempwert + 1
        ' Colours are stored as their signed ARGB integer; opaque red, &HFFFF0000, becomes
        ' "-65536".
        tempSett(tempwert) = sett.FadenkreuzFarbe.ToArgb.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RahmenFarbe.ToArgb.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RahmenTransparent.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RahmenAusschnittOhneLinien.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.GitterAuto.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.GitterProzent.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.GitterFarbe.ToArgb.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Magnetbereich.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.MagnetMax_2terPunkt.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RegVorschau.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RegVorschBreite.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RegVorschHoehe.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RegVorschFarbe.ToArgb.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RegVorschUnten.ToString
        tempwert = tempwert + 1
        ' Two-dimensional settings are flattened row by row: ExtProg takes slots 25 to 33,
        ' Symbolleiste_Position 53 to 67 and HotKey 79 to 98.
        tempSett(tempwert) = sett.ExtProg(0, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ExtProg(0, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ExtProg(0, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ExtProg(1, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ExtProg(1, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ExtProg(1, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ExtProg(2, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ExtProg(2, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.ExtProg(2, 2).ToString
        tempwert = tempwert + 1
        ' NurPrimaer takes slot 34, right after the last ExtProg slot 33; the three
        ' Speichern_Verzeichnis entries follow at 38 to 40.
        tempSett(tempwert) = sett.NurPrimaer.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_JPG_Qualitaet.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_TIF_Komprimierung.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_IconAnzeige.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_Verzeichnis(0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_Verzeichnis(1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_Verzeichnis(2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_Ansicht_Filter.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_Ansicht_AutoZoom.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_Ansicht_Details.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_SplitterPos_ListView.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_SplitterPos_Vorschau.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_MultiVorlage.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_Explorer_AutoOeffnen.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Speichern_Msg_AutoAnzeige.ToString
        tempwert = tempwert + 1
        ' The four toolbar flags occupy slots 49 to 52, directly before their positions start at
        ' 53.
        tempSett(tempwert) = sett.SymbolleisteStandard.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.SymbolleisteAnsicht.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.SymbolleisteGrafik.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.SymbolleisteRahmen.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(0, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(0, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(0, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(1, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(1, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(1, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(2, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(2, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(2, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(3, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(3, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(3, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(4, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(4, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Symbolleiste_Position(4, 2).ToString
        tempwert = tempwert + 1
        ' ScreenshotArt takes slot 68 and is already a String, so ToString returns its text
        ' unchanged; a Nothing value would throw NullReferenceException here.
        tempSett(tempwert) = sett.ScreenshotArt.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Anzeige_Minimieren.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Anzeige_ElementScreenshot.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.Aktualisierungsrate.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.CursorJaNein.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.CountDownJaNein.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.CountDownZeit.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.CountDownAnzeige.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.AutoKopie.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.AutoRegister.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.AutoSpeichernDialog.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(0, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(0, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(0, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(0, 3).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(0, 4).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(1, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(1, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(1, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(1, 3).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(1, 4).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(2, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(2, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(2, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(2, 3).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(2, 4).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(3, 0).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(3, 1).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(3, 2).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(3, 3).ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.HotKey(3, 4).ToString
        tempwert = tempwert + 1
        ' SpeicherOptionenAnzeigen takes slot 99, right after the last HotKey slot 98.
        tempSett(tempwert) = sett.SpeicherOptionenAnzeigen.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.AutoMinimierung.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.SeitenrandLinks.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.SeitenrandRechts.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.SeitenrandOben.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.SeitenrandUnten.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.DruckAusrichtungHorizontal.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.DruckAusrichtungVertikal.ToString
        tempwert = tempwert + 1
        ' UndoAnzahl takes slot 107; FensterProg_Art and the four program-window values follow at
        ' 108 to 112, the FensterSave values at 113 to 116.
        tempSett(tempwert) = sett.UndoAnzahl.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterProg_Art.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterProgPosition_Oben.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterProgPosition_Links.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterProg_Breite.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterProg_Hoehe.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterSavePosition_Oben.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterSavePosition_Links.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterSave_Breite.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.FensterSave_Hoehe.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RissEinstSpeichern.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RissLinieAuswahl.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RissLinieDicke.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RissBereichGroesse.ToString
        tempwert = tempwert + 1
        ' RissLinieFarbe at 121 and RissLinieFuell at 122 are stored as ARGB integers; tempwert is
        ' not advanced after the final copy, so it ends at 122.
        tempSett(tempwert) = sett.RissLinieFarbe.ToArgb.ToString
        tempwert = tempwert + 1
        tempSett(tempwert) = sett.RissLinieFuell.ToArgb.ToString

    End Sub

End Class
