' Compares the program's current options in sett with the stored strings in tempSett, and the
' favorites list with tempSettFav, turning every difference into a numbered line of text. Each
' option check reads tempSett at the running index z, so the sequence of checks must match the
' sequence in which tempSett was filled. If any line was written, the text is shown in the dialog
' frm_AendSp. A Yes answer writes the options to JaldaVoSettings.xml through optionenSpeichern,
' and a Cancel answer makes the function return False. If there are no differences, no dialog
' appears and the result is True.
Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    '------------------------------------
    '   Optionen vergleichen und speichern
    '------------------------------------
    Private Function SettingsBeiProgrammendePruefen() As Boolean
        ' The result starts as True and is set to False in just one place below, when the user
        ' answers the dialog with Cancel. Every other path returns True: no changes found, a Yes
        ' that saves, or any other answer.
        SettingsBeiProgrammendePruefen = True
        '-----------------------
        'aktuellen Einstellungen auslesen
        optionenAuslesen()
        '-----------------------

        Dim veraendert As Boolean
        ' Counts the differences found so far and also supplies the running number at the start of
        ' each log line. Entries are therefore numbered 1, 2, 3 in the order they are found, not
        ' by the number of the setting.
        Dim changedSettings As Integer
        ' Holds the answer of the change dialog; it is only assigned when at least one difference
        ' was found.
        Dim antwort As DialogResult
        Dim OptiForm As frm_AendSp
        Dim pfad As String
        ' Collects one line per difference; the finished text becomes the content of the dialog's
        ' text box at the end.
        Dim tempLog As New System.Text.StringBuilder
        ' Loop index for the item-by-item favorites comparison near the end.
        Dim i As Integer
        ' Position in tempSett. It moves forward by one after each option check, whether or not
        ' that check found a difference.
        Dim z As Integer
        changedSettings = 0
        ' tempSett is read from index 0, so the first option check compares against the first
        ' stored entry.
        z = 0
        '1. Standarddateiformat
        If sett.Dateiformat.ToString <> tempSett(z) Then
            ' Example of the numbering: if only the standard directory (third check) and the zoom
            ' preset 'Optimal' (seventh check) differ, the log holds a line starting '1:' for the
            ' directory and one starting '2:' for the zoom. This works because the counter is
            ' increased before the line text is built.
            changedSettings += 1
            ' Each line names the option and shows the old value taken from tempSett and the new
            ' value taken from sett, both as text in single quotes.
            tempLog.AppendLine(changedSettings.ToString & ": Standarddateiformat geändert von '" & tempSett(z) & "' in '" & sett.Dateiformat.ToString & "'")
        End If
        ' Increasing z outside the If keeps every later check on its own slot. If this line were
        ' moved inside the If, all following comparisons would read the wrong entries whenever
        ' this option is unchanged.
        z += 1
        '2. Standarddateiformat Speichern
        If sett.DateiformatSpeichern.ToString <> tempSett(z) Then
            ' The comparison works on text. The current value is turned into a string with
            ' ToString and compared with the stored string, so a value counts as changed as soon
            ' as its text differs, for example a Boolean stored as 'True' against a current
            ' 'False'.
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Standarddateiformat Speichern geändert von '" & tempSett(z) & "' in '" & sett.DateiformatSpeichern.ToString & "'")
        End If
        ' Up to the check labelled 103, the slot read is the label number minus one. For example,
        ' the check labelled 6 reads tempSett(5) and the check labelled 25 reads tempSett(24).
        z += 1
        '3. Standardverzeichnis
        If sett.StandardVerzeichnis.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Standardverzeichnis geändert von '" & tempSett(z) & "' in '" & sett.StandardVerzeichnis.ToString & "'")
        End If
        z += 1
        '4. Standardverzeichnis Speichern
        If sett.StandardVerzeichnisSpeichern.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Standardverzeichnis Speichern geändert von '" & tempSett(z) & "' in '" & sett.StandardVerzeichnisSpeichern.ToString & "'")
        End If
        z += 1
        '5. Automatische Speicherung der Einstellungen
        If sett.EinstellungenAutoSpeichern.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The auto-save option is only compared here; this function itself offers saving
            ' through the dialog regardless of its value.
            tempLog.AppendLine(changedSettings.ToString & ": Automatische Speicherung der Einstellungen geändert von '" & tempSett(z) & "' in '" & sett.EinstellungenAutoSpeichern.ToString & "'")
        End If
        z += 1
        '6. Abfrage bei Programmende für ungespeicherte Grafiken ()
        If sett.Abfrage_ungespeicherteGrafiken.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Abfrage bei Programmende für ungespeicherte Grafiken geändert von '" & tempSett(z) & "' in '" & sett.Abfrage_ungespeicherteGrafiken.ToString & "'")
        End If
        z += 1
        '7. Zoomvoreinstellung 'Optimal()()
        If sett.ZoomOptimal.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Zoomvoreinstellung 'Optimal'  geändert von '" & tempSett(z) & "' in '" & sett.ZoomOptimal.ToString & "'")
        End If
        z += 1
        '8. Zoomvoreinstellung 'Optimal_bis100()()
        If sett.ZoomOptimal_bis100.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Zoomvoreinstellung 'Optimal_bis100' geändert von '" & tempSett(z) & "' in '" & sett.ZoomOptimal_bis100.ToString & "'")
        End If
        z += 1
        '9. Lupe anzeigen ()()
        If sett.Lupe.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Lupe anzeigen  geändert von '" & tempSett(z) & "' in '" & sett.Lupe.ToString & "'")
        End If
        z += 1
        '10. 'Anzeige Cursor' ()
        If sett.CursorAnzeige.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": 'Anzeige Cursor' geändert von '" & tempSett(z) & "' in '" & sett.CursorAnzeige.ToString & "'")
        End If
        z += 1
        '11. 'Farbe Fadenkreuz' ()
        If sett.FadenkreuzFarbe.ToArgb.ToString <> tempSett(z) Then
            ' Colors are compared as the text of their ToArgb integer, which includes the alpha
            ' channel, so two colors with equal RGB but different alpha count as different. The
            ' log line for a color names only the option and carries no old or new value.
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": 'Farbe Fadenkreuz' geändert")
        End If
        z += 1
        '12. 'Farbe Auswahlrahmen' (in tempSett)
        If sett.RahmenFarbe.ToArgb.ToString <> tempSett(z) Then
            ' Uses the same ARGB text comparison as the crosshair color, and the difference is
            ' again logged without values.
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": 'Farbe Rahmen' geändert")
        End If
        z += 1
        '13. 'Transparenter Auswahlrahmen' 
        If sett.RahmenTransparent.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": 'Transparenter Innenbereich' für Auswahlrahmen geändert von '" & tempSett(z) & "' in '" & sett.RahmenTransparent.ToString & "'")
        End If
        z += 1
        '14. Auswahlrahmen nur Innenbereich erfassen  ( ohne Linien)
        If sett.RahmenAusschnittOhneLinien.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": 'Auswahlrahmen nur Innenbereich'  erfassen( ohne Linien) geändert von '" & tempSett(z) & "' in '" & sett.RahmenAusschnittOhneLinien.ToString & "'")
        End If
        z += 1
        '15. Autom. Anzeige Gitter
        If sett.GitterAuto.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": 'Autom. Anzeige Gitter' geändert von '" & tempSett(z) & "' in '" & sett.GitterAuto.ToString & "'")
        End If
        z += 1
        '16. Zommstufe Gitter()
        If sett.GitterProzent.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The unit ' Prozent' is appended after the new value only; the old value from
            ' tempSett appears without a unit.
            tempLog.AppendLine(changedSettings.ToString & ": 'Zommstufe Gitter' geändert von '" & tempSett(z) & "' in '" & sett.GitterProzent.ToString & "' Prozent")
        End If
        z += 1
        '17. 'Farbe Gitter' in 
        If sett.GitterFarbe.ToArgb.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": 'Farbe Gitter' geändert")
        End If
        z += 1
        '18. Bereich Magnet
        If sett.Magnetbereich.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The magnet range is likewise logged with ' Prozent' after the new value alone.
            tempLog.AppendLine(changedSettings.ToString & ": 'Bereich Magnet' geändert von '" & tempSett(z) & "' in '" & sett.Magnetbereich.ToString & "' Prozent")
        End If
        z += 1
        '19.  'Bereichswirkung Magnet für 2. Punkt'
        If sett.MagnetMax_2terPunkt.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": 'Bereichswirkung Magnet für 2. Punkt' geändert von '" & tempSett(z) & "' in '" & sett.MagnetMax_2terPunkt.ToString & "'")
        End If
        z += 1
        '20. Vorschaufenster Registerinhalt  
        If sett.RegVorschau.ToString <> tempSett(z) Then
            ' The register preview settings (shown or not, width, height, background color and
            ' placement) occupy consecutive slots 19 to 23.
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Vorschaufenster Registerinhalt geändert von '" & tempSett(z) & "' in '" & sett.RegVorschau.ToString & "'")
        End If
        z += 1
        '21. Breite Vorschaufenster Registerinhalt 
        If sett.RegVorschBreite.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Breite Vorschaufenster Registerinhalt geändert von '" & tempSett(z) & "' in '" & sett.RegVorschBreite.ToString & "'")
        End If
        z += 1
        '22. Höhe Vorschaufenster Registerinhalt 
        If sett.RegVorschHoehe.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Höhe Vorschaufenster Registerinhalt geändert von '" & tempSett(z) & "' in '" & sett.RegVorschHoehe.ToString & "'")
        End If
        z += 1
        '23. Hintergrundfarbe Registervorschau
        If sett.RegVorschFarbe.ToArgb.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The background color of the register preview is compared as ARGB text like the other
            ' colors and logged without values.
            tempLog.AppendLine(changedSettings.ToString & ": 'Hintergrundfarbe Registervorschau' geändert")
        End If
        z += 1
        '24. Anordnung Vorschaufenster Registerinhalt
        If sett.RegVorschUnten.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Anordnung Vorschaufenster Registerinhalt geändert von '" & tempSett(z) & "' in '" & sett.RegVorschUnten.ToString & "'")
        End If
        z += 1
        '25. Pfad externes Programm 1
        If sett(0, 0) <> tempSett(z) Then
            ' sett is used here through a two-index default property. The first index picks the
            ' external program (0 to 2 for programs 1 to 3), and the second picks the field: 0
            ' path, 1 name, 2 parameters. These values are compared with tempSett directly,
            ' without ToString, and fill nine consecutive slots, 24 to 32.
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Pfad externes Programm 1 geändert von '" & tempSett(z) & "' in '" & sett(0, 0) & "'")
        End If
        z += 1
        '26. Bezeichnung externes Programm 1
        If sett(0, 1) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Bezeichnung externes Programm 1 geändert von '" & tempSett(z) & "' in '" & sett(0, 1) & "'")
        End If
        z += 1
        '27. Parameter externes Programm 1
        If sett(0, 2) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Parameter externes Programm 1 geändert von '" & tempSett(z) & "' in '" & sett(0, 2) & "'")
        End If
        z += 1
        '28. Pfad externes Programm 2
        If sett(1, 0) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Pfad externes Programm 2 geändert von '" & tempSett(z) & "' in '" & sett(1, 0) & "'")
        End If
        z += 1
        '29. Bezeichnung externes Programm 2
        If sett(1, 1) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Bezeichnung externes Programm 2 geändert von '" & tempSett(z) & "' in '" & sett(1, 1) & "'")
        End If
        z += 1
        '30. Parameter externes Programm 2
        If sett(1, 2) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Parameter externes Programm 2 geändert von '" & tempSett(z) & "' in '" & sett(1, 2) & "'")
        End If
        z += 1
        '31. Pfad externes Programm 3
        If sett(2, 0) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Pfad externes Programm 3 geändert von '" & tempSett(z) & "' in '" & sett(2, 0) & "'")
        End If
        z += 1
        '32. Bezeichnung externes Programm 3
        If sett(2, 1) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Bezeichnung externes Programm 3 geändert von '" & tempSett(z) & "' in '" & sett(2, 1) & "'")
        End If
        z += 1
        '33. Parameter externes Programm 3
        If sett(2, 2) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Parameter externes Programm 3 geändert von '" & tempSett(z) & "' in '" & sett(2, 2) & "'")
        End If
        z += 1
        '34. Verwendung des primären Bildschirms
        If sett.NurPrimaer.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The primary-screen setting sits at slot 33, right after the nine external-program
            ' slots.
            tempLog.AppendLine(changedSettings.ToString & ": Verwendung des primären Bildschirms geändert von '" & tempSett(z) & "' in '" & sett.NurPrimaer.ToString & "'")
        End If
        z += 1
        '35. Speichern JPG-Qualität  
        If sett.Speichern_JPG_Qualitaet.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The JPG quality and the TIF compression (slots 34 and 35) are compared as the text
            ' of their values, so a change is reported only if that text differs.
            tempLog.AppendLine(changedSettings.ToString & ": JPG-Datenqualität geändert von '" & tempSett(z) & "' in '" & sett.Speichern_JPG_Qualitaet.ToString & "'")
        End If
        z += 1
        '36. Speichern TIF-Komprimierung  
        If sett.Speichern_TIF_Komprimierung.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": TIF-Komprimierung geändert von '" & tempSett(z) & "' in '" & sett.Speichern_TIF_Komprimierung.ToString & "'")
        End If
        z += 1
        '37. Speichern Anzeige der Icons in Dateiliste 
        If sett.Speichern_IconAnzeige.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Anzeige der Icons in Dateiliste Speichern-Dialog geändert von '" & tempSett(z) & "' in '" & sett.Speichern_IconAnzeige.ToString & "'")
        End If
        z += 1
        '38. Speichern Verzeichnis 1 zur Direktanwahl  
        If sett.Speichern_Verzeichnis(0) <> tempSett(z) Then
            ' Speichern_Verzeichnis is indexed from 0, so entries 0, 1 and 2 are directories 1, 2
            ' and 3 offered for direct selection when saving. They are read against slots 37 to 39
            ' and compared without ToString.
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Verzeichnis 1 zur Direktanwahl Speichern geändert von '" & tempSett(z) & "' in '" & sett.Speichern_Verzeichnis(0) & "'")
        End If
        z += 1
        '39. Speichern Verzeichnis 2 zur Direktanwahl  
        If sett.Speichern_Verzeichnis(1) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Verzeichnis 2 zur Direktanwahl Speichern geändert von '" & tempSett(z) & "' in '" & sett.Speichern_Verzeichnis(1) & "'")
        End If
        z += 1
        '40. Speichern Verzeichnis 3 zur Direktanwahl  
        If sett.Speichern_Verzeichnis(2) <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Verzeichnis 3 zur Direktanwahl Speichern geändert von '" & tempSett(z) & "' in '" & sett.Speichern_Verzeichnis(2) & "'")
        End If
        z += 1
        '41. Speichern Gespeicherte 'Filter'  
        If sett.Speichern_Ansicht_Filter.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Aktivierter 'Filter'  beim Speichern-Dialog geändert von '" & tempSett(z) & "' in '" & sett.Speichern_Ansicht_Filter.ToString & "'")
        End If
        z += 1
        '42. Speichern Gespeichertes 'Autoeinpassen'  
        If sett.Speichern_Ansicht_AutoZoom.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Aktiviertes 'Autoeinpassen'  beim Speichern-Dialog geändert von '" & tempSett(z) & "' in '" & sett.Speichern_Ansicht_AutoZoom.ToString & "'")
        End If
        z += 1
        '43. Speichern Gespeicherte Ansicht 'Details'  
        If sett.Speichern_Ansicht_Details.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Aktivierte Ansicht 'Details' beim Speichern-Dialog geändert von '" & tempSett(z) & "' in '" & sett.Speichern_Ansicht_Details.ToString & "'")
        End If
        z += 1
        '44. Speichern Splitter Position Speichern-Dialog- Fenster- Liste  
        If sett.Speichern_SplitterPos_ListView.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The two splitter positions of the save dialog (slots 43 and 44) are compared as text
            ' like any other number. Any movement of a splitter is therefore reported as a
            ' separate line.
            tempLog.AppendLine(changedSettings.ToString & ": Wert horizontaler Splitter beim Speichern-Dialog geändert von '" & tempSett(z) & "' in '" & sett.Speichern_SplitterPos_ListView.ToString & "'")
        End If
        z += 1
        '45. Speichern Splitter Position Speichern-Dialog- Fenster- Vorschau  
        If sett.Speichern_SplitterPos_Vorschau.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Wert Splitter zu Vorschau beim Speichern-Dialog geändert von '" & tempSett(z) & "' in '" & sett.Speichern_SplitterPos_Vorschau.ToString & "'")
        End If
        z += 1
        '46. Vorlage Speichern für Multispeichern
        If sett.Speichern_MultiVorlage.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The multi-save template text is compared as a whole string, so even a change in
            ' spacing or case is reported as a difference.
            tempLog.AppendLine(changedSettings.ToString & ": Inhalt des Vorlagentexts beim Speichern-Dialog für Multispeichern geändert von '" & tempSett(z) & "' in '" & sett.Speichern_MultiVorlage.ToString & "'")
        End If
        z += 1
        '47. Speichern Explorer automatisch öffnen
        If sett.Speichern_Explorer_AutoOeffnen.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Vorgabe ein Explorerfenster nach dem Multispeichern automatisch zu öffnen geändert von '" & tempSett(z) & "' in '" & sett.Speichern_Explorer_AutoOeffnen.ToString & "'")
        End If
        z += 1
        '48. Speichern Infofenster nach dem Multispeichern
        If sett.Speichern_Msg_AutoAnzeige.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Vorgabe ein Infofenster nach dem Multispeichern automatisch zu öffnen geändert von '" & tempSett(z) & "' in '" & sett.Speichern_Msg_AutoAnzeige.ToString & "'")
        End If
        z += 1
        '49. Symbolleiste Standard anzeigen
        If sett.SymbolleisteStandard.ToString <> tempSett(z) Then
            changedSettings += 1
            ' Visibility is checked for four toolbars (Standard, Ansicht, Grafik, Rahmen). The
            ' position block that follows also covers a fifth one, 'Mini', which has no visibility
            ' entry here.
            tempLog.AppendLine(changedSettings.ToString & ": Symbolleiste Standard anzeigen geändert von '" & tempSett(z) & "' in '" & sett.SymbolleisteStandard.ToString & "'")
        End If
        z += 1
        '50. Symbolleiste Ansicht anzeigen
        If sett.SymbolleisteAnsicht.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Symbolleiste Ansicht anzeigen geändert von '" & tempSett(z) & "' in '" & sett.SymbolleisteAnsicht.ToString & "'")
        End If
        z += 1
        '51. Symbolleiste Grafik anzeigen
        If sett.SymbolleisteGrafik.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Symbolleiste Grafik anzeigen geändert von '" & tempSett(z) & "' in '" & sett.SymbolleisteGrafik.ToString & "'")
        End If
        z += 1
        '52. Symbolleiste Rahmen anzeigen
        If sett.SymbolleisteRahmen.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Symbolleiste Auswahlrahmen anzeigen geändert von '" & tempSett(z) & "' in '" & sett.SymbolleisteRahmen.ToString & "'")
        End If
        z += 1
        '53. Position Symbolleiste Standard X
        If sett.Symbolleiste_Position(0, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            ' Symbolleiste_Position is a two-index table. The first index is the toolbar (0
            ' Standard, 1 Ansicht, 2 Grafik, 3 Rahmen, 4 Mini) and the second is the value (0 X, 1
            ' Y, 2 docking area). Its fifteen values occupy slots 52 to 66 in exactly this
            ' row-by-row order.
            tempLog.AppendLine(changedSettings.ToString & ": X-Position Symbolleiste Standard geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(0, 0).ToString & "'")
        End If
        z += 1
        '54. Position Symbolleiste Standard Y
        If sett.Symbolleiste_Position(0, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Y-Position Symbolleiste Standard geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(0, 1).ToString & "'")
        End If
        z += 1
        '55. Position Symbolleiste Standard Bereich
        If sett.Symbolleiste_Position(0, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            ' The docking area is a code that the message spells out, so a change from '0' to '2'
            ' reads as a move from the top edge to the left edge.
            tempLog.AppendLine(changedSettings.ToString & ": Bereich-Position Symbolleiste Standard geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(0, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        z += 1
        '56. Position Symbolleiste Ansicht X
        If sett.Symbolleiste_Position(1, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": X-Position Symbolleiste Ansicht geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(1, 0).ToString & "'")
        End If
        z += 1
        '57. Position Symbolleiste Ansicht Y
        If sett.Symbolleiste_Position(1, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Y-Position Symbolleiste Ansicht geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(1, 1).ToString & "'")
        End If
        z += 1
        '58. Position Symbolleiste Ansicht Bereich
        If sett.Symbolleiste_Position(1, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Bereich-Position Symbolleiste Ansicht geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(1, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        z += 1
        '59. Position Symbolleiste Grafik X
        If sett.Symbolleiste_Position(2, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": X-Position Symbolleiste Grafik geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(2, 0).ToString & "'")
        End If
        z += 1
        '60. Position Symbolleiste Grafik Y
        If sett.Symbolleiste_Position(2, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Y-Position Symbolleiste Grafik geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(2, 1).ToString & "'")
        End If
        z += 1
        '61. Position Symbolleiste Grafik Bereich
        If sett.Symbolleiste_Position(2, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Bereich-Position Symbolleiste Grafik geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(2, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        z += 1
        '62. Position Symbolleiste Rahmen X
        If sett.Symbolleiste_Position(3, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": X-Position Symbolleiste Rahmen geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(3, 0).ToString & "'")
        End If
        z += 1
        '63. Position Symbolleiste Rahmen Y
        If sett.Symbolleiste_Position(3, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Y-Position Symbolleiste Rahmen geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(3, 1).ToString & "'")
        End If
        z += 1
        '64. Position Symbolleiste Rahmen Bereich
        If sett.Symbolleiste_Position(3, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Bereich-Position Symbolleiste Rahmen geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(3, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        z += 1
        '65. Position Symbolleiste Mini X
        If sett.Symbolleiste_Position(4, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            ' Row 4 of the position table is the 'Mini' toolbar; its three values end the position
            ' block at slot 66.
            tempLog.AppendLine(changedSettings.ToString & ": X-Position Symbolleiste Mini geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(4, 0).ToString & "'")
        End If
        z += 1
        '66. Position Symbolleiste Mini Y
        If sett.Symbolleiste_Position(4, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Y-Position Symbolleiste Mini geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(4, 1).ToString & "'")
        End If
        z += 1
        '67. Position Symbolleiste Mini Bereich
        If sett.Symbolleiste_Position(4, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Bereich-Position Symbolleiste Mini geändert von '" & tempSett(z) & "' in '" & sett.Symbolleiste_Position(4, 2).ToString & "' (0=oben, 1=unten, 2=links, 3=rechts)")
        End If
        z += 1
        '68. Art des Screenshots
        If sett.ScreenshotArt <> tempSett(z) Then
            changedSettings += 1
            ' The screenshot type is compared and logged without ToString, unlike the neighbouring
            ' options.
            tempLog.AppendLine(changedSettings.ToString & ": Art des Screenshots geändert von '" & tempSett(z) & "' in '" & sett.ScreenshotArt & "'")
        End If
        z += 1
        '69. Anzeige Minimieren
        If sett.Anzeige_Minimieren.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Anzeige Minimieren geändert von '" & tempSett(z) & "' in '" & sett.Anzeige_Minimieren.ToString & "'")
        End If
        z += 1
        '70. Anzeige Direkt
        If sett.Anzeige_ElementScreenshot.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The option shown as 'Element' screenshot display is stored in
            ' Anzeige_ElementScreenshot and read from slot 69.
            tempLog.AppendLine(changedSettings.ToString & ": Anzeige der Screenshotart 'Element' geändert von '" & tempSett(z) & "' in '" & sett.Anzeige_ElementScreenshot.ToString & "'")
        End If
        z += 1
        '71. Aktualisierungsrate
        If sett.Aktualisierungsrate.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The refresh rate for the area screenshot is a value in milliseconds, read from slot
            ' 70.
            tempLog.AppendLine(changedSettings.ToString & ": Aktualisierungsrate in ms bei Screenshotart 'Bereich' geändert von 'geändert von '" & tempSett(z) & "' in '" & sett.Aktualisierungsrate.ToString & "'")
        End If
        z += 1
        '72. Cursor bei Screenshot integrieren
        If sett.CursorJaNein.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Cursor bei Screenshot integrieren geändert von '" & tempSett(z) & "' in '" & sett.CursorJaNein.ToString & "'")
        End If
        z += 1
        '73. Countdownanzeige bei Screenshot
        If sett.CountDownJaNein.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Countdownanzeige bei Screenshot geändert von '" & tempSett(z) & "' in '" & sett.CountDownJaNein.ToString & "'")
        End If
        z += 1
        '74. Countdown-Zeit bei Screenshot
        If sett.CountDownZeit.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The countdown flag, countdown time and countdown display occupy slots 72 to 74 in
            ' that order.
            tempLog.AppendLine(changedSettings.ToString & ": Countdown-Zeit bei Screenshot geändert von '" & tempSett(z) & "' in '" & sett.CountDownZeit.ToString & "'")
        End If
        z += 1
        '75. Countdown-Anzeige bei Screenshot
        If sett.CountDownAnzeige.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Countdown-Anzeige bei Screenshot geändert von '" & tempSett(z) & "' in '" & sett.CountDownAnzeige.ToString & "'")
        End If
        z += 1
        '76. Screenshot automatisch in die Zwischenablage kopieren
        If sett.AutoKopie.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Screenshot automatisch in die Zwischenablage kopieren geändert von '" & tempSett(z) & "' in '" & sett.AutoKopie.ToString & "'")
        End If
        z += 1
        '77. Bearbeitungsergebnis automatisch in neues Register überführen
        If sett.AutoRegister.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Bearbeitungsergebnis  automatisch in neues Register überführen geändert von '" & tempSett(z) & "' in '" & sett.AutoRegister.ToString & "'")
        End If
        z += 1
        '78. Nach Screenshot automatisch den Speichern-Dialog öffnen
        If sett.AutoSpeichernDialog.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Nach Screenshot automatisch den Speichern-Dialog öffnen geändert von '" & tempSett(z) & "' in '" & sett.AutoSpeichernDialog.ToString & "'")
        End If
        z += 1
        '79. Festlegung ob ,0
        If sett.HotKey(0, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            ' HotKey is a table with one row per screenshot type (0 screen, 1 window, 2 element, 3
            ' area, as the messages name them). It has five columns: 0 whether a key combination
            ' is used, 1 Alt, 2 Ctrl, 3 Shift, 4 the key itself. The twenty values use slots 78 to
            ' 97, row by row.
            tempLog.AppendLine(changedSettings.ToString & ": Festlegung, ob für den Bildschirm-Screenshot eine Tastenkombination verwendet werden soll, geändert von '" & tempSett(z) & "' in '" & sett.HotKey(0, 0).ToString & "'")
        End If
        z += 1
        '80. Festlegung Hotkey1
        If sett.HotKey(0, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [ALT] für den Bildschirm-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(0, 1).ToString & "'")
        End If
        z += 1
        '81. Festlegung Hotkey2
        If sett.HotKey(0, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [STRG]für den Bildschirm-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(0, 2).ToString & "'")
        End If
        z += 1
        '82. Festlegung Hotkey3
        If sett.HotKey(0, 3).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [UMSCH] für den Bildschirm-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(0, 3).ToString & "'")
        End If
        z += 1
        '83. Festlegung Hotkey4
        If sett.HotKey(0, 4).ToString <> tempSett(z) Then
            changedSettings += 1
            ' Column 4 holds the key itself and is logged with whatever text its ToString
            ' produces.
            tempLog.AppendLine(changedSettings.ToString & ": Taste für den Bildschirm-Screenshot geändert von '" & tempSett(z) & "' in '" & sett.HotKey(0, 4).ToString & "'")
        End If
        z += 1
        '84. Festlegung HotKey2 ob 
        If sett.HotKey(1, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            ' Row 1 starts here with the same five columns for the window screenshot, at slots 83
            ' to 87.
            tempLog.AppendLine(changedSettings.ToString & ": Festlegung, ob für den Fenster-Screenshoteine Tastenkombination verwendet werden soll, geändert von '" & tempSett(z) & "' in '" & sett.HotKey(1, 0).ToString & "'")
        End If
        z += 1
        '85. Festlegung Hotkey1
        If sett.HotKey(1, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [ALT] für den Fenster-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(1, 1).ToString & "'")
        End If
        z += 1
        '86. Festlegung Hotkey2
        If sett.HotKey(1, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [STRG] für den Fenster-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(1, 2).ToString & "'")
        End If
        z += 1
        '87. Festlegung Hotkey3
        If sett.HotKey(1, 3).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [UMSCH] für den Fenster-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(1, 3).ToString & "'")
        End If
        z += 1
        '88. Festlegung Hotkey4
        If sett.HotKey(1, 4).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste für den Fenster-Screenshot geändert von '" & tempSett(z) & "' in '" & sett.HotKey(1, 4).ToString & "'")
        End If
        z += 1
        '89. Festlegung HotKey3 ob 
        If sett.HotKey(2, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            ' Row 2 covers the element screenshot at slots 88 to 92; row 3, for the area
            ' screenshot, follows at slots 93 to 97.
            tempLog.AppendLine(changedSettings.ToString & ": Festlegung, ob für den Element- Screenshot eine Tastenkombination verwendet werden soll, geändert von '" & tempSett(z) & "' in '" & sett.HotKey(2, 0).ToString & "'")
        End If
        z += 1
        '90. Festlegung Hotkey1
        If sett.HotKey(2, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [ALT] für den Element-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(2, 1).ToString & "'")
        End If
        z += 1
        '91. Festlegung Hotkey2
        If sett.HotKey(2, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [STRG] für den Element-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(2, 2).ToString & "'")
        End If
        z += 1
        '92. Festlegung Hotkey3
        If sett.HotKey(2, 3).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [UMSCH] für den Element-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(2, 3).ToString & "'")
        End If
        z += 1
        '93. Festlegung Hotkey4
        If sett.HotKey(2, 4).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste für den Element-Screenshot geändert von '" & tempSett(z) & "' in '" & sett.HotKey(2, 4).ToString & "'")
        End If
        z += 1
        '94. Festlegung HotKey4 ob 
        If sett.HotKey(3, 0).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Festlegung, ob für denBereichs-Screenshot eine Tastenkombination verwendet werden soll, geändert von '" & tempSett(z) & "' in '" & sett.HotKey(3, 0).ToString & "'")
        End If
        z += 1
        '95. Festlegung Hotkey1
        If sett.HotKey(3, 1).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [ALT] für den Bereichs-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(3, 1).ToString & "'")
        End If
        z += 1
        '96. Festlegung Hotkey2
        If sett.HotKey(3, 2).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [STRG] für den Bereichs- Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(3, 2).ToString & "'")
        End If
        z += 1
        '97. Festlegung Hotkey3
        If sett.HotKey(3, 3).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste [UMSCH] für den Bereichs-Screenshot zu verwenden geändert von '" & tempSett(z) & "' in '" & sett.HotKey(3, 3).ToString & "'")
        End If
        z += 1
        '98. Festlegung Hotkey4
        If sett.HotKey(3, 4).ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Taste für den Bereichs-Screenshot geändert von '" & tempSett(z) & "' in '" & sett.HotKey(3, 4).ToString & "'")
        End If
        z += 1
        '99. Grafik-Optionen beim Speichern anzeigen
        If sett.SpeicherOptionenAnzeigen.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The option to show the graphic options when saving follows the hotkey table at slot
            ' 98.
            tempLog.AppendLine(changedSettings.ToString & ": Grafik-Optionen beim Speichern anzeigen geändert von '" & tempSett(z) & "' in '" & sett.SpeicherOptionenAnzeigen.ToString & "'")
        End If
        z += 1
        '100. Programm beim Starten automatisch minimieren
        If sett.AutoMinimierung.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Programm beim Starten automatisch minimieren geändert von '" & tempSett(z) & "' in '" & sett.AutoMinimierung.ToString & "'")
        End If
        z += 1
        '101. Linker Seitenrand beim Drucken 
        If sett.SeitenrandLinks.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The four print margins start at slot 100 with the left margin, followed by right,
            ' top and bottom.
            tempLog.AppendLine(changedSettings.ToString & ": Linker Seitenrand beim Drucken geändert von '" & tempSett(z) & "' in '" & sett.SeitenrandLinks.ToString & "'")
        End If
        z += 1
        '102. Rechter Seitenrand beim Drucken 
        If sett.SeitenrandRechts.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Rechter Seitenrand beim Drucken geändert von '" & tempSett(z) & "' in '" & sett.SeitenrandRechts.ToString & "'")
        End If
        z += 1
        '103. Oberer Seitenrand beim Drucken 
        If sett.SeitenrandOben.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Oberer Seitenrand beim Drucken geändert von '" & tempSett(z) & "' in '" & sett.SeitenrandOben.ToString & "'")
        End If
        z += 1
        '101. Unterer Seitenrand beim Drucken 
        If sett.SeitenrandUnten.ToString <> tempSett(z) Then
            ' From this check on, the numbers in the labels repeat (101, 102 and 103 appear a
            ' second time) and no longer match the position. This check on the bottom margin reads
            ' slot 103, and the real position stays ahead of the labels down to the end of the
            ' list.
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Unterer Seitenrand beim Drucken geändert von '" & tempSett(z) & "' in '" & sett.SeitenrandUnten.ToString & "'")
        End If
        z += 1
        '102. Horizontale Seitenausrichtung beim Drucken 
        If sett.DruckAusrichtungHorizontal.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The horizontal and vertical print alignment use slots 104 and 105.
            tempLog.AppendLine(changedSettings.ToString & ": Horizontale Seitenausrichtung beim Drucken geändert von '" & tempSett(z) & "' in '" & sett.DruckAusrichtungHorizontal.ToString & "'")
        End If
        z += 1
        '101. Vertikale Seitenausrichtung beim Drucken 
        If sett.DruckAusrichtungVertikal.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Vertikale Seitenausrichtung beim Drucken geändert von '" & tempSett(z) & "' in '" & sett.DruckAusrichtungVertikal.ToString & "'")
        End If
        z += 1
        '102. Anzahl Undo-Schritte 
        If sett.UndoAnzahl.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The number of undo steps reads slot 106.
            tempLog.AppendLine(changedSettings.ToString & ": Anzahl Undo-Schritte geändert von '" & tempSett(z) & "' in '" & sett.UndoAnzahl.ToString & "'")
        End If
        z += 1
        '103. Fensterart bei Programmstart
        If sett.FensterProg_Art <> tempSett(z) Then
            ' The window mode at program start is compared without ToString but logged with it,
            ' and it reads slot 107.
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Fensterart bei Programmstart geändert von '" & tempSett(z) & "' in '" & sett.FensterProg_Art.ToString & "'")
        End If
        z += 1
        '104. Fensterposition Programmstart oben
        If sett.FensterProgPosition_Oben.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The main window's top, left, width and height at start use slots 108 to 111.
            tempLog.AppendLine(changedSettings.ToString & ": Fensterposition (Programm) oben geändert von '" & tempSett(z) & "' in '" & sett.FensterProgPosition_Oben.ToString & "'")
        End If
        z += 1
        '105. Fensterposition Programmstart links
        If sett.FensterProgPosition_Links.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Fensterposition (Programm) links geändert von '" & tempSett(z) & "' in '" & sett.FensterProgPosition_Links.ToString & "'")
        End If
        z += 1
        '106. Fensterbreite bei Programmstart
        If sett.FensterProg_Breite.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Fensterbreite (Programm) geändert von '" & tempSett(z) & "' in '" & sett.FensterProg_Breite.ToString & "'")
        End If
        z += 1
        '107. Fensterhoehe bei Programmstart
        If sett.FensterProg_Hoehe.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Fensterhöhe (Programm) geändert von '" & tempSett(z) & "' in '" & sett.FensterProg_Hoehe.ToString & "'")
        End If
        z += 1
        '108. Fensterposition Speichern oben
        If sett.FensterSavePosition_Oben.ToString <> tempSett(z) Then
            changedSettings += 1
            ' The save dialog window's top, left, width and height use slots 112 to 115.
            tempLog.AppendLine(changedSettings.ToString & ": Fensterposition (Speichern) oben geändert von '" & tempSett(z) & "' in '" & sett.FensterSavePosition_Oben.ToString & "'")
        End If
        z += 1
        '109. Fensterposition Speichern links
        If sett.FensterSavePosition_Links.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Fensterposition (Speichern) links geändert von '" & tempSett(z) & "' in '" & sett.FensterSavePosition_Links.ToString & "'")
        End If
        z += 1
        '110. Fensterbreite Speichern
        If sett.FensterSave_Breite.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Fensterbreite (Speichern) geändert von '" & tempSett(z) & "' in '" & sett.FensterSave_Breite.ToString & "'")
        End If
        z += 1
        '111. Fensterhoehe Speichern
        If sett.FensterSave_Hoehe.ToString <> tempSett(z) Then
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Fensterhöhe (Speichern) geändert von '" & tempSett(z) & "' in '" & sett.FensterSave_Hoehe.ToString & "'")
        End If
        z += 1
        '112. Speichern Einstellungen Risslinie
        If sett.RissEinstSpeichern.ToString <> tempSett(z) Then
            changedSettings += 1
            ' RissEinstSpeichern sits at slot 116, and its current value decides whether the five
            ' tear-line values after it are examined at all.
            tempLog.AppendLine(changedSettings.ToString & ": Speichern Einstellungen Risslinie geändert von '" & tempSett(z) & "' in '" & sett.RissEinstSpeichern.ToString & "'")
        End If
        ' The tear-line values are checked only while RissEinstSpeichern is currently True. When
        ' it is False, slots 117 to 121 are not read and differences in them are not reported.
        ' Because they are the last option entries, skipping them does not move any other
        ' comparison.
        If sett.RissEinstSpeichern Then
            ' z is advanced inside the If. When the block is skipped, z stays at 116, which has no
            ' effect because nothing after the block uses z.
            z += 1
            '113. Auswahl d.h. Art der Risslinie
            If sett.RissLinieAuswahl.ToString <> tempSett(z) Then
                changedSettings += 1
                tempLog.AppendLine(changedSettings.ToString & ": Auswahl d.h. Art der Risslinie geändert von '" & tempSett(z) & "' in '" & sett.RissLinieAuswahl.ToString & "'")
            End If
            z += 1
            '114. Dicke der Risslinie
            If sett.RissLinieDicke.ToString <> tempSett(z) Then
                changedSettings += 1
                tempLog.AppendLine(changedSettings.ToString & ": Dicke der Risslinie geändert von '" & tempSett(z) & "' in '" & sett.RissLinieDicke.ToString & "'")
            End If
            z += 1
            '115. Groesse zw. Risslinien
            If sett.RissBereichGroesse.ToString <> tempSett(z) Then
                changedSettings += 1
                tempLog.AppendLine(changedSettings.ToString & ": Groesse des Bereichs zwischen Risslinien geändert von '" & tempSett(z) & "' in '" & sett.RissBereichGroesse.ToString & "'")
            End If
            z += 1
            '116. Farbe zw. Risslinien
            If sett.RissLinieFarbe.ToArgb.ToString <> tempSett(z) Then
                changedSettings += 1
                ' The old value shown is the stored ARGB integer text, while the new value is the
                ' text of Color.ToString, so the two sides of this line differ in form.
                tempLog.AppendLine(changedSettings.ToString & ": Farbe der Risslinie geändert von '" & tempSett(z) & "' in '" & sett.RissLinieFarbe.ToString & "'")
            End If
            z += 1
            '117. Fuellfarbe Bereich zw. Risslinien
            If sett.RissLinieFuell.ToArgb.ToString <> tempSett(z) Then
                changedSettings += 1
                ' The fill color is compared the same way as the line color, using ARGB text for
                ' the test and Color.ToString for the new value in the log.
                tempLog.AppendLine(changedSettings.ToString & ": Fuellfarbe des Bereichs zwischen Risslinien geändert von '" & tempSett(z) & "' in '" & sett.RissLinieFuell.ToString & "'")
            End If
        End If

        'Änderungen bei den Favoriten ?
        veraendert = False
        ' Favorites are compared in two stages. A different count alone reports a change and sets
        ' veraendert, which skips the item-by-item check. For example, 5 current favorites against
        ' 4 stored gives one line with 4 as the old count and 5 as the new one.
        If arrFavAlle.Count <> tempSettFav.Count Then
            veraendert = True
            changedSettings += 1
            tempLog.AppendLine(changedSettings.ToString & ": Anzahl Favoriten geändert von '" & tempSettFav.Count.ToString & "' in '" & arrFavAlle.Count.ToString & "'")
        End If
        ' The item check runs only when the counts match and are above zero, so two empty lists
        ' add nothing. Because the counts are equal here, indexing tempSettFav with the same i
        ' stays within its range.
        If arrFavAlle.Count > 0 And veraendert = False Then
            For i = 0 To arrFavAlle.Count - 1
                ' Items are compared by position through their ToString text, so the same
                ' favorites in a different order also count as changed.
                If arrFavAlle.Item(i).ToString <> tempSettFav.Item(i).ToString Then
                    changedSettings += 1
                    tempLog.AppendLine(changedSettings.ToString & ": Favoriten geändert")
                    ' Leaving the loop at the first mismatch means the favorite items add at most
                    ' one line, however many entries differ. For example, stored A, B, C against
                    ' current A, X, Y stops at index 1 with a single line.
                    Exit For
                End If
            Next i
        End If

        ' The dialog appears only if at least one option or favorite line was written. Otherwise
        ' the function ends with True and nothing is saved.
        If changedSettings > 0 Then
            OptiForm = New frm_AendSp
            ' The dialog receives the whole numbered log as the content of its txt_Aenderungen
            ' text box.
            OptiForm.txt_Aenderungen.Text = tempLog.ToString
            ' New DialogResult gives the default value None, which the next line replaces with the
            ' dialog's answer.
            antwort = New DialogResult
            ' ShowDialog blocks until frm_AendSp closes and returns its DialogResult, which
            ' decides between saving, cancelling and doing nothing.
            antwort = OptiForm.ShowDialog
            ' Yes builds the settings file path and saves. No, or any result other than Yes and
            ' Cancel, falls through and leaves the result True without saving.
            If antwort = DialogResult.Yes Then
                ' settPfad is joined directly to the file name, so it must end with a path
                ' separator. A settPfad of "C:\Daten\" gives "C:\Daten\JaldaVoSettings.xml",
                ' while "C:\Daten" would give "C:\DatenJaldaVoSettings.xml".
                pfad = settPfad & "JaldaVoSettings.xml"
                ' Saving writes the current sett values, the same ones listed as new values in the
                ' dialog, to the file named in pfad.
                optionenSpeichern(pfad, True)
            ElseIf antwort = DialogResult.Cancel Then
                ' Cancel is the one answer that changes the result to False, and nothing is saved
                ' on this path.
                SettingsBeiProgrammendePruefen = False
            End If
        End If
    End Function
End Class
