' Copies program options between the settings object sett and the form's toolbars, menus, option
' buttons, countdown controls and window geometry. defaultOptionenSetzen resets the settings to
' their defaults, and optionenAnwenden then pushes the stored values onto the controls. Where a
' control's own handler has side effects, optionenAnwenden sets the control's state and then calls
' the click or change handler directly with Nothing as event args, so the same code runs as for
' user input. optionenAuslesen reads control and window state back into sett, clamping negative
' positions to zero. SettingsBeiProgrammstartHinterlegen copies a fixed, ordered list of settings
' as strings into tempSett.
Imports System.Drawing.Color
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Imports System.Collections.ArrayList
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.IO.Compression

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    'HauptKlassen/Unterklassen:

    'Undo/Redo

    Private Sub defaultOptionenSetzen()
        ' Calls defaultSettings_setzen once per index, for 0 through 7 and then 99, in that order.
        sett.defaultSettings_setzen(0)
        sett.defaultSettings_setzen(1)
        sett.defaultSettings_setzen(2)
        sett.defaultSettings_setzen(3)
        sett.defaultSettings_setzen(4)
        sett.defaultSettings_setzen(5)
        sett.defaultSettings_setzen(6)
        sett.defaultSettings_setzen(7)
        sett.defaultSettings_setzen(99)
    End Sub

    ''' <summary>
    ''' Moves stored settings into the GUI. Each Checked or Visible value is assigned before the
    ''' matching handler is called, so the handler runs against the stored state.
    ''' </summary>
    Private Sub optionenAnwenden()
        'Toolstrip:
        If sett.ZoomOptimal_bis100 = True Then
            ' The toolbar button and the menu item always get the same tooltip, which mentions the
            ' 100% cap only when ZoomOptimal_bis100 is True.
            tb_ScrZoomOptAuto.ToolTipText = "Grafik automatisch optimal in Fenster einpassen (max 100%)"
            mnu_ScrZoomEinpAuto.ToolTipText = "Grafik automatisch optimal in Fenster einpassen (max 100%)"
        Else
            tb_ScrZoomOptAuto.ToolTipText = "Grafik automatisch optimal in Fenster einpassen"
            mnu_ScrZoomEinpAuto.ToolTipText = "Grafik automatisch optimal in Fenster einpassen"
        End If

        tb_AnsGitter.Checked = sett.GitterAuto
        ' The threshold is built into the text. For example, GitterProzent = 400 gives "...falls
        ' Zoomstufe größer 400%".
        tb_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer " & sett.GitterProzent.ToString & "%"
        mnu_AnsGitter.ToolTipText = "Gitterlinien anzeigen, falls Zoomstufe größer " & sett.GitterProzent.ToString & "%"

        'Toolstrip und Menu:
        mnu_AnsLupe.Checked = sett.Lupe
        ' Invokes the handler directly with the stored Checked value in place, instead of waiting
        ' for a user click.
        mnu_AnsLupe_Click(mnu_AnsLupe, Nothing)

        'GUI:
        If sett.Anzeige_ElementScreenshot = False Then
            ' When element screenshots are switched off, their controls are hidden and a saved
            ' "Element" choice falls back to "Screen". This keeps the Select below from checking a
            ' hidden option.
            Me.tb_ScrElem.Visible = False
            Me.opt_ScrElem.Visible = False
            Me.lbl_scrElemHK.Visible = False
            If sett.ScreenshotArt = "Element" Then sett.ScreenshotArt = "Screen"
        End If
        ' Matching is exact and case-sensitive. A value outside the four cases leaves every option
        ' button and handler untouched.
        Select Case sett.ScreenshotArt
            Case "Screen"
                Me.opt_ScrScreen.Checked = True
                ' Calling the shared handler applies the same side effects a click on this option
                ' would.
                ScreenshotArt_Click(opt_ScrScreen, Nothing)

            Case "Window"
                Me.opt_ScrWindow.Checked = True
                ScreenshotArt_Click(opt_ScrWindow, Nothing)

            Case "Area"
                Me.opt_ScrArea.Checked = True
                ScreenshotArt_Click(opt_ScrArea, Nothing)

            Case "Element"
                Me.opt_ScrElem.Checked = True
                ScreenshotArt_Click(opt_ScrElem, Nothing)
        End Select

        'Toolstrip und Menu:
        mnu_AnsMini.Checked = sett.Anzeige_Minimieren
        ' Same pattern: the stored state is set first, then the handler is run directly.
        mnu_AnsMini_Click(mnu_AnsMini, Nothing)

        'GUI:
        mnu_AnsSymbStd.Checked = sett.SymbolleisteStandard
        ' Each toolbar's visibility mirrors the check state of its menu item, so both start in
        ' agreement.
        ts_Std.Visible = sett.SymbolleisteStandard
        mnu_AnsSymbAns.Checked = sett.SymbolleisteAnsicht
        ts_Ansicht.Visible = sett.SymbolleisteAnsicht
        mnu_AnsSymbGraf.Checked = sett.SymbolleisteGrafik
        ts_graf.Visible = sett.SymbolleisteGrafik
        mnu_AnsSymbRhm.Checked = sett.SymbolleisteRahmen
        ts_obj.Visible = sett.SymbolleisteRahmen

        'Symbolleistenpositionen
        Symbolleistenpositionen_setzen()

        'GUI:
        Me.chk_Cursor.Checked = sett.CursorJaNein
        Me.chk_CountDown.Checked = sett.CountDownJaNein
        ' NumericUpDown.Value throws ArgumentOutOfRangeException if CountDownZeit lies outside the
        ' control's Minimum..Maximum range.
        Me.nup_CountDown.Value = sett.CountDownZeit
        Me.chk_CountDAnzeige.Checked = sett.CountDownAnzeige

        'Toolstrip und Menu:
        autoKopie_umschalten()
        ' Both toggles are called without arguments after the checkboxes above are set. How they
        ' read their state is decided inside them.
        autoReg_umschalten()

        'Vorlage für alle Objekte
        Select Case sett.RissLinieAuswahl
            ' The case strings include the "&" mnemonic markers, so the stored value must match
            ' this text exactly. Any other value leaves the line selection unchanged.
            Case "&Ohne Bereich und Linie"
                tb_ScrRbRiss_AuswahlClick(tb_ScrTbRissOhneBereich, Nothing)
            Case "&Keine Linie"
                tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieKeine, Nothing)
            Case "&Durchgehende Linie"
                tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieLinear, Nothing)
            Case "Ge&strichelte Linie"
                tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieStri, Nothing)
            Case "Ge&zackte Linie"
                tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieZacke, Nothing)
            Case "Ge&wellte Linie"
                tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieWelle, Nothing)
        End Select

        'Sonstige
        'undo- & redo-Liste:
        undo.Capacity = maxUndo
        ' The undo and redo lists share the same capacity, maxUndo.
        redo.Capacity = maxUndo

        'Cursor-Option:
        chk_Cursor_CheckedChanged(chk_Cursor, Nothing)

        'CountdownOptionen
        chk_CountDown_CheckedChanged(chk_CountDown, Nothing)
        ' These handlers run after chk_CountDown, nup_CountDown and chk_CountDAnzeige were loaded
        ' above, so they see the restored countdown values.
        chk_CountDownAnzeige_CheckedChanged(chk_CountDAnzeige, Nothing)


        'Externe Programme:
        externeProgrammme_zuweisen()

        ' Position is applied in every case. Width and height are applied only in the Normal case,
        ' so a minimized or maximized start does not use the stored size.
        Me.Top = sett.FensterProgPosition_Oben
        Me.Left = sett.FensterProgPosition_Links
        Select Case sett.FensterProg_Art
            Case "Minimiert"
                Me.WindowState = FormWindowState.Minimized
            Case "Maximiert"
                Me.WindowState = FormWindowState.Maximized
            Case Else
                Me.WindowState = FormWindowState.Normal
                Me.Width = sett.FensterProg_Breite
                Me.Height = sett.FensterProg_Hoehe
        End Select

    End Sub

    ''' <summary>
    ''' Reads GUI state back into sett. It is not a full mirror of optionenAnwenden: ScreenshotArt,
    ''' Lupe, GitterAuto and RissLinieAuswahl are not read here.
    ''' </summary>
    Private Sub optionenAuslesen()
        'Toolstrip und Menu:
        sett.Anzeige_Minimieren = mnu_AnsMini.Checked

        'GUI:
        sett.SymbolleisteStandard = mnu_AnsSymbStd.Checked
        sett.SymbolleisteAnsicht = mnu_AnsSymbAns.Checked
        sett.SymbolleisteGrafik = mnu_AnsSymbGraf.Checked
        sett.SymbolleisteRahmen = mnu_AnsSymbRhm.Checked

        'Symbolleistenpositionen
        Symbolleistenpositionen_auslesen()

        'GUI:
        sett.CursorAnzeige = True
        ' CursorAnzeige is always stored as True, whatever the controls show.
        sett.CursorJaNein = chk_Cursor.Checked
        sett.CountDownJaNein = chk_CountDown.Checked
        ' In minimized display the countdown time comes from the toolbar text box instead of the
        ' NumericUpDown. CInt throws InvalidCastException on non-numeric text. If tb_ScrCDZeit is
        ' Nothing, the previous CountDownZeit is kept.
        If sett.Anzeige_Minimieren = False Then
            sett.CountDownZeit = CInt(nup_CountDown.Value)
        ElseIf tb_ScrCDZeit IsNot Nothing Then
            sett.CountDownZeit = CInt(tb_ScrCDZeit.Text)
        End If
        sett.CountDownAnzeige = chk_CountDAnzeige.Checked

        'Sonstige
        sett.ZoomOptimal = tb_ScrZoomOptAuto.Checked

        'Externe Programme:
        'nicht per default editierbar, nicht auszulesen

        If Me.WindowState = FormWindowState.Minimized Then
            ' "Minimiert" and "Maximiert" match the cases in optionenAnwenden, and "Standard"
            ' falls into its Case Else. Size is saved only in the normal state. For example, a
            ' window maximized on exit keeps the width and height saved from an earlier normal
            ' session.
            sett.FensterProg_Art = "Minimiert"
        ElseIf Me.WindowState = FormWindowState.Maximized Then
            sett.FensterProg_Art = "Maximiert"
        Else
            sett.FensterProg_Art = "Standard"
            sett.FensterProg_Breite = Me.Width
            sett.FensterProg_Hoehe = Me.Height
        End If

        ' A negative Top is stored as 0. For example, Top = -8 is saved as 0, while Top = 120 is
        ' saved unchanged.
        If Me.Top < 0 Then
            sett.FensterProgPosition_Oben = 0
        Else
            sett.FensterProgPosition_Oben = Me.Top
        End If

        ' Same clamp for Left.
        If Me.Left < 0 Then
            sett.FensterProgPosition_Links = 0
        Else
            sett.FensterProgPosition_Links = Me.Left
        End If

        ' Besides the stored value, the live form is also moved when Left is negative. Top is not
        ' moved.
        If Me.Left < 0 Then Me.Left = 0
    End Sub

    ''' <summary>
    ''' Stores the current settings as strings in tempSett. Because i is incremented after every
    ''' assignment, each value gets the next slot. Dateiformat lands at index 0 and RissLinieFuell
    ''' at index 121, so tempSett must already have at least 122 slots. Reordering or inserting a
    ''' line shifts every later index, so any code that reads tempSett by position must be changed
    ''' in step.
    ''' </summary>
    Private Sub SettingsBeiProgrammstartHinterlegen()
        Dim i As Integer = 0

        tempSett(i) = sett.Dateiformat : i += 1
        tempSett(i) = sett.DateiformatSpeichern : i += 1
        tempSett(i) = sett.StandardVerzeichnis : i += 1
        tempSett(i) = sett.StandardVerzeichnisSpeichern : i += 1
        tempSett(i) = sett.EinstellungenAutoSpeichern.ToString : i += 1
        tempSett(i) = sett.Abfrage_ungespeicherteGrafiken.ToString : i += 1
        tempSett(i) = sett.ZoomOptimal.ToString : i += 1
        tempSett(i) = sett.ZoomOptimal_bis100.ToString : i += 1
        tempSett(i) = sett.Lupe.ToString : i += 1
        tempSett(i) = sett.CursorAnzeige.ToString : i += 1
        ' Colors are kept as their ARGB integer in text form. For example, opaque red
        ' (FF,FF,00,00) is stored as "-65536".
        tempSett(i) = sett.FadenkreuzFarbe.ToArgb.ToString : i += 1
        tempSett(i) = sett.RahmenFarbe.ToArgb.ToString : i += 1
        tempSett(i) = sett.RahmenTransparent.ToString : i += 1
        tempSett(i) = sett.RahmenAusschnittOhneLinien.ToString : i += 1
        tempSett(i) = sett.GitterAuto.ToString : i += 1
        tempSett(i) = sett.GitterProzent.ToString : i += 1
        tempSett(i) = sett.GitterFarbe.ToArgb.ToString : i += 1
        tempSett(i) = sett.Magnetbereich.ToString : i += 1
        tempSett(i) = sett.MagnetMax_2terPunkt.ToString : i += 1
        tempSett(i) = sett.RegVorschau.ToString : i += 1
        tempSett(i) = sett.RegVorschBreite.ToString : i += 1
        tempSett(i) = sett.RegVorschHoehe.ToString : i += 1
        tempSett(i) = sett.RegVorschFarbe.ToArgb.ToString : i += 1
        tempSett(i) = sett.RegVorschUnten.ToString : i += 1
        ' These nine entries use the settings object's two-index default property, row by row from
        ' (0,0) to (2,2).
        tempSett(i) = sett(0, 0).ToString : i += 1
        tempSett(i) = sett(0, 1).ToString : i += 1
        tempSett(i) = sett(0, 2).ToString : i += 1
        tempSett(i) = sett(1, 0).ToString : i += 1
        tempSett(i) = sett(1, 1).ToString : i += 1
        tempSett(i) = sett(1, 2).ToString : i += 1
        tempSett(i) = sett(2, 0).ToString : i += 1
        tempSett(i) = sett(2, 1).ToString : i += 1
        tempSett(i) = sett(2, 2).ToString : i += 1
        tempSett(i) = sett.NurPrimaer.ToString : i += 1
        tempSett(i) = sett.Speichern_JPG_Qualitaet.ToString : i += 1
        tempSett(i) = sett.Speichern_TIF_Komprimierung.ToString : i += 1
        tempSett(i) = sett.Speichern_IconAnzeige.ToString : i += 1
        ' The three save directories are already strings and are stored without conversion.
        tempSett(i) = sett.Speichern_Verzeichnis(0) : i += 1
        tempSett(i) = sett.Speichern_Verzeichnis(1) : i += 1
        tempSett(i) = sett.Speichern_Verzeichnis(2) : i += 1
        tempSett(i) = sett.Speichern_Ansicht_Filter.ToString : i += 1
        tempSett(i) = sett.Speichern_Ansicht_AutoZoom.ToString : i += 1
        tempSett(i) = sett.Speichern_Ansicht_Details.ToString : i += 1
        tempSett(i) = sett.Speichern_SplitterPos_ListView.ToString : i += 1
        tempSett(i) = sett.Speichern_SplitterPos_Vorschau.ToString : i += 1
        tempSett(i) = sett.Speichern_MultiVorlage.ToString : i += 1
        tempSett(i) = sett.Speichern_Explorer_AutoOeffnen.ToString : i += 1
        tempSett(i) = sett.Speichern_Msg_AutoAnzeige.ToString : i += 1
        tempSett(i) = sett.SymbolleisteStandard.ToString : i += 1
        tempSett(i) = sett.SymbolleisteAnsicht.ToString : i += 1
        tempSett(i) = sett.SymbolleisteGrafik.ToString : i += 1
        tempSett(i) = sett.SymbolleisteRahmen.ToString : i += 1
        ' The 5×3 toolbar position grid is stored row by row, 15 entries in all.
        tempSett(i) = sett.Symbolleiste_Position(0, 0).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(0, 1).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(0, 2).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(1, 0).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(1, 1).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(1, 2).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(2, 0).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(2, 1).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(2, 2).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(3, 0).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(3, 1).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(3, 2).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(4, 0).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(4, 1).ToString : i += 1
        tempSett(i) = sett.Symbolleiste_Position(4, 2).ToString : i += 1
        tempSett(i) = sett.ScreenshotArt.ToString : i += 1
        tempSett(i) = sett.Anzeige_Minimieren.ToString : i += 1
        tempSett(i) = sett.Anzeige_ElementScreenshot.ToString : i += 1
        tempSett(i) = sett.Aktualisierungsrate.ToString : i += 1
        tempSett(i) = sett.CursorJaNein.ToString : i += 1
        tempSett(i) = sett.CountDownJaNein.ToString : i += 1
        tempSett(i) = sett.CountDownZeit.ToString : i += 1
        tempSett(i) = sett.CountDownAnzeige.ToString : i += 1
        tempSett(i) = sett.AutoKopie.ToString : i += 1
        tempSett(i) = sett.AutoRegister.ToString : i += 1
        tempSett(i) = sett.AutoSpeichernDialog.ToString : i += 1
        ' The 4×5 hotkey grid is stored row by row, 20 entries in all.
        tempSett(i) = sett.Hotkey(0, 0).ToString : i += 1
        tempSett(i) = sett.Hotkey(0, 1).ToString : i += 1
        tempSett(i) = sett.Hotkey(0, 2).ToString : i += 1
        tempSett(i) = sett.Hotkey(0, 3).ToString : i += 1
        tempSett(i) = sett.Hotkey(0, 4).ToString : i += 1
        tempSett(i) = sett.Hotkey(1, 0).ToString : i += 1
        tempSett(i) = sett.Hotkey(1, 1).ToString : i += 1
        tempSett(i) = sett.Hotkey(1, 2).ToString : i += 1
        tempSett(i) = sett.Hotkey(1, 3).ToString : i += 1
        tempSett(i) = sett.Hotkey(1, 4).ToString : i += 1
        tempSett(i) = sett.Hotkey(2, 0).ToString : i += 1
        tempSett(i) = sett.Hotkey(2, 1).ToString : i += 1
        tempSett(i) = sett.Hotkey(2, 2).ToString : i += 1
        tempSett(i) = sett.Hotkey(2, 3).ToString : i += 1
        tempSett(i) = sett.Hotkey(2, 4).ToString : i += 1
        tempSett(i) = sett.Hotkey(3, 0).ToString : i += 1
        tempSett(i) = sett.Hotkey(3, 1).ToString : i += 1
        tempSett(i) = sett.Hotkey(3, 2).ToString : i += 1
        tempSett(i) = sett.Hotkey(3, 3).ToString : i += 1
        tempSett(i) = sett.Hotkey(3, 4).ToString : i += 1
        tempSett(i) = sett.SpeicherOptionenAnzeigen.ToString : i += 1
        tempSett(i) = sett.AutoMinimierung.ToString : i += 1
        tempSett(i) = sett.SeitenrandLinks.ToString : i += 1
        tempSett(i) = sett.SeitenrandRechts.ToString : i += 1
        tempSett(i) = sett.SeitenrandOben.ToString : i += 1
        tempSett(i) = sett.SeitenrandUnten.ToString : i += 1
        tempSett(i) = sett.DruckAusrichtungHorizontal.ToString : i += 1
        tempSett(i) = sett.DruckAusrichtungVertikal.ToString : i += 1
        tempSett(i) = sett.UndoAnzahl.ToString : i += 1
        tempSett(i) = sett.FensterProg_Art.ToString : i += 1
        tempSett(i) = sett.FensterProgPosition_Oben.ToString : i += 1
        tempSett(i) = sett.FensterProgPosition_Links.ToString : i += 1
        tempSett(i) = sett.FensterProg_Breite.ToString : i += 1
        tempSett(i) = sett.FensterProg_Hoehe.ToString : i += 1
        tempSett(i) = sett.FensterSavePosition_Oben.ToString : i += 1
        tempSett(i) = sett.FensterSavePosition_Links.ToString : i += 1
        tempSett(i) = sett.FensterSave_Breite.ToString : i += 1
        tempSett(i) = sett.FensterSave_Hoehe.ToString : i += 1
        tempSett(i) = sett.RissEinstSpeichern.ToString : i += 1
        ' Stored with its "&" markers intact, so it can be compared against the case strings in
        ' optionenAnwenden.
        tempSett(i) = sett.RissLinieAuswahl.ToString : i += 1
        tempSett(i) = sett.RissLinieDicke.ToString : i += 1
        tempSett(i) = sett.RissBereichGroesse.ToString : i += 1
        tempSett(i) = sett.RissLinieFarbe.ToArgb.ToString : i += 1
        ' This is the last slot that is filled, at index 121.
        tempSett(i) = sett.RissLinieFuell.ToArgb.ToString : i += 1
    End Sub
End Class
