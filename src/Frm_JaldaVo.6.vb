' Compares the form's current settings, held in sett and arrFavAlle, with the stored earlier
' values in tempSett and tempSettFav, and lists every difference for the user. A single index j
' walks through tempSett in one fixed sequence, so the stored list must have been filled in
' exactly the same order. If one entry is out of step, every later comparison is shifted. Each
' difference becomes a numbered line in a StringBuilder, and the Frm_AendSp dialog appears only
' when at least one line exists. The user's answer decides whether OptionenSpeichern writes the
' settings file and whether the Boolean result reports a cancel to the caller.
Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.ComponentModel.ComponentResourceManager
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Diagnostics.BooleanSwitch


Partial Public Class Frm_JaldaVo
    Inherits Form

#Region "Methoden für  Frm_JaldaVo"

#Region "Settings bei Programmende überprüfen, organisieren"


    ''' <summary>
    ''' Wenn die Einstellung zum automatischen Speichern nicht aktiv ist
    ''' werden alle Änderungen seit Programmstart aufgelistet
    ''' und der User entscheidet ob diese gespeichert werden
    ''' oder nicht 
    ''' </summary>
    Private Function SettingsBeiProgrammendePruefen() As Boolean

        ' Only a Cancel in the dialog sets this to False. When nothing changed, or when the user
        ' declines without cancelling, the function still returns True.
        Dim sichern As Boolean = True

        ' OptionenAuslesen runs before the first comparison, so anything it updates in sett is
        ' already part of the comparisons below.
        OptionenAuslesen()
        ' Holds one text line per detected change. Its whole content later becomes the text of the
        ' dialog's change box.
        Dim aend As New StringBuilder()
        ' Counts the detected changes and also serves as the running number at the start of each
        ' line, so the first change reads "1: ..." and the third "3: ...". After the favorites
        ' check, the test i > 0 alone decides whether the dialog appears.
        Dim i As Integer = 0
        ' Index into tempSett for the next comparison. It starts at 0 and goes up by exactly one
        ' after each compared setting, so the n-th check reads tempSett(n - 1). For example, the
        ' Dateiformat check reads index 0 and the Lupe check reads index 9.
        Dim j = 0
        ' Almost every check turns the current value into text with ToString and compares it with
        ' the stored text. The stored entry must therefore be in the same text form that ToString
        ' produces now, or the setting is reported as changed even if its value is equal.
        If sett.Dateiformat.ToString <> tempSett(j) Then
            i = i + 1
            ' Each message names the setting and shows the stored value first and the current
            ' value second, both in single quotes.
            aend.AppendLine(i.ToString & ": Standarddateiformat geändert von '" + tempSett(j) & "' in '" & sett.Dateiformat.ToString & "'")
        End If
        ' The index advances after every block, whether or not a change was found. Leaving out an
        ' increment, or adding one, would compare every later setting with the wrong stored entry.
        j = j + 1
        If sett.DateiformatSpeichern.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Standarddateiformat Speichern geändert von '" & tempSett(j) & "' in '" & sett.DateiformatSpeichern.ToString & "'")
        End If
        j = j + 1
        If sett.StandardVerzeichnis.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Standardverzeichnis geändert von '" + tempSett(j) & "' in '" & sett.StandardVerzeichnis.ToString & "'")
        End If
        j = j + 1
        If sett.StandardVerzeichnisSpeichern.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Standardverzeichnis Speichern geändert von '" & tempSett(j) & "' in '" & sett.StandardVerzeichnisSpeichern.ToString & "'")
        End If
        j = j + 1
        ' The auto-save flag is only compared and listed here. Nothing in this function reads it
        ' to decide whether the dialog is shown.
        If sett.EinstellungenAutoSpeichern.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Automatische Speicherung der Einstellungen geändert von '" & tempSett(j) & "' in '" & sett.EinstellungenAutoSpeichern.ToString & "'")
        End If
        j = j + 1
        If sett.Abfrage_ungespeicherteGrafiken.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Abfrage bei Programmende für ungespeicherte Grafiken geändert von '" & tempSett(j) & "' in '" & sett.Abfrage_ungespeicherteGrafiken.ToString & "'")
        End If
        j = j + 1
        ' The three zoom defaults occupy tempSett indices 6 to 8. Each is compared through its
        ' text form like the flags before it.
        If sett.ZoomOptimal.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Zoomvoreinstellung 'Optimal'  geändert von '" & tempSett(j) & "' in '" & sett.ZoomOptimal.ToString & "'")
        End If
        j = j + 1
        If sett.ZoomOptimal_bis100.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Zoomvoreinstellung 'Optimal_bis100' geändert von '" & tempSett(j) & "' in '" & sett.ZoomOptimal_bis100.ToString & "'")
        End If
        j = j + 1
        If sett.ZoomFensterVariabel.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Voreinstellung Zoomfenster variabel (Bereichsscreenshot) geändert von '" & tempSett(j) & "' in '" & sett.ZoomFensterVariabel.ToString & "'")
        End If
        j = j + 1
        If sett.Lupe.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Lupe anzeigen  geändert von '" & tempSett(j) & "' in '" & sett.Lupe.ToString & "'")
        End If
        j = j + 1
        If sett.CursorAnzeige.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Anzeige Cursor' geändert von '" & tempSett(j) & "' in '" & sett.CursorAnzeige.ToString & "'")
        End If
        j = j + 1
        ' Colors are compared through their ARGB integer, so a named color and the same value
        ' built from numbers count as equal.
        If sett.FadenkreuzFarbe.ToArgb.ToString <> tempSett(j) Then
            i = i + 1
            ' For this color the line only says that it changed, without old and new values. The
            ' frame, grid and preview background colors do the same, while the tear-line colors
            ' near the end print their ARGB numbers.
            aend.AppendLine(i.ToString & ": 'Farbe Fadenkreuz' geändert")
        End If
        j = j + 1
        If sett.RahmenFarbe.ToArgb.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Farbe Rahmen' geändert")
        End If
        j = j + 1
        If sett.RahmenTransparent.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Transparenter Innenbereich' für Auswahlrahmen geändert von '" & tempSett(j) & "' in '" & sett.RahmenTransparent.ToString & "'")
        End If
        j = j + 1
        If sett.RahmenAusschnittOhneLinien.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Auswahlrahmen nur Innenbereich'  erfassen( ohne Linien) geändert von '" & tempSett(j) & "' in '" & sett.RahmenAusschnittOhneLinien.ToString & "'")
        End If
        j = j + 1
        If sett.GitterAuto.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Autom. Anzeige Gitter' geändert von '" & tempSett(j) & "' in '" & sett.GitterAuto.ToString & "'")
        End If
        j = j + 1
        ' The grid zoom level and the magnet range append the word "Prozent" after the new value
        ' in their messages. The comparison itself still uses only the number's text.
        If sett.GitterProzent.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Zommstufe Gitter' geändert von '" & tempSett(j) & "' in '" & sett.GitterProzent.ToString & "' Prozent")
        End If
        j = j + 1
        If sett.GitterFarbe.ToArgb.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Farbe Gitter' geändert")
        End If
        j = j + 1
        If sett.Magnetbereich.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Bereich Magnet' geändert von '" & tempSett(j) & "' in '" & sett.Magnetbereich.ToString & "' Prozent")
        End If
        j = j + 1
        If sett.MagnetMax_2terPunkt.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Bereichswirkung Magnet für 2. Punkt' geändert von '" & tempSett(j) & "' in '" & sett.MagnetMax_2terPunkt.ToString & "'")
        End If
        j = j + 1
        If sett.RegVorschau.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Vorschaufenster Registerinhalt geändert von '" & tempSett(j) & "' in '" & sett.RegVorschau.ToString & "'")
        End If
        j = j + 1
        If sett.RegVorschBreite.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Breite Vorschaufenster Registerinhalt geändert von '" & tempSett(j) & "' in '" & sett.RegVorschBreite.ToString & "'")
        End If
        j = j + 1
        If sett.RegVorschHoehe.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Höhe Vorschaufenster Registerinhalt geändert von '" & tempSett(j) & "' in '" & sett.RegVorschHoehe.ToString & "'")
        End If
        j = j + 1
        If sett.RegVorschFarbe.ToArgb.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": 'Hintergrundfarbe Registervorschau' geändert")
        End If
        j = j + 1
        If sett.RegVorschUnten.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Anordnung Vorschaufenster Registerinhalt geändert von '" & tempSett(j) & "' in '" & sett.RegVorschUnten.ToString & "'")
        End If
        j = j + 1
        ' sett is indexed here with two numbers. Going by the messages, the first index selects
        ' external program 1 to 3 (values 0 to 2), and the second selects path, label or
        ' parameters (0 to 2). These nine values are compared without ToString and use tempSett
        ' indices 25 to 33, so sett(1, 2) is checked against tempSett(30).
        If sett(0, 0) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Pfad externes Programm 1 geändert von '" & tempSett(j) & "' in '" & sett(0, 0) & "'")
        End If
        j = j + 1
        If sett(0, 1) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Bezeichnung externes Programm 1 geändert von '" & tempSett(j) & "' in '" & sett(0, 1) & "'")
        End If
        j = j + 1
        If sett(0, 2) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Parameter externes Programm 1 geändert von '" & tempSett(j) & "' in '" & sett(0, 2) & "'")
        End If
        j = j + 1
        If sett(1, 0) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Pfad externes Programm 2 geändert von '" & tempSett(j) & "' in '" & sett(1, 0) & "'")
        End If
        j = j + 1
        If sett(1, 1) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Bezeichnung externes Programm 2 geändert von '" & tempSett(j) & "' in '" & sett(1, 1) & "'")
        End If
        j = j + 1
        If sett(1, 2) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Parameter externes Programm 2 geändert von '" & tempSett(j) & "' in '" & sett(1, 2) & "'")
        End If
        j = j + 1
        If sett(2, 0) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Pfad externes Programm 3 geändert von '" & tempSett(j) & "' in '" & sett(2, 0) & "'")
        End If
        j = j + 1
        If sett(2, 1) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Bezeichnung externes Programm 3 geändert von '" & tempSett(j) & "' in '" & sett(2, 1) & "'")
        End If
        j = j + 1
        If sett(2, 2) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Parameter externes Programm 3 geändert von '" & tempSett(j) & "' in '" & sett(2, 2) & "'")
        End If
        j = j + 1
        ' After the external programs, the index continues at 34 with the primary-screen flag,
        ' followed by JPG quality at 35 and TIF compression at 36.
        If sett.NurPrimaer.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Verwendung des primären Bildschirms geändert von '" & tempSett(j) & "' in '" & sett.NurPrimaer.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_JPG_Qualitaet.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": JPG-Datenqualität geändert von '" & tempSett(j) & "' in '" & sett.Speichern_JPG_Qualitaet.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_TIF_Komprimierung.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": TIF-Komprimierung geändert von '" & tempSett(j) & "' in '" & sett.Speichern_TIF_Komprimierung.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_IconAnzeige.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Anzeige der Icons in Dateiliste Speichern-Dialog geändert von '" & tempSett(j) & "' in '" & sett.Speichern_IconAnzeige.ToString & "'")
        End If
        j = j + 1
        ' The three quick-access save folders are compared slot by slot, index 0 to 2 against
        ' tempSett 38 to 40. A folder that moved to another slot is reported for both slots.
        If sett.Speichern_Verzeichnis(0) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Verzeichnis 1 zur Direktanwahl Speichern geändert von '" & tempSett(j) & "' in '" & sett.Speichern_Verzeichnis(0) & "'")
        End If
        j = j + 1
        If sett.Speichern_Verzeichnis(1) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Verzeichnis 2 zur Direktanwahl Speichern geändert von '" & tempSett(j) & "' in '" & sett.Speichern_Verzeichnis(1) & "'")
        End If
        j = j + 1
        If sett.Speichern_Verzeichnis(2) <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Verzeichnis 3 zur Direktanwahl Speichern geändert von '" & tempSett(j) & "' in '" & sett.Speichern_Verzeichnis(2) & "'")
        End If
        j = j + 1
        If sett.Speichern_Ansicht_Filter.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Aktivierter 'Filter'  beim Speichern-Dialog geändert von '" & tempSett(j) & "' in '" & sett.Speichern_Ansicht_Filter.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_Ansicht_AutoZoom.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Aktiviertes 'Autoeinpassen'  beim Speichern-Dialog geändert von '" & tempSett(j) & "' in '" & sett.Speichern_Ansicht_AutoZoom.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_Ansicht_Details.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Aktivierte Ansicht 'Details' beim Speichern-Dialog geändert von '" & tempSett(j) & "' in '" & sett.Speichern_Ansicht_Details.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_SplitterPos_ListView.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Wert horizontaler Splitter beim Speichern-Dialog geändert von '" & tempSett(j) & "' in '" & sett.Speichern_SplitterPos_ListView.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_SplitterPos_Vorschau.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Wert Splitter zu Vorschau beim Speichern-Dialog geändert von '" & tempSett(j) & "' in '" & sett.Speichern_SplitterPos_Vorschau.ToString & "'")
        End If
        j = j + 1
        ' The multi-save template is compared as one complete text. Any edit counts as one change,
        ' and the message prints both full texts.
        If sett.Speichern_MultiVorlage.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Inhalt des Vorlagentexts beim Speichern-Dialog für Multispeichern geändert von '" & tempSett(j) & "' in '" & sett.Speichern_MultiVorlage.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_Explorer_AutoOeffnen.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Vorgabe ein Explorerfenster nach dem Multispeichern automatisch zu öffnen geändert von '" & tempSett(j) & "' in '" & sett.Speichern_Explorer_AutoOeffnen.ToString & "'")
        End If
        j = j + 1
        If sett.Speichern_Msg_AutoAnzeige.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Vorgabe ein Infofenster nach dem Multispeichern automatisch zu öffnen geändert von '" & tempSett(j) & "' in '" & sett.Speichern_Msg_AutoAnzeige.ToString & "'")
        End If
        j = j + 1
        ' The four toolbar visibility flags occupy indices 49 to 52, and the toolbar positions
        ' follow directly after them.
        If sett.SymbolleisteStandard.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Symbolleiste Standard anzeigen geändert von '" & tempSett(j) & "' in '" & sett.SymbolleisteStandard.ToString & "'")
        End If
        j = j + 1
        If sett.SymbolleisteAnsicht.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Symbolleiste Ansicht anzeigen geändert von '" & tempSett(j) & "' in '" & sett.SymbolleisteAnsicht.ToString & "'")
        End If
        j = j + 1
        If sett.SymbolleisteGrafik.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Symbolleiste Grafik anzeigen geändert von '" & tempSett(j) & "' in '" & sett.SymbolleisteGrafik.ToString & "'")
        End If
        j = j + 1
        If sett.SymbolleisteRahmen.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Symbolleiste Auswahlrahmen anzeigen geändert von '" & tempSett(j) & "' in '" & sett.SymbolleisteRahmen.ToString & "'")
        End If
        j = j + 1
        ' Toolbar positions form a grid of five rows (Standard, Ansicht, Grafik, Rahmen and Mini,
        ' per the messages) and three columns (X, Y and docking area). Entry (row, column) is
        ' compared with tempSett(53 + 3 * row + column), so (2, 1) uses index 60 and the last
        ' entry (4, 2) uses index 67.
        If sett.Symbolleiste_Position(0, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": X-Position Symbolleiste Standard geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(0, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(0, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Y-Position Symbolleiste Standard geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(0, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(0, 2).ToString <> tempSett(j) Then
            i = i + 1
            ' Only the message translates the stored area code, with the legend 0 = top, 1 =
            ' bottom, 2 = left, 3 = right. The comparison works on the number's text form.
            aend.AppendLine(i.ToString & ": Bereich-Position Symbolleiste Standard geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(0, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(1, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": X-Position Symbolleiste Ansicht geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(1, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(1, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Y-Position Symbolleiste Ansicht geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(1, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(1, 2).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Bereich-Position Symbolleiste Ansicht geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(1, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(2, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": X-Position Symbolleiste Grafik geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(2, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(2, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Y-Position Symbolleiste Grafik geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(2, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(2, 2).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Bereich-Position Symbolleiste Grafik geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(2, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(3, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": X-Position Symbolleiste Rahmen geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(3, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(3, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Y-Position Symbolleiste Rahmen geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(3, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(3, 2).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Bereich-Position Symbolleiste Rahmen geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(3, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(4, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": X-Position Symbolleiste Mini geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(4, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(4, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Y-Position Symbolleiste Mini geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(4, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Symbolleiste_Position(4, 2).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Bereich-Position Symbolleiste Mini geändert von '" & tempSett(j) & "' in '" & sett.Symbolleiste_Position(4, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        j = j + 1
        ' The screenshot kind is compared directly with the stored entry, without ToString. It
        ' sits at index 68, right after the last toolbar position.
        If sett.ScreenshotArt <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Art des Screenshots geändert von '" & tempSett(j) & "' in '" & sett.ScreenshotArt & "'")
        End If
        j = j + 1
        If sett.Anzeige_Minimieren.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Anzeige Minimieren geändert von '" & tempSett(j) & "' in '" & sett.Anzeige_Minimieren.ToString & "'")
        End If
        j = j + 1
        If sett.Anzeige_ElementScreenshot.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Anzeige der Screenshotart 'Element' geändert von '" & tempSett(j) & "' in '" & sett.Anzeige_ElementScreenshot.ToString & "'")
        End If
        j = j + 1
        ' The refresh rate at index 71 is shown in milliseconds according to its message. Like all
        ' other numbers here, it is compared as text.
        If sett.Aktualisierungsrate.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Aktualisierungsrate in ms bei Screenshotart 'Bereich' geändert von '" & tempSett(j) & "' in '" & sett.Aktualisierungsrate.ToString & "'")
        End If
        j = j + 1
        If sett.CursorJaNein.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Cursor bei Screenshot integrieren geändert von '" & tempSett(j) & "' in '" & sett.CursorJaNein.ToString & "'")
        End If
        j = j + 1
        If sett.CountDownJaNein.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Countdownanzeige bei Screenshot geändert von '" & tempSett(j) & "' in '" & sett.CountDownJaNein.ToString & "'")
        End If
        j = j + 1
        If sett.CountDownZeit.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Countdown-Zeit bei Screenshot geändert von '" & tempSett(j) & "' in '" & sett.CountDownZeit.ToString & "'")
        End If
        j = j + 1
        If sett.CountDownAnzeige.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Countdown-Anzeige bei Screenshot geändert von '" & tempSett(j) & "' in '" & sett.CountDownAnzeige.ToString & "'")
        End If
        j = j + 1
        If sett.AutoKopie.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Screenshot automatisch in die Zwischenablage kopieren geändert von '" & tempSett(j) & "' in '" & sett.AutoKopie.ToString & "'")
        End If
        j = j + 1
        If sett.AutoRegister.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Bearbeitungsergebnis  automatisch in neues Register überführen geändert von '" & tempSett(j) & "' in '" & sett.AutoRegister.ToString & "'")
        End If
        j = j + 1

        ' AutoSpeichernDialog is the last screenshot option and uses tempSett index 78. The hotkey
        ' block starts directly after it at 79.
        If sett.AutoSpeichernDialog.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Nach Screenshot automatisch den Speichern-Dialog öffnen geändert von '" & tempSett(j) & "' in '" & sett.AutoSpeichernDialog.ToString & "'")
        End If
        j = j + 1


        ' Hotkeys form a grid of four rows and five columns. Per the messages, rows 0 to 3 are the
        ' screen, window, element and area screenshot. Column 0 says whether a key combination is
        ' used, columns 1 to 3 are the ALT, STRG and UMSCH modifiers, and column 4 is the key
        ' itself. Entry (row, column) is compared with tempSett(79 + 5 * row + column), so
        ' Hotkey(2, 3) uses tempSett(92) and the last entry, Hotkey(3, 4), uses tempSett(98).
        If sett.Hotkey(0, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Festlegung, ob für den Bildschirm-Screenshot eine Tastenkombination verwendet werden soll, geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(0, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(0, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [ALT] für den Bildschirm-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(0, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(0, 2).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [STRG]für den Bildschirm-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(0, 2).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(0, 3).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [UMSCH] für den Bildschirm-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(0, 3).ToString & "'")
        End If
        j = j + 1
        ' The key in column 4 is compared and printed through ToString, so the message shows the
        ' key in whatever text form its type produces.
        If sett.Hotkey(0, 4).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste für den Bildschirm-Screenshot geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(0, 4).ToString & "'")
        End If
        j = j + 1
        ' Row 1 starts here at tempSett index 84. Each row uses five consecutive indices.
        If sett.Hotkey(1, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Festlegung, ob für den Fenster-Screenshoteine Tastenkombination verwendet werden soll, geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(1, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(1, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [ALT] für den Fenster-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(1, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(1, 2).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [STRG] für den Fenster-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(1, 2).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(1, 3).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [UMSCH] für den Fenster-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(1, 3).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(1, 4).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste für den Fenster-Screenshot geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(1, 4).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(2, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Festlegung, ob für den Element- Screenshot eine Tastenkombination verwendet werden soll, geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(2, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(2, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [ALT] für den Element-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(2, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(2, 2).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [STRG] für den Element-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(2, 2).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(2, 3).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [UMSCH] für den Element-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(2, 3).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(2, 4).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste für den Element-Screenshot geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(2, 4).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(3, 0).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Festlegung, ob für denBereichs-Screenshot eine Tastenkombination verwendet werden soll, geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(3, 0).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(3, 1).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [ALT] für den Bereichs-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(3, 1).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(3, 2).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [STRG] für den Bereichs- Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(3, 2).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(3, 3).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste [UMSCH] für den Bereichs-Screenshot zu verwenden geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(3, 3).ToString & "'")
        End If
        j = j + 1
        If sett.Hotkey(3, 4).ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Taste für den Bereichs-Screenshot geändert von '" & tempSett(j) & "' in '" & sett.Hotkey(3, 4).ToString & "'")
        End If

        j = j + 1
        ' After the hotkeys, the index continues at 99 with the save-options flag and 100 with
        ' auto-minimizing. It then runs through the print margins (101 to 104), the print
        ' alignment (105 and 106) and the undo count (107).
        If sett.SpeicherOptionenAnzeigen.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Grafik-Optionen beim Speichern anzeigen geändert von '" & tempSett(j) & "' in '" & sett.SpeicherOptionenAnzeigen.ToString & "'")
        End If
        j = j + 1
        If sett.AutoMinimierung.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Programm beim Starten automatisch minimieren geändert von '" & tempSett(j) & "' in '" & sett.AutoMinimierung.ToString & "'")
        End If
        j = j + 1
        If sett.SeitenrandLinks.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Linker Seitenrand beim Drucken geändert von '" & tempSett(j) & "' in '" & sett.SeitenrandLinks.ToString & "'")
        End If
        j = j + 1
        If sett.SeitenrandRechts.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Rechter Seitenrand beim Drucken geändert von '" & tempSett(j) & "' in '" & sett.SeitenrandRechts.ToString & "'")
        End If
        j = j + 1
        If sett.SeitenrandOben.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Oberer Seitenrand beim Drucken geändert von '" & tempSett(j) & "' in '" & sett.SeitenrandOben.ToString & "'")
        End If
        j = j + 1
        If sett.SeitenrandUnten.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Unterer Seitenrand beim Drucken geändert von '" & tempSett(j) & "' in '" & sett.SeitenrandUnten.ToString & "'")
        End If
        j = j + 1
        If sett.DruckAusrichtungHorizontal.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Horizontale Seitenausrichtung beim Drucken geändert von '" & tempSett(j) & "' in '" & sett.DruckAusrichtungHorizontal.ToString & "'")
        End If
        j = j + 1
        If sett.DruckAusrichtungVertikal.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Vertikale Seitenausrichtung beim Drucken geändert von '" & tempSett(j) & "' in '" & sett.DruckAusrichtungVertikal.ToString & "'")
        End If
        j = j + 1
        If sett.UndoAnzahl.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Anzahl Undo-Schritte geändert von '" & tempSett(j) & "' in '" & sett.UndoAnzahl.ToString & "'")
        End If
        j = j + 1
        ' The window entries follow from 108 to 116. First comes the start window kind, compared
        ' directly like the screenshot kind. Then come top, left, width and height of the main
        ' window, and the same four values for the save window.
        If sett.FensterProg_Art <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterart bei Programmstart geändert von '" & tempSett(j) & "' in '" & sett.FensterProg_Art.ToString & "'")
        End If
        j = j + 1
        If sett.FensterProgPosition_Oben.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterposition (Programm) oben geändert von '" & tempSett(j) & "' in '" & sett.FensterProgPosition_Oben.ToString & "'")
        End If
        j = j + 1
        If sett.FensterProgPosition_Links.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterposition (Programm) links geändert von '" & tempSett(j) & "' in '" & sett.FensterProgPosition_Links.ToString & "'")
        End If
        j = j + 1
        If sett.FensterProg_Breite.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterbreite (Programm) geändert von '" & tempSett(j) & "' in '" & sett.FensterProg_Breite.ToString & "'")
        End If
        j = j + 1
        If sett.FensterProg_Hoehe.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterhöhe (Programm) geändert von '" & tempSett(j) & "' in '" & sett.FensterProg_Hoehe.ToString & "'")
        End If
        j = j + 1
        If sett.FensterSavePosition_Oben.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterposition (Speichern) oben geändert von '" & tempSett(j) & "' in '" & sett.FensterSavePosition_Oben.ToString & "'")
        End If
        j = j + 1
        If sett.FensterSavePosition_Links.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterposition (Speichern) links geändert von '" & tempSett(j) & "' in '" & sett.FensterSavePosition_Links.ToString & "'")
        End If
        j = j + 1
        If sett.FensterSave_Breite.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterbreite (Speichern) geändert von '" & tempSett(j) & "' in '" & sett.FensterSave_Breite.ToString & "'")
        End If
        j = j + 1
        If sett.FensterSave_Hoehe.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Fensterhöhe (Speichern) geändert von '" & tempSett(j) & "' in '" & sett.FensterSave_Hoehe.ToString & "'")
        End If
        j = j + 1
        ' The tear-line flag itself is always compared, at tempSett index 117, whatever its value.
        If sett.RissEinstSpeichern.ToString <> tempSett(j) Then
            i = i + 1
            aend.AppendLine(i.ToString & ": Speichern Einstellungen Risslinie geändert von '" & tempSett(j) & "' in '" & sett.RissEinstSpeichern.ToString & "'")
        End If
        ' The five tear-line settings are compared only while the current flag is True. They are
        ' the last entries, so skipping them cannot shift any later index. When the flag is True
        ' the function reads tempSett up to index 122, otherwise only up to 117. The stored list
        ' therefore needs at least 123 entries in the first case and 118 in the second.
        If sett.RissEinstSpeichern Then
            ' The increments for the five tear-line values sit inside the If, so j moves past 117
            ' only when these checks run.
            j = j + 1
            If sett.RissLinieAuswahl.ToString <> tempSett(j) Then
                i = i + 1
                aend.AppendLine(i.ToString & ": Auswahl d.h. Art der Risslinie geändert von '" & tempSett(j) & "' in '" & sett.RissLinieAuswahl.ToString & "'")
            End If
            j = j + 1
            If sett.RissLinieDicke.ToString <> tempSett(j) Then
                i = i + 1
                aend.AppendLine(i.ToString & ": Dicke der Risslinie geändert von '" & tempSett(j) & "' in '" & sett.RissLinieDicke.ToString & "'")
            End If
            j = j + 1
            If sett.RissBereichGroesse.ToString <> tempSett(j) Then
                i = i + 1
                aend.AppendLine(i.ToString & ": Groesse des Bereichs zwischen Risslinien geändert von '" & tempSett(j) & "' in '" & sett.RissBereichGroesse.ToString & "'")
            End If
            j = j + 1
            ' Unlike the earlier color checks, both tear-line colors print their old and new ARGB
            ' integers in the message.
            If sett.RissLinieFarbe.ToArgb.ToString <> tempSett(j) Then
                i = i + 1
                aend.AppendLine(i.ToString & ": Farbe der Risslinie geändert von '" & tempSett(j) & "' in '" & sett.RissLinieFarbe.ToArgb.ToString & "'")
            End If
            j = j + 1
            If sett.RissLinieFuell.ToArgb.ToString <> tempSett(j) Then
                i = i + 1
                aend.AppendLine(i.ToString & ": Fuellfarbe des Bereichs zwischen Risslinien geändert von '" & tempSett(j) & "' in '" & sett.RissLinieFuell.ToArgb.ToString & "'")
            End If
        End If

        ' Set when the number of favorites differs. In that case the item-by-item check below is
        ' skipped, which also keeps k within the bounds of tempSettFav.
        Dim albuml As Boolean = False
        ' A different count adds one line with the old and new counts, for example "von '3' in
        ' '5'" when two favorites were added.
        If arrFavAlle.Count <> tempSettFav.Count Then
            albuml = True
            i = i + 1
            aend.AppendLine(i.ToString & ": Anzahl Favoriten geändert von '" & tempSettFav.Count.ToString & "' in '" & arrFavAlle.Count.ToString & "'")
        End If
        ' The loop runs only when both lists have the same, non-zero length. Every index k from 0
        ' to Count - 1 therefore also exists in tempSettFav.
        If arrFavAlle.Count > 0 And albuml = False Then
            For k As Integer = 0 To arrFavAlle.Count - 1
                ' Favorites are compared by position and by their text form, so the same favorites
                ' in a different order count as a change.
                If arrFavAlle(k).ToString <> tempSettFav(k).ToString Then
                    i = i + 1
                    aend.AppendLine(i.ToString & ": Favoriten geändert")
                    ' The loop stops at the first mismatch. Changed favorites therefore add at
                    ' most one line and raise the count by one, however many entries differ.
                    Exit For
                End If
            Next
        End If
        ' If no difference was found, the dialog is skipped, nothing is saved, and the function
        ' returns the initial True.
        If i > 0 Then
            ' Frm_AendSp presents the collected lines. Its text box receives the whole
            ' StringBuilder content, one numbered change per line.
            Dim frm As New Frm_AendSp
            frm.txt_Aenderungen.Text = aend.ToString
            ' The initial value is replaced at once by the dialog's result, so only the checks
            ' below depend on it.
            Dim Drerg As New DialogResult
            ' ShowDialog blocks until the dialog closes, so saving or cancelling happens only
            ' after the user has answered.
            Drerg = frm.ShowDialog
            ' Yes writes the options to JaldaVoSettings.xml inside settPfad. The file name is
            ' appended without a separator, so settPfad must already end with "\". For example, a
            ' folder path ending in "\Daten\" gives "...\Daten\JaldaVoSettings.xml".
            If Drerg = Windows.Forms.DialogResult.Yes Then
                Dim strPfad As String = settPfad & "JaldaVoSettings.xml"
                ' Saving runs inside this function before it returns. The caller gets True for
                ' this answer only after OptionenSpeichern has finished.
                OptionenSpeichern(strPfad, True)
            ElseIf Drerg = Windows.Forms.DialogResult.Cancel Then
                ' Cancel is the only result that turns the return value to False. Any other result
                ' that is not Yes, such as No, neither saves nor changes the return value.
                sichern = False
            End If
        End If
        ' Returns True when there was nothing to report, when the user saved, or when the user
        ' gave any answer other than Cancel. It returns False only after Cancel.
        Return sichern
    End Function

#End Region


#End Region


End Class
