' Reads an XML options file and copies every recognized option into the form's shared settings
' object sett and its favorites lists. XmlReader walks the file node by node. Comment nodes are
' checked for the program version the file was written with and for an 'Erstellt' note. Element
' nodes are matched by name, and their text is converted to Boolean, Int16, Single, Color or kept
' as a string. Values are applied as soon as they are read, so the first failing conversion stops
' the loop and leaves everything read before it in place. The caller learns the outcome from the
' returned flag and the two ByRef results.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.IO, System.IO.Compression
Imports System.Xml
Imports System.Windows.Forms

Imports QuantizerNET

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form


#Region "<<< Funktionen: Optionen, ExternalPrograms, FileHist >>>"

    ''' <summary>
    ''' Returns True unless an exception occurs while nodes are read. info is written only when the
    ''' file's version differs from the running version or is missing, and anz gets the number of
    ''' recognized option elements. sett's arrays must already exist with at least these bounds:
    ''' ExtProg 3x3, Symbolleiste_Position 5x3, HotKey 4x5 and Speichern_Verzeichnis 3. arrFavAlle
    ''' and tempSettFav must already be created, otherwise the assignments below throw and end the
    ''' read.
    ''' </summary>
    Private Function optionenLesen(ByVal pfad As String, ByRef info As String, ByRef anz As Integer) As Boolean

        ' Stays True unless the Catch runs, and becomes the return value.
        Dim resultat As Boolean = True
        Dim eigName As String = ""
        Dim einString As String = ""
        Dim Kommentar As String = ""
        Dim ProgVers As String = ""
        ' InfoProgVers stays empty while the file's version matches the running one, and that
        ' emptiness is what later decides whether info is touched at all.
        Dim InfoProgVers As String = ""
        Dim InfoString As String = ""
        ' Counts each recognized element once per occurrence, repeats included, and is handed back
        ' through anz even after a failure.
        Dim AnzStandard As Integer = 0

        Dim einstXmlEinstellungen As XmlReaderSettings

        einstXmlEinstellungen = New XmlReaderSettings
        ' No whitespace nodes are produced. End tags, the declaration and other node types still
        ' arrive but fall through the Select without effect.
        einstXmlEinstellungen.IgnoreWhitespace = True

        ' The file is opened here, outside the Try. A missing or unreadable path therefore throws
        ' straight to the caller instead of showing the warning below.
        Using reader As XmlReader = XmlReader.Create(pfad, einstXmlEinstellungen)
            Try

                ' Nodes are visited in document order. Each matched element's value is consumed by
                ' ReadString inside the loop, so each option is applied once, when its start tag
                ' is reached.
                While reader.Read()

                    Select Case reader.NodeType

                        Case XmlNodeType.Comment                ' Kommentar auslesen und Programm-Version abgleichen
                            Kommentar = reader.Value.ToString
                            ' The version is taken as the last space-separated word of the
                            ' comment. For a comment text 'Programmversion: X', this points at the
                            ' space before X. If the comment text ends with a space, the cut below
                            ' yields an empty string and the 'not found' branch runs. With no
                            ' space at all the index is -1, and Substring throws into the Catch.
                            Dim letzte As Integer = Kommentar.LastIndexOf(" ")
                            If Kommentar.Contains("Programmversion:") Then      'Programmversion prüfen (wichtig bei Neueinlesen von anderem PC)
                                ' Substring keeps the leading space itself, and Trim removes it.
                                ProgVers = Kommentar.Substring(letzte).Trim
                                ' This is an exact string comparison with the running assembly
                                ' version's text. Any difference in form, such as fewer version
                                ' parts in the file, counts as a mismatch and produces the notice.
                                If ProgVers <> "" AndAlso ProgVers <> My.Application.Info.Version.ToString Then
                                    InfoProgVers = "- Programmversion laut Datei: " & ProgVers & vbCrLf & "- Aktuelle Version 'JaldaVo.exe': " & My.Application.Info.Version.ToString
                                ElseIf ProgVers = "" Then
                                    ' An empty version text is also reported, so info is still
                                    ' filled for that file.
                                    InfoProgVers = "- Programmversion laut Datei: >> nicht gefunden >>"
                                End If
                            Else
                                ' Only comments without the version marker reach here. If several
                                ' contain 'Erstellt', the last one read is kept.
                                If Kommentar.Contains("Erstellt") Then     'Infotext mit Datum/Uhrzeit für Protokoll übernehmen
                                    InfoString = Kommentar
                                End If
                            End If

                        Case XmlNodeType.Element                ' Elemente und Attribute der Optionen auslesen

                            ' The name is stored before its value is converted, so the warning in
                            ' the Catch names the element whose value failed.
                            eigName = reader.Name

                            ' Standard
                            If eigName = "StandardDateiformat" Then
                                ' String options are stored exactly as read, and an empty element
                                ' becomes an empty string. No check against allowed values happens
                                ' here.
                                sett.Dateiformat = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "StandardDateiformatSpeichern" Then
                                ' Convert.ToBoolean accepts only 'True' or 'False', in any letter
                                ' case. Text such as '1' or an empty element throws
                                ' FormatException, which ends the whole read in the Catch.
                                sett.DateiformatSpeichern = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "StandardVerzeichnis" Then
                                sett.StandardVerzeichnis = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "StandardVerzeichnisSpeichern" Then
                                sett.StandardVerzeichnisSpeichern = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "EinstellungenAutoSpeichern" Then
                                sett.EinstellungenAutoSpeichern = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "AbfrageUngespeicherteGrafiken" Then
                                sett.Abfrage_ungespeicherteGrafiken = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                                ' Einstellungen > Ansicht
                            ElseIf eigName = "ZoomOptimal" Then
                                sett.ZoomOptimal = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "ZoomOptimal_bis100" Then
                                sett.ZoomOptimal_bis100 = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "ZoomFensterVariabel" Then
                                sett.ZoomFensterVariabel = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "Lupe" Then
                                sett.Lupe = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "CursorAnzeige" Then
                                sett.CursorAnzeige = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "FadenkreuzFarbe" Then
                                ' Colors are stored as the signed 32-bit ARGB integer. TryParse
                                ' lets a bad value fall back to a default instead of aborting the
                                ' read.
                                Dim zw As String = reader.ReadString
                                Dim zw2 As Integer = 0
                                If Integer.TryParse(zw, zw2) = True Then
                                    ' For example, -65536 is 0xFFFF0000: alpha FF and red FF,
                                    ' which gives opaque red. A value of 0 gives fully transparent
                                    ' black.
                                    sett.FadenkreuzFarbe = Color.FromArgb(zw2)
                                Else
                                    ' Text that is not an integer, such as a color name, lands
                                    ' here. Each color option has its own fallback: gray, red,
                                    ' white or black.
                                    sett.FadenkreuzFarbe = Color.Gray
                                End If
                                AnzStandard += 1

                            ElseIf eigName = "RahmenFarbe" Then
                                Dim zw As String = reader.ReadString
                                Dim zw2 As Integer = 0
                                If Integer.TryParse(zw, zw2) = True Then
                                    sett.RahmenFarbe = Color.FromArgb(zw2)
                                Else
                                    sett.RahmenFarbe = Color.Red
                                End If
                                AnzStandard += 1

                            ElseIf eigName = "RahmenTransparent" Then
                                sett.RahmenTransparent = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RahmenOhneLinien" Then
                                sett.RahmenAusschnittOhneLinien = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "GitterAuto" Then
                                sett.GitterAuto = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "GitterProzent" Then
                                ' Convert.ToInt16 throws on empty text and on values outside
                                ' -32768..32767. A value such as '40000' raises OverflowException
                                ' and aborts the read at this element.
                                sett.GitterProzent = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "GitterFarbe" Then
                                Dim zw As String = reader.ReadString
                                Dim zw2 As Integer = 0
                                If Integer.TryParse(zw, zw2) = True Then
                                    sett.GitterFarbe = Color.FromArgb(zw2)
                                Else
                                    sett.GitterFarbe = Color.Gray
                                End If
                                AnzStandard += 1

                            ElseIf eigName = "MagnetBereich" Then
                                ' Like every Int16 option, no range check is made beyond what
                                ' Int16 itself allows.
                                sett.Magnetbereich = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "MagnetMax2Pt" Then
                                sett.MagnetMax_2terPunkt = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RegisterVorschau" Then
                                sett.RegVorschau = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RegisterVorschBreite" Then
                                sett.RegVorschBreite = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RegisterVorschHoehe" Then
                                sett.RegVorschHoehe = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RegisterVorschFarbe" Then
                                Dim zw As String = reader.ReadString
                                Dim zw2 As Integer = 0
                                If Integer.TryParse(zw, zw2) = True Then
                                    sett.RegVorschFarbe = Color.FromArgb(zw2)
                                Else
                                    sett.RegVorschFarbe = Color.White
                                End If
                                AnzStandard += 1

                            ElseIf eigName = "RegisterVorschUnten" Then
                                sett.RegVorschUnten = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                                ' externe Programme

                            ElseIf eigName = "ExternesProgramm1_Pfad" Then
                                ' The row is the program number minus one. Column 0 takes the
                                ' _Pfad text, 1 the _Bez text and 2 the _Param text.
                                sett.ExtProg(0, 0) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "ExternesProgramm1_Bez" Then
                                sett.ExtProg(0, 1) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "ExternesProgramm1_Param" Then
                                sett.ExtProg(0, 2) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "ExternesProgramm2_Pfad" Then
                                sett.ExtProg(1, 0) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "ExternesProgramm2_Bez" Then
                                sett.ExtProg(1, 1) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "ExternesProgramm2_Param" Then
                                sett.ExtProg(1, 2) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "ExternesProgramm3_Pfad" Then
                                sett.ExtProg(2, 0) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "ExternesProgramm3_Bez" Then
                                sett.ExtProg(2, 1) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "ExternesProgramm3_Param" Then
                                sett.ExtProg(2, 2) = reader.ReadString
                                AnzStandard += 1

                                ' Speichern

                            ElseIf eigName = "NurPrimaer" Then
                                sett.NurPrimaer = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "JPGQualitaet" Then
                                sett.Speichern_JPG_Qualitaet = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "TIFKomprimierung" Then
                                sett.Speichern_TIF_Komprimierung = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "IconAnzeige" Then
                                sett.Speichern_IconAnzeige = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "Verzeichnis1" Then
                                ' Verzeichnis1 to Verzeichnis3 map to indexes 0 to 2.
                                sett.Speichern_Verzeichnis(0) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "Verzeichnis2" Then
                                sett.Speichern_Verzeichnis(1) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "Verzeichnis3" Then
                                sett.Speichern_Verzeichnis(2) = reader.ReadString
                                AnzStandard += 1

                                ' Speichern - Multi-Funktionen

                            ElseIf eigName = "SpeichernAnsFilter" Then
                                sett.Speichern_Ansicht_Filter = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SpeichernAnsAutoZoom" Then
                                sett.Speichern_Ansicht_AutoZoom = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SpeichernAnsDetails" Then
                                sett.Speichern_Ansicht_Details = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SplitterHorizontal" Then
                                ' Splitter positions are read like the other Int16 values, so a
                                ' stored position above 32767 aborts the read.
                                sett.Speichern_SplitterPos_ListView = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SplitterVorschau" Then
                                sett.Speichern_SplitterPos_Vorschau = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "Speichern_MultiVorlage" Then
                                sett.Speichern_MultiVorlage = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "Speichern_MultiExplorerAutoOpen" Then
                                sett.Speichern_Explorer_AutoOeffnen = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "Speichern_MultiMsgShow" Then
                                sett.Speichern_Msg_AutoAnzeige = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SymbolleisteStandard" Then
                                sett.SymbolleisteStandard = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SymbolleisteAnsicht" Then
                                sett.SymbolleisteAnsicht = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SymbolleisteGrafik" Then
                                sett.SymbolleisteGrafik = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SymbolleisteRahmen" Then
                                sett.SymbolleisteRahmen = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteStandard_X" Then
                                ' Symbolleiste_Position rows 0 to 4 follow the element names
                                ' Standard, Ansicht, Grafik, Rahmen and Mini. Columns 0, 1 and 2
                                ' take _X, _Y and _Bereich.
                                sett.Symbolleiste_Position(0, 0) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteStandard_Y" Then
                                sett.Symbolleiste_Position(0, 1) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteStandard_Bereich" Then
                                sett.Symbolleiste_Position(0, 2) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteAnsicht_X" Then
                                sett.Symbolleiste_Position(1, 0) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteAnsicht_Y" Then
                                sett.Symbolleiste_Position(1, 1) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteAnsicht_Bereich" Then
                                sett.Symbolleiste_Position(1, 2) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteGrafik_X" Then
                                sett.Symbolleiste_Position(2, 0) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteGrafik_Y" Then
                                sett.Symbolleiste_Position(2, 1) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteGrafik_Bereich" Then
                                sett.Symbolleiste_Position(2, 2) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteRahmen_X" Then
                                sett.Symbolleiste_Position(3, 0) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteRahmen_Y" Then
                                sett.Symbolleiste_Position(3, 1) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteRahmen_Bereich" Then
                                sett.Symbolleiste_Position(3, 2) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteMini_X" Then
                                sett.Symbolleiste_Position(4, 0) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteMini_Y" Then
                                sett.Symbolleiste_Position(4, 1) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "PosSymbolleisteMini_Bereich" Then
                                sett.Symbolleiste_Position(4, 2) = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                                ' Funktionsumschaltungen

                            ElseIf eigName = "ScreenshotArt" Then
                                ' Stored as text. Which screenshot modes are valid is not checked
                                ' here.
                                sett.ScreenshotArt = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "AnzeigeMinimieren" Then
                                sett.Anzeige_Minimieren = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "AnzeigeScreenshotArtElement" Then
                                sett.Anzeige_ElementScreenshot = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                                ' Timer
                            ElseIf eigName = "Aktualisierungsrate" Then
                                ' Read as Int16 like the other numeric options. A zero or negative
                                ' rate is accepted here unchanged.
                                sett.Aktualisierungsrate = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1


                                ' weitere (nicht sichtbare) Optionen  

                            ElseIf eigName = "EinstCursor" Then
                                sett.CursorJaNein = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "EinstCountdown" Then
                                sett.CountDownJaNein = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "EinstCountdownZeit" Then
                                sett.CountDownZeit = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "EinstCountdownAnzeige" Then
                                sett.CountDownAnzeige = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "EinstCountdownAbblendZeit" Then
                                ' Convert.ToSingle uses the current culture. Under a culture with
                                ' a decimal comma, '0,5' is one half. Under a culture with a
                                ' decimal point, the comma is read as a group separator and the
                                ' same text gives 5.
                                sett.CountDownAbblendzeit = Convert.ToSingle(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "AutoKopie" Then
                                sett.AutoKopie = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "AutoRegister" Then
                                sett.AutoRegister = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "AutoSpeichernDialog" Then
                                sett.AutoSpeichernDialog = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyDesktopAktiv" Then
                                ' HotKey rows 0 to 3 follow the names Desktop, Window, Element and
                                ' Area. Columns 0 to 4 take Aktiv, ALT, STRG, UMSCH and TasteNr.
                                ' All are kept as raw strings, so any conversion happens wherever
                                ' HotKey is used.
                                sett.HotKey(0, 0) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyDesktopALT" Then
                                sett.HotKey(0, 1) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyDesktopSTRG" Then
                                sett.HotKey(0, 2) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyDesktopUMSCH" Then
                                sett.HotKey(0, 3) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyDesktopTasteNr" Then
                                sett.HotKey(0, 4) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyWindowAktiv" Then
                                sett.HotKey(1, 0) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyWindowALT" Then
                                sett.HotKey(1, 1) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyWindowSTRG" Then
                                sett.HotKey(1, 2) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyWindowUMSCH" Then
                                sett.HotKey(1, 3) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyWindowTasteNr" Then
                                sett.HotKey(1, 4) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyElementAktiv" Then
                                sett.HotKey(2, 0) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyElementALT" Then
                                sett.HotKey(2, 1) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyElementSTRG" Then
                                sett.HotKey(2, 2) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyElementUMSCH" Then
                                sett.HotKey(2, 3) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyElementTasteNr" Then
                                sett.HotKey(2, 4) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyAreaAktiv" Then
                                sett.HotKey(3, 0) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyAreaALT" Then
                                sett.HotKey(3, 1) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyAreaSTRG" Then
                                sett.HotKey(3, 2) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyAreaUMSCH" Then
                                sett.HotKey(3, 3) = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "HotKeyAreaTasteNr" Then
                                sett.HotKey(3, 4) = reader.ReadString
                                AnzStandard += 1


                            ElseIf eigName = "SpeicherOptionenAnzeigen" Then
                                sett.SpeicherOptionenAnzeigen = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "AutoMinimierung" Then
                                sett.AutoMinimierung = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SeitenrandLinks" Then
                                ' The four page margins are plain Int16 values. They are not
                                ' checked against each other or against any page size here.
                                sett.SeitenrandLinks = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SeitenrandRechts" Then
                                sett.SeitenrandRechts = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SeitenrandOben" Then
                                sett.SeitenrandOben = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "SeitenrandUnten" Then
                                sett.SeitenrandUnten = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "AusrichtungHorizontal" Then
                                ' Alignment values are stored as text exactly as they appear in
                                ' the file.
                                sett.DruckAusrichtungHorizontal = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "AusrichtungVertikal" Then
                                sett.DruckAusrichtungVertikal = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "AnzahlUndo" Then
                                ' The undo count is read as Int16. A zero or negative value passes
                                ' through unchanged.
                                sett.UndoAnzahl = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                                ' Favoriten
                            ElseIf eigName.StartsWith("Favorit") = True Then
                                ' Matches any element whose name starts with 'Favorit', whatever
                                ' follows. The numbering in the file therefore does not matter,
                                ' and entries keep file order.
                                einString = reader.ReadString
                                ' Both lists are only appended to and are never cleared here.
                                ' Calling this again without clearing them first repeats every
                                ' favorite.
                                arrFavAlle.Add(einString)
                                tempSettFav.Add(einString)            ' arrays für Favoritenerzeugung
                                AnzStandard += 1

                                ' diverse Einstellungen speichern

                            ElseIf eigName = "FensterProgArt" Then
                                sett.FensterProg_Art = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "FensterProgPosOben" Then
                                ' Window positions are signed Int16, so negative coordinates from
                                ' a window placed off the left or top edge are accepted.
                                sett.FensterProgPosition_Oben = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "FensterProgPosLinks" Then
                                sett.FensterProgPosition_Links = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "FensterProgBreite" Then
                                sett.FensterProg_Breite = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "FensterProgHoehe" Then
                                sett.FensterProg_Hoehe = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "FensterSavePosOben" Then
                                sett.FensterSavePosition_Oben = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "FensterSavePosLinks" Then
                                sett.FensterSavePosition_Links = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "FensterSaveBreite" Then
                                sett.FensterSave_Breite = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "FensterSaveHoehe" Then
                                sett.FensterSave_Hoehe = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RisslinieOptionenSpeichern" Then
                                sett.RissEinstSpeichern = Convert.ToBoolean(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RisslinieAuswahl" Then
                                sett.RissLinieAuswahl = reader.ReadString
                                AnzStandard += 1

                            ElseIf eigName = "RisslinieDicke" Then
                                sett.RissLinieDicke = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RisslinieBereichGroesse" Then
                                sett.RissBereichGroesse = Convert.ToInt16(reader.ReadString)
                                AnzStandard += 1

                            ElseIf eigName = "RisslinieFarbeLinie" Then
                                ' Same parsing as the other colors, with black as the fallback for
                                ' the line and white for the fill below.
                                Dim zw As String = reader.ReadString
                                Dim zw2 As Integer = 0
                                If Integer.TryParse(zw, zw2) = True Then
                                    sett.RissLinieFarbe = Color.FromArgb(zw2)
                                Else
                                    sett.RissLinieFarbe = Color.Black
                                End If
                                AnzStandard += 1

                            ElseIf eigName = "RisslinieFarbeFuell" Then
                                Dim zw As String = reader.ReadString
                                Dim zw2 As Integer = 0
                                If Integer.TryParse(zw, zw2) = True Then
                                    sett.RissLinieFuell = Color.FromArgb(zw2)
                                Else
                                    sett.RissLinieFuell = Color.White
                                End If
                                AnzStandard += 1

                            End If

                    End Select

                End While

            Catch exp As Exception
                ' The message shows the path, the last element name seen and the exception text.
                ' If the failure came from a comment node, eigName still names the previous
                ' element, or is empty if none was read yet.
                MessageBox.Show("Probleme beim Einlesen der Einstellungen aus der Datei " & pfad & "'." & vbCrLf & _
                                "Attribut: " & eigName & vbCrLf & vbCrLf & "Original-Fehlermeldung:" & vbCrLf & exp.Message, "Leseproblem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Reading stops at the failing node, and every value already assigned to sett and
                ' the favorites lists stays in effect.
                resultat = False
            Finally
                ' This runs after both success and failure. End Using then disposes the same
                ' reader.
                If reader IsNot Nothing Then
                    reader.Close()
                End If
            End Try
        End Using
        ' When the version matched, info is not assigned at all, and the caller keeps whatever
        ' value it passed in.
        If InfoProgVers <> "" Then
            ' Joins the version lines, the kept 'Erstellt' comment and a hint that the file will
            ' be rewritten at program end. The 'Erstellt' part is empty if no such comment was
            ' found.
            info = InfoProgVers & vbCrLf & vbCrLf & "Info in Datei: " & InfoString & vbCrLf & vbCrLf & "Die vorhandene Datei wird bei Programmende automatisch aktualisiert." & vbCrLf & "Prüfen Sie bitte gegebenenfalls vorher die aktuellen Einstellungen über 'Extras - Optionen'"
        End If
        ' Assigned even after a failure, in which case it counts only the elements recognized
        ' before the exception.
        anz = AnzStandard

        ' False only when the Catch ran. Errors from opening the file never reach this point.
        Return resultat
    End Function

#End Region


End Class
