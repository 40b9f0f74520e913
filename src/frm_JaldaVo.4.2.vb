Imports System.Runtime.InteropServices.Marshal
Imports System.ComponentModel
Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Security
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Threading
Imports System.Xml

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    'Einstellungen Datenteil

    'Bildschirm-Skalierungsfaktor

    'Koordinaten für Countdown-Dialogfeld

    'Allgemeine Variablen


    'Hotkey-Fenster hinzufügen für eigene Ereignis-Anmeldung

#Region "Programmstart-Code & MDI-Container-Optionen"

    ''' <summary>
    ''' Startup order: settings folder from the command line, library check, undo folders, settings
    ''' file, then hotkeys, display and the argument image. Every fatal problem shows a message and
    ''' ends the program with End.
    ''' </summary>
    Private Sub frm_JaldaVo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fehlermeldung As String = ""    'Variable für Fehlermeldungsausgabe
        defaultOptionenSetzen()

        cursorHand = False

        ' Get a collection of the command-line arguments.
        Dim argColl As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs

        'Initialisierung des möglichen Verzeichnisses, falls per Argument übergeben
        Dim argVerz As String = ""

        'Test, ob Settings-Speicher-Argument vorhanden ist und ob angegbener Pfad existiert lesbar ist
        If argColl.Count > 0 Then
            Dim argSett As String = ""  'Initialisierung und Füllung Argumentvariable
            For Each argSett In argColl
                Try
                    Dim dirInfo As New DirectoryInfo(argSett)
                    ' Any exception while inspecting an argument is caught below and ends the
                    ' program, showing the original message.
                    If Not dirInfo.Exists AndAlso Not File.Exists(argSett) Then
                        argVerz = argSett
                    ElseIf (dirInfo.Attributes And FileAttributes.Directory) <> 0 Then  'Verzeichnis

                        Try
                            Dim n As New DirectoryInfo(argSett)
                            ' The file list is fetched only to prove that the folder can be read;
                            ' the result is not used. Settings and undo files go below this
                            ' folder, so an unreadable folder ends the program.
                            Dim files() As FileInfo = n.GetFiles
                        Catch ex As Exception
                            fehlermeldung = "Kommandozeilenargument" & vl & "'" & argSett & "'" & vl & "führt zu Problemen" & vl2 & _
                                            "Auf das Verzeichnis kann nicht zugegriffen werden." & vl & _
                                            "Somit ist das Speichern der Datei mit den Einstellungen" & vl & _
                                            "und das Anlegen von temporären Dateien nicht möglich." & vl2 & _
                                            "Legen Sie bitte einen anderen Pfad fest." & vl2 & _
                                            "Programmstart wird abgebrochen"
                            MessageBox.Show(fehlermeldung, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End Try

                        ' With several folder arguments the last one wins. Likewise, the last
                        ' existing file becomes argDatei.
                        argVerz = argSett
                    ElseIf File.Exists(argSett) Then
                        'dies ist das angegebene Bild
                        argDatei = argSett
                    End If
                Catch ex As Exception
                    fehlermeldung = "Kommandozeilenargument" & vl & "'" & argSett & "'" & vl & "führt zu Problemen" & vl2 & _
                        "Prüfen Sie gegebenenfalls, ob Zugriff auf die Datei" & vl & "bzw. das Verzeichnis oder Laufwerk besteht." & vl2 & _
                        "Programmstart wird abgebrochen" & vl2 & _
                        "Original-Fehlermeldung:" & vl & ex.Message
                    MessageBox.Show(fehlermeldung, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                End Try
            Next

            'wenn Datei gefunden, dann öffnen in nachfolgendem Prozess

            If argVerz <> "" Then   '--> als Pfad den angegebenen wählen
                'prüfen, ob Verzeichnis-Trennzeichen angegeben wurde
                If Not argVerz.EndsWith(vtr) Then
                    ' Later paths are built by plain concatenation, so the separator must be
                    ' present. For example, "D:\Daten" becomes "D:\Daten\", giving
                    ' "D:\Daten\JaldaVoSettings.xml" and "D:\Daten\temp".
                    argVerz &= vtr
                End If
                'prüfen, ob angegebenes Verzeichnis existiert
                If Not Directory.Exists(argVerz) Then   'Abfrage mit Infomeldung
                    fehlermeldung = "Der über die Kommandozeile angegebene Pfad zum Speichern der Datei mit den" & vl & _
                    "Einstellungen und temporären Dateien" & vl & "'" & argVerz & "'" & vl & "existiert nicht." & vl2 & _
                    "Durch die Auswahl von 'Ja' wird versucht das angegebene Verzeichnis zu erstellen" & vl & _
                    "Durch die Auswahl von 'Nein' wird das Programm nicht gestartet"
                    Dim frmIT As New frm_InfoText
                    frmIT.Width = 465
                    frmIT.Height = 225
                    ' Cancel is hidden, so this dialog offers only 'Yes' and 'No'.
                    frmIT.btn_Abbrechen.Visible = False
                    frmIT.txt_info.Text = fehlermeldung
                    frmIT.Text = "Programm starten?"
                    ' Only 'No' ends the program here. 'Yes' does not create the folder yet;
                    ' Directory.CreateDirectory for the temp subfolder creates it later, because
                    ' that call also creates every missing parent folder.
                    If frmIT.ShowDialog() = Windows.Forms.DialogResult.No Then
                        End
                    Else
                        fehlermeldung = ""
                    End If
                End If
                'Setzen mit angegebenem Pfad
                settPfad = argVerz
            End If
        Else    'falls kein Pfad angegeben, Setzen in Programmverzeichnis
            settPfad = My.Application.Info.DirectoryPath & vtr
        End If
        ' Arguments may have been given without any folder among them, e.g. only an image file.
        ' Then settPfad is still empty and the program folder is used.
        If settPfad = "" Then settPfad = My.Application.Info.DirectoryPath & vtr  'Absicherung, notfalls mit exe-Pfad füllen

        'Variable für Prüfung der zusätzlichen Bibliotheksdatei
        Dim prgPfad As String 'Pfad des Programmes
        prgPfad = Path.GetDirectoryName(Application.ExecutablePath) & vtr

        'Integration der Einstellungen aus XML-Datei
        Dim pfadSett As String = settPfad & "JaldaVoSettings.xml"

        hilfePfad = My.Application.Info.DirectoryPath & vtr & "JaldaVo.chm"

        'neuer Code immer lokal, weil sonst Probleme beim Duplizieren
        If Path.GetPathRoot(hilfePfad).StartsWith("\\") Then
            'wenn Anwendung im Netz, dann Chm-Datei aus Nutzerverzeichnis öffnen
            boolHilfeLokal = False
            hilfePfadLokal = Path.GetTempPath() & vtr & "JaldaVo.chm"
        End If

        vorgehenPfad = My.Application.Info.DirectoryPath & vtr & "JaldaVo_Vorgehensweisen.pdf"
        zusKompPfad = My.Application.Info.DirectoryPath & vtr & "komp_version.txt"

        'Findet sich die Bibliotheks-.dll-Datei am richtigen Ort? oder nach Update-Hinweis beenden
        If Not File.Exists(prgPfad & "BetterImageProcessorQuantization.dll") Then

            Dim result As System.Windows.Forms.DialogResult = MessageBox.Show( _
                "Für die Programmausführung notwendige Datei'BetterImageProcessorQuantization.dll' wurde nicht" & vl & _
                "im Verzeichnis der Anwendung gefunden. Diese Datei ist ab JaldaVo-Version 0.5.1.9 notwendig." & vl & _
                "Programmstart wird abgebrochen." & vl2 & _
                "Wollen Sie die Datei aus dem Internet herunterladen?" & vl & _
                "Info: Sie müssen ausnahmsweise nach dem Herunterladen JaldaVo erneut starten." & vl2 & _
                "Ja = Update-Dialog öffnen und Datei(en) herunterladen" & vl & _
                "Nein = Programm beenden" _
                , _
                "Fehlende Bibliotheksdatei", _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Error _
                )

            ' Both answers end the program. The library check runs only at startup, so after a
            ' download the program must be started again. End stops the process at once, so form
            ' closing handlers do not run.
            If result = DialogResult.Yes Then
                'Update-Starten
                mnu_HilfeOnlineUpdate_Click(mnu_HilfeOnlineUpdate, Nothing)

                End
            Else
                End
            End If
        End If

        'Setzen der Pfade für URUR (für Undo- und Redo-Informationen)
        undoPfad = settPfad & "temp"

        'zusätzlich Verzeichnis zum Sichern von "progressive Undo-Informationen" anlegen
        undoPfadSic = settPfad & "tempSic"


        'Test, ob entsprechendes Verzeichns, angelegt werden kann
        If Not Directory.Exists(undoPfad) Then
            Try
                ' CreateDirectory also creates missing parent folders. A settings folder confirmed
                ' with 'Yes' at start therefore comes into existence here, together with its temp
                ' subfolder.
                Directory.CreateDirectory(undoPfad)
            Catch ex As Exception
                fehlermeldung = "Verzeichnis zum Speichern der Undo-Informationen konnte nicht angelegt werden" & vl2 & _
                                "Programmstart wird abgebrochen" & vl2 & _
                                "Original-Fehlermeldung:" & vl & ex.Message
                MessageBox.Show(fehlermeldung, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If

        If Not Directory.Exists(undoPfadSic) Then
            Try
                Directory.CreateDirectory(undoPfadSic)
            Catch ex As Exception
                fehlermeldung = "Verzeichnis zum Speichern der Undo-Informationen (Sicherung) konnte nicht angelegt werden" & vl2 & _
                                "Programmstart wird abgebrochen" & vl2 & _
                                "Original-Fehlermeldung:" & vl & ex.Message
                MessageBox.Show(fehlermeldung, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        Else    'Vorhandensein der bereits vorhandenen Dateien löschen
            ' Removes files left in the undo folder by an earlier run. Only top-level files are
            ' deleted and subfolders stay. Any failure ends startup.
            Try
                Dim objInfoD As New DirectoryInfo(undoPfad)
                If objInfoD.GetFiles.Length > 0 Then
                    For Each FI As FileInfo In objInfoD.GetFiles
                        FI.Delete()
                    Next
                End If
            Catch ex As Exception
                fehlermeldung = "Bereits vorhandene Dateien im Verzeichnis" & vl & "der Undo-Informationen konnten nicht gelöscht werden" & vl2 & _
                        "Programmstart wird abgebrochen" & vl2 & _
                        "Versuchen Sie Bitte das Problem anhand der " & vl & "Originalfehlermeldung zu lösen:" & vl & ex.Message
                MessageBox.Show(fehlermeldung, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If

        'Test, ob die Datei mit den Einstellungen geschrieben werden kann---------------------------------------------------------------------------------
        If File.Exists(pfadSett) Then
            'Datei-Schreibtest
            Try
                Dim pfad As String = Path.GetDirectoryName(pfadSett)
                Dim DateiNameOhnePfadUndEndung As String = Path.GetFileNameWithoutExtension(pfadSett)
                Dim testdatei As String = pfad & vtr & DateiNameOhnePfadUndEndung & "_test.xml"
                ' Write test: the settings file is renamed to "<name>_test.xml" and back, e.g.
                ' "C:\Prog\JaldaVoSettings.xml" briefly becomes
                ' "C:\Prog\JaldaVoSettings_test.xml". A read-only or locked file, or a folder
                ' without write rights, makes a Move throw and startup stops. If a file with the
                ' test name already exists, the first Move throws as well.
                File.Move(pfadSett, testdatei)
                File.Move(testdatei, pfadSett)
            Catch ex As Exception
                fehlermeldung = "Die Datei mit den gespeicherten Einstellungen" & vl & "'" & pfadSett & "'" & vl & _
                "ist schreibgeschützt." & vl2 & "Heben Sie bitte den Schreibschutz auf." & vl2 & _
                "Programmstart wird abgebrochen"
                MessageBox.Show(fehlermeldung, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try

            'Optionen einlesen
            Dim anzahlEinzulesen As Int32 = 0
            optionenLesen(pfadSett, fehlermeldung, anzahlEinzulesen)
            ' A non-empty message after reading is shown only for information, together with the
            ' number of settings read. Startup continues either way.
            If fehlermeldung <> "" Then
                fehlermeldung = "Info zu Datei 'JaldaVoSettings.xml' mit den gespeicherten Einstellungen des Programms:" & vl & fehlermeldung & vl2 & _
                                "Anzahl eingelesener Einstellungen: " & anzahlEinzulesen.ToString()
                Dim frmIT As New frm_InfoText 'verwenden des Info-Text-Anzeigefensters
                frmIT.Width = 465
                frmIT.Height = 250
                frmIT.btn_Nein.Visible = False
                frmIT.btn_Abbrechen.Visible = False

                'Info-Text füllen und Fenster anzeigen
                frmIT.txt_info.ScrollBars = ScrollBars.None
                frmIT.txt_info.Text = fehlermeldung
                frmIT.txt_info.Multiline = True
                frmIT.txt_info.WordWrap = True
                frmIT.txt_info.SelectionStart = 0
                frmIT.txt_info.SelectionLength = 0
                frmIT.Text = "Startinfo zu eingelesenen Einstellungen für 'JaldaVo'"
                frmIT.ShowDialog()
            End If
        Else 'Kein Settings-Pfad vorhanden
            Dim frmIT As frm_InfoText 'verwenden des Info-Text-Anzeigefensters

            'Nachricht bei gescheiterten Settings-Einlesen
            Dim loopsSettingsNichtGefunden As Integer = 0 'Wertzuweisung als Vorgabeüberpfrüfung für Abbruch
            Dim auswahl As DialogResult
            ' The choice is shown again while the flag stays 0. That happens after a cancelled
            ' file dialog, after a file with no usable settings, and after a failed save of an
            ' imported file. Only 'Yes' or a saved import sets it to 1. 'Cancel' ends the program.
            Do
                fehlermeldung = "Bei Programmstart wurde keine Datei 'JaldaVoSettings.xml' mit gespeicherten Einstellungen gefunden." & vl2 & _
                 "Die Datei  zur Speicherung der Programmeinstellungen wird beim Beenden des Programms automatisch angelegt im Verzeichnis:" & _
                vl & "'" & settPfad & "'" & vl2 & _
                "Prüfen Sie bitte gegebenenfalls die aktuellen Voreinstellungen über 'Extras - Optionen'" & vl2 & _
                "Durch die Auswahl von 'Ja' werden Standardeinstellungen angewendet." & vl & _
                "Durch die Auswahl von 'Nein' können bereits gespeicherte Einstellungen importiert werden" & vl & _
                "Durch die Auswahl von 'Abbrechen' wird das Programm nicht gestartet."

                'Init Info-Text-Fenster
                frmIT = New frm_InfoText
                auswahl = New System.Windows.Forms.DialogResult()
                frmIT.Width = 490
                frmIT.Height = 275
                frmIT.btn_Abbrechen.Visible = True
                frmIT.txt_info.ScrollBars = ScrollBars.None

                'Dialogfeld füllen und anzeigen
                frmIT.txt_info.Text = fehlermeldung
                frmIT.txt_info.Multiline = True
                frmIT.txt_info.WordWrap = True
                frmIT.txt_info.SelectionStart = 0
                frmIT.txt_info.SelectionLength = 0
                frmIT.Text = "Mit Standardeinstellungen starten?"
                auswahl = frmIT.ShowDialog(Me)
                frmIT.Dispose()

                'Entscheidung des Users auswerten
                If auswahl = Windows.Forms.DialogResult.No Then     'Einstellungsdatei einlesen angefordert
                    'Neue Dateiauswahl anzeigen
                    Dim dlgDateiauswahl As New OpenFileDialog()     'Dateiauswahl-Dialog init
                    Dim startverzeichnis As String = My.Application.Info.DirectoryPath

                    'Festlegen der Dateinauswahl-Dialogeigenschaften
                    dlgDateiauswahl.Title = "Datei mit gespeicherten Einstellungen importieren ..."
                    dlgDateiauswahl.Filter = "XML-Dateien (*.xml)|*.xml|Alle Dateien (*.*)|*.*"
                    dlgDateiauswahl.FilterIndex = 0
                    dlgDateiauswahl.InitialDirectory = startverzeichnis

                    'Aufruf und Abfrage Rückgabewert des Dialogs auf OK oder Abbrechen (OK gedrückt?)
                    If dlgDateiauswahl.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        '----Einstelldatei einlesen--------------
                        fehlermeldung = "" 'Reinitialisierung für Fehlervariable
                        pfadSett = dlgDateiauswahl.FileName 'Init Datei
                        Dim anzahlSetting As Int32 = 0 'Init Zähl-Variable für einzulesende Einstellungen
                        optionenLesen(pfadSett, fehlermeldung, anzahlSetting) 'Aufruf der Einlesesubroutine

                        ' Imported settings are written to the standard file in settPfad. The next
                        ' start finds that file and skips this dialog.
                        Dim neuerPfad As String = settPfad & "JaldaVoSettings.xml" 'Voreinstellung des Bestimmungspfades
                        Dim exceptionImport As Boolean = False 'Reinitialisierung Absicherung, ob erfolgreich kopiert wurde

                        'Info-Text zum Import zusammenstellen
                        fehlermeldung = "Info zu Datei 'JaldaVoSettings.xml' mit den gespeicherten Einstellungen des Programms:" & vl & fehlermeldung & vl2 & _
                            "Anzahl eingelesener Einstellungen: " & anzahlSetting.ToString() & vl2 & _
                            "Datei '" & neuerPfad & "' wurde gespeichert"

                        'Falls keine Einstellungen gefunden, Datei nicht übernehmen und Info anzeigen
                        If anzahlSetting <= 0 Then
                            fehlermeldung = "ACHTUNG: die gewählte Datei enthält keine für JaldaVo geeignete Einstellungen." & vl2 & _
                            "Die Datei wird nicht eingelesen"
                            'Fehlermeldung als Dialog anzeigen
                            Dim frm_IT As New frm_InfoText
                            frm_IT.Width = 465
                            frm_IT.Height = 150
                            frm_IT.btn_Ja.Text = "OK"
                            frm_IT.btn_Nein.Visible = False
                            frm_IT.btn_Abbrechen.Visible = False
                            frm_IT.txt_info.ScrollBars = ScrollBars.None
                            frm_IT.txt_info.Text = fehlermeldung
                            frm_IT.txt_info.Multiline = True
                            frm_IT.txt_info.WordWrap = True
                            frm_IT.txt_info.SelectionStart = 0
                            frm_IT.txt_info.SelectionLength = 0
                            frm_IT.Text = "Info zu Import-Datei"
                            frm_IT.ShowDialog()
                        Else
                            'Speichern der eingelesenen Einstellungen in Standardpfad --> Fehlermeldung erfolgt in Exception-Block
                            Try
                                optionenSpeichern(neuerPfad, False)
                                'Rückgabewert für Loopende zur Infoausgabe zum Einlesen der Einstellungen einstellen
                                loopsSettingsNichtGefunden = 1
                                'Info anzeigen
                                Dim frmInfo As New frm_InfoText 'verwenden des Info-Text-Anzeigefensters
                                frmInfo.Width = 465
                                frmInfo.Height = 200
                                frmInfo.btn_Ja.Text = "OK"
                                frmInfo.btn_Nein.Visible = False
                                frmInfo.btn_Abbrechen.Visible = False

                                'Info-Text füllen und Fenster anzeigen
                                frmInfo.txt_info.ScrollBars = ScrollBars.None
                                frmInfo.txt_info.Text = fehlermeldung
                                frmInfo.txt_info.Multiline = True
                                frmInfo.txt_info.WordWrap = True
                                frmInfo.txt_info.SelectionStart = 0
                                frmInfo.txt_info.SelectionLength = 0
                                frmInfo.Text = "Startinfo zu eingelesenen Einstellungen für 'JaldaVo'"
                                frmInfo.ShowDialog()
                            Catch ex As Exception
                                exceptionImport = True
                                MessageBox.Show("Problem beim Speichern der importierten" & vl & "Einstellungen unter" & vl & "'" & neuerPfad & "'" & vl2 & _
                                "Original-Fehlermeldung:" & vl2 & ex.Message & "Der Import wird abgebrochen", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ' Resetting to 0 shows the choice dialog again, so another file or
                                ' the defaults can be chosen.
                                loopsSettingsNichtGefunden = 0 'nochmalige Anzeige und Wahlmöglichkeit
                            End Try
                        End If
                        '----Einstelldatei einlesen-----------ENDE---------
                    Else    'dateiauswahl wurde abgebrochen oder fehlgeschlagen
                        loopsSettingsNichtGefunden = 0
                        extProg_DefaultSetzen()
                    End If

                ElseIf auswahl = Windows.Forms.DialogResult.Cancel Then 'Abbrechen --> Programmende
                    End   'sprich das Ende von JaldaVo
                Else 'also Ja ausgewählt --> Fortfahren mit Optionen
                    loopsSettingsNichtGefunden = 1
                    extProg_DefaultSetzen()
                End If
            Loop While loopsSettingsNichtGefunden = 0
        End If

        '-HotKey-Ereignisbehandlungen hinzufügen zu den (unsichtbaren) Form-Instanzen------------------------------------------------------

        AddHandler addedHandlerWindowHKScreen.HotKey, _
            New frm_HK.HotKeyEventHandler(AddressOf addHandlerEreignisHandlerScreen)

        AddHandler addedHandlerWindowHKWindow.HotKey, _
            New frm_HK.HotKeyEventHandler(AddressOf addHandlerEreignisHandlerWindow)

        AddHandler addedHandlerWindowHKElement.HotKey, _
            New frm_HK.HotKeyEventHandler(AddressOf addHandlerEreignisHandlerElement)

        'Setzen maxzahl der undo einträge
        maxUndo = sett.UndoAnzahl

        AddHandler addedHandlerWindowHKArea.HotKey, _
            New frm_HK.HotKeyEventHandler(AddressOf addHandlerEreignisHandlerArea)

        'Vorbereitung zur Anzeige und Einstellung der Hotkeys mit zugehöriger Funktionalität
        sett.HotKeyListe_initialisieren()

        ''neuerdings extra-Screenshot-Optionen
        ts_Scr.Visible = False

        'Grafik-Vorbereitung für Einstellungen Bildschirm-Zoom-Faktor
        Dim g As Graphics = Me.CreateGraphics()
        Dim DpiX As Int32 = CInt(g.DpiX)
        g.Dispose()
        ' Scale factor relative to 96 dpi, which is 100 % display scaling. 96 dpi gives 1.0, 120
        ' dpi gives 1.25 and 144 dpi gives 1.5. DpiX is rounded to an integer first.
        screenRes = CSng(DpiX / 96.0) ' Auflösung

        'Anzeige der vorherigen Einstellungen, die auch für neue Instanzen gelten
        optionenAnwenden()
        HotKeysAktualisieren()

        'Einstellungen für die extra-Programmfunktionalität importieren oder die voreingestellten übernehmen
        SettingsBeiProgrammstartHinterlegen()
        ' Tag holds the file format taken from the settings.
        tb_DatSpeichUnt.Tag = sett.Dateiformat

        'Setzen der Koordinaten für Countdown-Dialogfeld
        ptCountDown.X = 20
        ptCountDown.Y = 20

        'transparenten Hintergrund ermöglichen
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        'nur belegen, falls im Programmverzeichnis vorhanden
        If File.Exists(hilfePfad) Then
            ' The help menu entries are enabled only here, and only if the file exists in the
            ' program folder.
            mnu_HilfeHilfe.Enabled = True
            mnu_HilfeTasten.Enabled = True
        End If
        'Belegen, wenn im Programmverzeichnis vorhanden
        If File.Exists(vorgehenPfad) Then
            mnu_HilfeVorgehen.Enabled = True
        End If

        'nach Programmstart
        tab_scr_SelectedIndexChanged(tab_scr, Nothing)
        registerInfo_Erzeugen(tab_1)

        'Event-Handler hinzufügen
        AddHandler pic_scr.Paint, AddressOf pic_scr_Paint
        AddHandler pic_scr.MouseDown, AddressOf pic_scr_MouseDown
        AddHandler pic_scr.MouseLeave, AddressOf pic_scr_MouseLeave
        AddHandler pic_scr.MouseMove, AddressOf pic_scr_MouseMove
        AddHandler pic_scr.MouseUp, AddressOf pic_Scr_MouseUp
        AddHandler pnl_pic.Resize, AddressOf pnl_pic_Resize
        ' The Resize handler was attached only just now, so it is run once by hand for the initial
        ' layout.
        pnl_pic_Resize(aktPnl, Nothing)
        mnu_DatSpeich.Enabled = False
        tb_DatSpeich.Enabled = False
        ' The zoom list must hold at least four entries, otherwise this line throws
        ' ArgumentOutOfRangeException.
        tb_ScrZoomWert.SelectedIndex = 3

        'Test, ob automatische Skalierung per default gesetzt werden soll
        If sett.ZoomOptimal = True Then
            tb_ScrZoomOptAuto.Checked = True
            ' Setting Checked does not raise Click, so the handler is called directly to apply the
            ' automatic zoom.
            tb_ScrZoomOptAuto_Click(tb_ScrZoomOptAuto, Nothing)
        End If

        'Testen, ob Gitter gesetzt werden soll
        tb_AnsGitter_Click(tb_AnsGitter, Nothing)
        Menue_Toolbar_GrafikSteuerung(Nothing)

        'Test, ob Screeenshots relativ begrenzter Bildschirm-Ausschnitt (statt absoluter Bildschirm-) angezeigt werden soll
        tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)

        'frmPic initialisieren
        frmPic.MinimumSize = New Drawing.Size(50, 50)
        frmPic.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        frmPic.ShowInTaskbar = False

        'Kinder derselben hinzufügen
        'bmpPic
        frmPic.Controls.Add(New PictureBox)
        Dim bmpPic As PictureBox
        ' The children are read back by position. The PictureBox must be added first (index 0) and
        ' the Label second (index 1).
        bmpPic = CType(frmPic.Controls.Item(0), PictureBox)
        bmpPic.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        bmpPic.Dock = Windows.Forms.DockStyle.Fill

        'HintergrundFarbe setzen entsprechend den Optionen
        If sett.RegVorschFarbe = Nothing Then
            bmpPic.BackColor = Color.White
        Else
            bmpPic.BackColor = sett.RegVorschFarbe
        End If
        bmpPic.SizeMode = PictureBoxSizeMode.Zoom

        'label
        frmPic.Controls.Add(New Label)
        Dim lblMerker As Label
        '2tes Element nach der Picturebox WICHTIG
        lblMerker = CType(frmPic.Controls.Item(1), Label)
        lblMerker.AutoSize = False
        lblMerker.Dock = Windows.Forms.DockStyle.Fill
        lblMerker.BackColor = Color.White
        lblMerker.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        frmPic.Width = sett.RegVorschBreite
        frmPic.Height = sett.RegVorschHoehe

        'Screen-Shot-Funktionalität starten
        tmClp.Enabled = True

        'Default: aktuellle ProzessID ermitteln
        prozessID = Diagnostics.Process.GetCurrentProcess().Id
        maxUndo = sett.UndoAnzahl

        'Reinitialisierung von MaxUndo und InitiRückgängi-Copy
        undoRedo_Anzeige()

        ' In Visual Basic a Nothing string compares equal to "", so an argDatei that was never
        ' assigned skips this block.
        If argDatei <> "" Then
            'Versuchen die Datei zu öffnen
            Dim DateinameVollkommunikation As String = argDatei
            ' The file is checked again because it is opened only now, after all setup, and may
            ' have been removed since the arguments were read.
            If File.Exists(DateinameVollkommunikation) Then
                dateiOeffnen(DateinameVollkommunikation, False)
            Else
                MessageBox.Show("Per Argument übergebene Datei nicht gefunden:" & vl & argDatei, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        'Option Sofort-Minimieren nach Programmstart
        If sett.AutoMinimierung = True Then
            'Komandoausführung
            mnu_AnsInfobereich_Click(mnu_AnsInfobereich, Nothing)
        End If
    End Sub

#Region "Eigene HotKey-Verwendung---------------------------------------------"
    ''' <summary>
    ''' Events whose erg is False are ignored. Otherwise the capture type is stored in the settings
    ''' and the matching option button is checked before the copy button's click handler is called.
    ''' The other three handlers follow the same pattern.
    ''' </summary>
    Private Sub addHandlerEreignisHandlerScreen(ByVal sender As Object, ByVal e As HotKeyEreignis)
        If e.erg Then
            sett.ScreenshotArt = "Screen"
            opt_ScrScreen.Checked = True
            btncopy_Click(btn_copyscreen, Nothing)
        End If
    End Sub

    Private Sub addHandlerEreignisHandlerWindow(ByVal sender As Object, ByVal e As HotKeyEreignis)
        If e.erg Then
            sett.ScreenshotArt = "Window"
            opt_ScrWindow.Checked = True
            btncopy_Click(btn_copyscreen, Nothing)
        End If
    End Sub

    Private Sub addHandlerEreignisHandlerElement(ByVal sender As Object, ByVal e As HotKeyEreignis)
        If e.erg Then
            sett.ScreenshotArt = "Element"
            opt_ScrElem.Checked = True
            btncopy_Click(btn_copyscreen, Nothing)
        End If
    End Sub

    Private Sub addHandlerEreignisHandlerArea(ByVal sender As Object, ByVal e As HotKeyEreignis)
        If e.erg Then
            sett.ScreenshotArt = "Area"
            opt_ScrArea.Checked = True
            btncopy_Click(btn_copyscreen, Nothing)
        End If
    End Sub

#End Region
#End Region
End Class
