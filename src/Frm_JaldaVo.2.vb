Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class Frm_JaldaVo
    Inherits Form

    Dim sett As New Cls_settings 'Klasse in der die einstellungen für speichern verandwortlich ist
    ''' <summary>
    ''' Holds 125 entries, indexes 0 to 124.
    ''' </summary>
    Dim tempSett(124) As String  'array um exportierte und eingelesene Einstellungen temporär zur verfügung zu stellen
    Dim tempSettFav As New ArrayList 'ArrayList die Vorschauballons (Name und Pfad) enthält
    Private undo As New ArrayList 'für undo-Aktionen
    Private redo As New ArrayList 'für redo-Aktionen
    ''' <summary>
    ''' -1 means the list is empty.
    ''' </summary>
    Private undoNr As Int32 = -1  'Zeiger auf aktuelle Position innerhalb des undo-arraylist
    ''' <summary>
    ''' -1 means the list is empty.
    ''' </summary>
    Private redoNr As Int32 = -1  'Zeiger auf aktuelle Position innerhalb des redo-arraylist
    Private settPfad As String = String.Empty 'Pfad zu in den inizialien Einstellungen spezifizierten Verzeichnis für Einstellungsdatei und Temp-Verzeichnis
    Private hilfePfad As String = String.Empty 'Pfad zur Hilfedatei
    ''' <summary>
    ''' False only when the help path lies on a UNC share.
    ''' </summary>
    Private boolHilfeLokal As Boolean = True 'wenn *.chm im Netzwerk liegt muss sie zuerst in Temp kopiert werden
    Private hilfePfadLokal As String = String.Empty 'Pfad zur lokal liegenden Hilfedatei
    Private vorgehenPfad As String = String.Empty 'Pfad zur Datei mit grundsätzlichen Vorgehensweisen
    Private zusKompPfad As String = String.Empty 'Pfad zur Datei mit den Versionen zusätzlicher Komponenten
    Private undoPfad As String = String.Empty 'Pfad zu temp-Verzeichnis für Undo-Funktionalität
    Private undoPfadSic As String = String.Empty 'Pfad zu temp-Verzeichnis für Undo-Funktionalität (Speicherung Temp-Files Sicherung)
    Private regNr As Int32 = 0  'Hilfszähler beim Einlesen in das Infoarray
    ''' <summary>
    ''' Holds 16 by 501 entries, indexes 0 to 15 and 0 to 500.
    ''' </summary>
    Private regInfo(15, 500) As String 'reg1: 0=RegisterID; 1=RegisterTitel; 2=RegisterText; 3=RegisterNummer; 4=aktuelles Register; 5=Anzahl Bilder; 6=Bildformat; 7=Bildmaske; 8=Untertitel mit Feld; 9=BildRahmen 10=Textformat 11=Farbtiefe
    'reg1: Bild1: 12=TempPfad; 13= Suchmuster; 14=X-Koo; 15= Y-Koo; 16=Aufnahmeart
    'mit 0 verwendet (d.H. 0 1. Klammer: Registernummer; 0 zwIsch Klammer: Obj-Nr. 4 zwIsch Klammern: 0=RegisterID nur in Kombination mit sin- cos-Wert verwenden)
    'maximale Anzahl der Register ist auf 15 festgelegt; maximale Anzahl der Objekte im Register auf 500
    Private regArrSaveImg As New Generic.List(Of Image) 'ArrayList der Bilder für die bearbeiteten Register
    Private regArrSaveID As New Generic.List(Of String)  'ArrayList der Register-IDs
    Private regArrSavePath As New Generic.List(Of String)  'ArrayList zur Speicherung der Register-ID und des zugehörigen Bildpfades (temp-Bilder)
    Private kontextMenue As Boolean = False 'Merker ob Screenshot-Kontextmenue geöffnet ist
    Private cursorHand As Boolean = False 'wenn mit Maus Bild gescrollt werden kann
    Dim pic_scr As New PixelBox ' Screenshot oder geladenes Bild
    Dim pic_zoom As New PixelBox ' Lupe
    Dim frmPic As New Form 'frm zur Anzeige größerer Vorschau-bilder
    Private aktRegVorschau As Int32 = 0 'Aktuelles Register dessen Bild als  msgbox-alpha-Variable gespeichert wird
    Private aktRhmReg As String = String.Empty 'Zur Überprüfung ob sich nach einer Screenshoterstellung und Öffnen eines 'Rahmen-Reiters' die Rahmengröße geändert hat
    Private argDatei As String = String.Empty 'Übergebene Datei
    Private scrArt As ScreenShot = ScreenShot.FENSTER ' '1= gesamter Bildschirm; 2= aktives Fenster; 3= Element
    ''' <summary>
    ''' Holds 8 by 21 entries, indexes 0 to 7 and 0 to 20.
    ''' </summary>
    Private scrScreens(,) As Int32 = New Int32(7, 20) {} '0. Item=Screen-Nr; 1=ScreenId-Nr (wenn angeschlossen); 2= Startpunkr x-Koo; 3= Startpunkt y-Koo; 4= Breite; 5= Höhe
    ''' <summary>
    ''' Screen DPI divided by 96; 1 means 100 %.
    ''' </summary>
    Private screenRes As Single = 0 'Angabe, ob 100%-Auflösung oder andere verwendet wird
    Dim CDInstanz As Int32 = 0 'Nummer der Instanz in der der Countdown läuft
    Private boolCursor As Boolean = False 'Eigener Cursor wird in Grafik gezeichnet
    Private intZoom As Int32 = 100 'Vergrößerungs-wert für screenshots
    Private ptCountDown As New Point(0, 0)
    ''' <summary>
    ''' Line break used in all message texts; vl2 gives an empty line between paragraphs.
    ''' </summary>
    Private vl As String = vbNewLine
    Private vl2 As String = vl + vl
    Private vtr As Char = Path.DirectorySeparatorChar
    Private enumGrStatus As GrafikStatus = GrafikStatus.NONE 'enum zeigt an ob eine Grafik geladen ist bzw. ein Bild aktiv ist
    Private strDatNamReg As String = String.Empty 'enthält den Dateinamen unter dem das Bild gespeichert ist bzw. gespeichert werden soll
    Private strFrInfo As String = String.Empty 'enthält Infos zur Schnellinfo (Farbe, Zoom, Position zur Schnellinfo)
    Private arrFavAlle As New ArrayList 'beinhaltet Pfad und Name aller konfigurierten favoriten
    Private boolRb As Boolean = False 'zeigt an ob Rahmen oder Button erzeugt wird
    Private intZoomRb As Int32 = 100  'Zoomstufe bei der untersten Zoomoption bei Rahmenbearbeitung
    Private zoomOptTemp As Boolean = False 'Temporär zu verwendende Zoomoption bei der Rahmenbearbeitung
    Private objRb As New Cls_Obj 'enthält das Objekt Rahmen bzw. Button
    Private rbVisible As Boolean = False 'Rahmen bzw. Buttonerstellung verfügbar
    Private pnlW As Int32 = 0 'Platz, der für Anzeige der neu erstellten Vorschau bereitsteht (erforderlich für Anzeige Zoomregler wenn Objekt zu groß)
    Private pnlH As Int32 = 0 'Platz, der für Anzeige der neu erstellten Vorschau bereitsteht (erforderlich für Anzeige der zoomoptionen (wenn Objekt zu groß)
    Private rlVisible As Boolean = False 'Zeigt an ob ein 'Größerer-Vorschau-Fenster steht
    Private boolAktualisieren As Boolean = False 'Hilfsvariable die angibt ob nach einem Neustart die Favoritenbuttons aktualisiert wurden
    Private boolCursorAnzeigen As Boolean = True 'wird der Cursor angezeigt?
    Private boolFKAkt As Boolean = False 'Hilfsvariable zur lauffähigkeit des Skriptes bei Programmstart
    Private boolGitterAnzeigen As Boolean = True 'Gitter anzeigen
    Private boolLupeAnzeigen As Boolean = False 'Lupe anzeigen
    ''' <summary>
    ''' Holds 8 entries, indexes 0 to 7.
    ''' </summary>
    Private intMagnet(7) As Int32 'Enthält die x-Werte rechter-Rand, linker-Randk, rechter-Magnet, linker-Magnet, obere-Grenze, untere-Grenze;
    Private byteMagnet As Byte = 0 'Hilfszähler
    Private drFormatQuer As Boolean = False 'Drehwert bei Rahmenerstellung
    Private drRandRechts As Int32 = 150 'Platz auf der rechten Seite bei der Rahmengrößeänderung
    Private drRandLinks As Int32 = 200 'Platz auf der linken Seite bei der Rahmengrößeänderung
    Private drRandOben As Int32 = 150 'Platz oben bei der Rahmengrößeänderung
    Private drRandUnten As Int32 = 150 'Platz unten bei der Rahmengrößeänderung
    ''' <summary>
    ''' Holds 4 entries, matching the four hotkey windows below.
    ''' </summary>
    Private hotKeyID(3) As Int16 'Feld in das die IDs der TK reinkommen
    ''' <summary>
    ''' Holds 64 entries, indexes 0 to 63.
    ''' </summary>
    Private hotKeyListe(63) As String 'Enthält die infos zu welcher Aktion und welche TK IDs gehören, 0=TK-Aktion; 1=ID_TKs;
    ''' <summary>
    ''' Each capture kind has its own window, so each hotkey raises only its own handler.
    ''' </summary>
    Private addedHandlerWindowHKScreen As New frm_HK 'neue leeres Fenster mit dem unterschiedlichen um Tasteneingaben festzustellen
    Private addedHandlerWindowHKWindow As New frm_HK 'neue leeres Fenster mit dem unterschiedlichen um Tasteneingaben festzustellen
    Private addedHandlerWindowHKElement As New frm_HK 'neue leeres Fenster mit dem unterschiedlichen um Tasteneingaben festzustellen
    Private addedHandlerWindowHKArea As New frm_HK 'neue leeres Fenster mit dem unterschiedlichen um Tasteneingaben festzustellen

    'hier Programm beenden
    Private Sub Frm_JaldaVo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim updatePfad As String = My.Application.Info.DirectoryPath _
        & Path.DirectorySeparatorChar
        Dim prgPfad As String = Application.ExecutablePath()
        updatePfad = updatePfad + "JaldaVo.ex2"
        Dim prgPfad2 As String = Application.ExecutablePath()
        ' The batch is built only when a downloaded JaldaVo.ex2 lies next to the program.
        ' Otherwise closing does nothing here.
        If File.Exists(updatePfad) Then 'wenn online updatedatei vorhanden

            Try
                Dim batDatei As String = "Update.bat"

                ' Any attribute, such as read-only, is reset to Normal so that DEL in the batch
                ' can remove the program file.
                If GetAttr(prgPfad) <> 0 Then
                    SetAttr(prgPfad, FileAttribute.Normal)
                End If

                Cls_API.CharToOemA(updatePfad, updatePfad)
                Cls_API.CharToOemA(prgPfad, prgPfad)

                Dim sbBat As String = "@echo on" + vbNewLine
                sbBat = sbBat & "pushd " _
                & """" _
                & Path.GetDirectoryName(prgPfad2) _
                & """" & vbNewLine
                ' The batch checks JaldaVo.ex2 again because it runs later than the File.Exists
                ' test above. If the file is gone by then, it jumps straight to deleting itself.
                sbBat = sbBat & "IF NOT EXIST ""JaldaVo.ex2"" GOTO NoReplace" _
                 & vbNewLine
                sbBat = sbBat & ":TryDel" & vbNewLine
                ' DEL is retried until JaldaVo.exe is really gone, because Shell below returns at
                ' once and this program still holds its file while it exits. The loop ends only
                ' once the process has let go of the file.
                sbBat = sbBat & "DEL ""JaldaVo.exe""" & vbNewLine
                sbBat = sbBat & "IF EXIST ""JaldaVo.exe"" GOTO TryDel" & vbNewLine
                ' /B copies both files as binary. The downloaded JaldaVo.ex2 becomes the new
                ' JaldaVo.exe, and only then is JaldaVo.ex2 removed.
                sbBat = sbBat & "COPY ""JaldaVo.ex2""/B ""JaldaVo.exe""/B" & vbNewLine
                sbBat = sbBat & "DEL ""JaldaVo.ex2""/F" _
                & vbNewLine
                sbBat = sbBat & ":NoReplace" & vbNewLine
                ' As its last step, the batch deletes its own file.
                sbBat = sbBat & "DEL """ _
                & Path.GetFullPath(batDatei) _
                & """/F" & vbNewLine
                sbBat = sbBat & "popd"
                Dim bytFreeFile As Int32
                bytFreeFile = FreeFile()
                FileOpen(bytFreeFile, batDatei, OpenMode.Binary)
                FilePut(bytFreeFile, sbBat)
                FileClose(bytFreeFile)

                ' Shell starts the batch and returns without waiting. The batch file name is
                ' relative, so it is written to and started from the current working directory;
                ' inside the batch, pushd switches to the program directory.
                Call Shell(batDatei, AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                MessageBox.Show("Problem bei der Dateiübernahme nach dem Online-Update." & vl _
                & "Prüfen Sie bitte, ob Sie Schreibberechtigung für das Programmverzeichnis haben." & vl2 _
                & "Originalfehlermeldung:" & vl _
                & ex.Message, _
                "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
    End Sub

    Private Sub Frm_JaldaVo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strInfo As String = String.Empty

        ' Defaults are set first so that settings read or imported later overwrite them.
        DefaultOptionenSetzen()

        cursorHand = False

        Dim komArg As ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
        Dim settDatei As String = String.Empty
        If komArg.Count > 0 Then
            Dim settPfadNeu As String = String.Empty
            ' Every directory argument replaces the settings path, and every existing file
            ' argument replaces the file to open, so the last of each kind wins. An argument that
            ' cannot be read ends the start.
            For Each s As String In komArg
                Try 'wenn Verzeichnis
                    Dim dinfo As New DirectoryInfo(s)
                    ' A nonzero Directory bit counts as True here.
                    If (dinfo.Attributes And FileAttributes.Directory) Then
                        Try
                            ' The file list is read only to prove the directory can be accessed;
                            ' the result is not used. Failure ends the program.
                            If dinfo.Exists Then
                                Dim files() As System.IO.FileInfo = (New DirectoryInfo(s)).GetFiles
                            End If
                        Catch ex As Exception
                            strInfo = "Kommandozeilenargument" _
                            & vl & "'" & s & "'" _
                            & vl & "führt zu Problemen" _
                            & vl2 & "Auf das Verzeichnis kann nicht zugegriffen werden." _
                            & vl & "Somit ist das Speichern der Datei mit den Einstellungen" _
                            & vl & "und das Anlegen von temporären Dateien nicht möglich." _
                            & vl2 & "Legen Sie bitte einen anderen Pfad fest." _
                            & vl2 & "Programmstart wird abgebrochen"
                            MessageBox.Show(strInfo, _
                             "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End Try
                        settPfadNeu = s
                    ElseIf File.Exists(s) Then
                        argDatei = s
                    End If
                Catch ex As Exception
                    strInfo = "Kommandozeilenargument" _
                    & vl & "'" & s & "'" _
                    & vl & "führt zu Problemen" _
                    & vl2 & "Prüfen Sie gegebenenfalls, ob Zugriff auf die Datei" _
                    & vl & "bzw. das Verzeichnis oder Laufwerk besteht." _
                    & vl2 & "Programmstart wird abgebrochen" _
                    & vl2 & "Original-Fehlermeldung:" _
                    & vl & ex.Message
                    MessageBox.Show(strInfo, _
                        "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                End Try
            Next
            If settPfadNeu <> String.Empty Then 'neuer Settingspfad angegeben
                ' A trailing separator is required because later paths are built by plain
                ' concatenation. Example: D:\cfg becomes D:\cfg\, so the undo folder is
                ' D:\cfg\temp and the settings file is D:\cfg\JaldaVoSettings.xml.
                If Not settPfadNeu.EndsWith(vtr) Then
                    settPfadNeu = settPfadNeu & vtr
                End If
                If Not Directory.Exists(settPfadNeu) Then
                    strInfo = "Der über die Kommandozeile angegebene Pfad zum Speichern der Datei mit den" & vl _
                    & "Einstellungen und temporären Dateien" _
                    & vl & "'" & settPfadNeu & "'" _
                    & vl & "existiert nicht." _
                    & vl2 & "Durch die Auswahl von 'Ja' wird versucht das angegebene Verzeichnis zu erstellen" _
                    & vl & "Durch die Auswahl von 'Nein' wird das Programm nicht gestartet"
                    Dim formText As New frm_InfoText
                    formText.Width = 465
                    formText.Height = 225
                    formText.btn_Abbrechen.Visible = False
                    formText.txt_info.Text = strInfo
                    formText.Text = "Programm starten?"
                    ' Only No ends the program. Any other answer keeps the path even though it
                    ' does not exist yet; the folder comes into being when the temp folders below
                    ' are created.
                    If formText.ShowDialog() = Windows.Forms.DialogResult.No Then
                        End
                    Else
                        strInfo = String.Empty
                    End If
                End If
                settPfad = settPfadNeu
            End If
        Else
            settPfad = My.Application.Info.DirectoryPath + vtr
        End If
        ' If no directory argument was given, the settings path falls back to the program
        ' directory.
        If settPfad = String.Empty Then
            settPfad = My.Application.Info.DirectoryPath + vtr
        End If

        Dim prgDatPfad As String = Path.GetDirectoryName(Application.ExecutablePath) + vtr
        settDatei = settPfad + "JaldaVoSettings.xml"
        hilfePfad = My.Application.Info.DirectoryPath & vtr & "JaldaVo.chm"
        ' A path root starting with \\ means a network share. For that case the help file is
        ' marked non-local and gets a path in the temp folder.
        If Path.GetPathRoot(hilfePfad).StartsWith("\\") Then
            boolHilfeLokal = False
            hilfePfadLokal = Path.GetTempPath & vtr & "JaldaVo.chm"
        End If
        vorgehenPfad = My.Application.Info.DirectoryPath & vtr & "JaldaVo_Vorgehensweisen.pdf"
        zusKompPfad = My.Application.Info.DirectoryPath & vtr & "komp_version.txt"

        ' Without this library the start always ends. Yes only opens the update dialog before
        ' ending.
        If Not File.Exists(prgDatPfad + "BetterImageProcessorQuantization.dll") Then
            'Programm beenden
            If MessageBox.Show("Für die Programmausführung notwendige Datei'BetterImageProcessorQuantization.dll' wurde nicht" & vl _
            & "im Verzeichnis der Anwendung gefunden. Diese Datei ist ab JaldaVo-Version 0.5.1.9 notwendig." & vl _
            & "Programmstart wird abgebrochen." & vl2 _
            & "Wollen Sie die Datei aus dem Internet herunterladen?" & vl _
            & "Info: Sie müssen ausnahmsweise nach dem Herunterladen JaldaVo erneut starten." & vl2 _
            & "Ja = Update-Dialog öffnen und Datei(en) herunterladen" & vl _
            & "Nein = Programm beenden", _
             "Fehlende Bibliotheksdatei", MessageBoxButtons.YesNo, MessageBoxIcon.Error _
             ) = Windows.Forms.DialogResult.Yes Then

                Mnu_HilfeOnlineUpdate_Click(mnu_HilfeOnlineUpdate, Nothing)
                End

            Else
                End
            End If
        End If

        undoPfad = settPfad & "temp"
        undoPfadSic = settPfad & "tempSic"

        If Not Directory.Exists(undoPfad) Then
            Try
                ' CreateDirectory also creates missing parent folders. This is how a settings path
                ' confirmed with Yes but not yet present gets created.
                Directory.CreateDirectory(undoPfad)
            Catch ex As Exception
                strInfo = "Verzeichnis zum Speichern der Undo-Informationen konnte nicht angelegt werden" _
               & vl2 & "Programmstart wird abgebrochen" _
               & vl2 & "Original-Fehlermeldung:" _
               & vl & ex.Message
                MessageBox.Show(strInfo, _
                    "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If

        If Not Directory.Exists(undoPfadSic) Then
            Try
                Directory.CreateDirectory(undoPfadSic)
            Catch ex As Exception
                strInfo = "Verzeichnis zum Speichern der Undo-Informationen (Sicherung) konnte nicht angelegt werden" _
                & vl2 & "Programmstart wird abgebrochen" _
                & vl2 & "Original-Fehlermeldung:" _
                & vl & ex.Message
                MessageBox.Show(strInfo, _
                    "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        Else
            ' This branch runs only when tempSic already existed at start. It deletes files left
            ' in the directory held by undoPfad, and any failure ends the start.
            Try
                Dim diUndoPfadSic As DirectoryInfo = New DirectoryInfo(undoPfad)
                If diUndoPfadSic.GetFiles().Length > 0 Then 'Temp-Pfad von zuvor gelöschten Dateien reinigen
                    For Each fi As FileInfo In diUndoPfadSic.GetFiles
                        fi.Delete()
                    Next
                End If
            Catch ex As Exception
                strInfo = "Bereits vorhandene Dateien im Verzeichnis" _
                & vl & "der Undo-Informationen konnten nicht gelöscht werden" _
                & vl2 & "Programmstart wird abgebrochen" _
                & vl2 & "Versuchen Sie Bitte das Problem anhand der " _
                & vl & "Originalfehlermeldung zu lösen:" _
                & vl & ex.Message
                MessageBox.Show(strInfo, _
                    "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If

        If File.Exists(settDatei) Then '1 Settings einlesen
            ' The file is renamed to the _test name and straight back to probe that it can be
            ' changed. Example: JaldaVoSettings.xml becomes JaldaVoSettings_test.xml and then
            ' JaldaVoSettings.xml again. If the second move fails, the file is left under the
            ' _test name, and any failure ends the start.
            Try 'mit Move Test ob Datei schreibgeschützt
                Dim settPfadTest As String = Path.GetDirectoryName(settDatei)
                Dim settDateiTest As String = Path.GetFileNameWithoutExtension(settDatei)
                Dim settDateiTestTarget As String = settPfadTest & vtr & settDateiTest & "_test.xml"
                File.Move(settDatei, settDateiTestTarget)
                File.Move(settDateiTestTarget, settDatei)
            Catch ex As Exception
                strInfo = "Die Datei mit den gespeicherten Einstellungen" _
               & vl & "'" & settDatei & "'" _
               & vl & "ist schreibgeschützt." _
               & vl2 & "Heben Sie bitte den Schreibschutz auf." _
               & vl2 & "Programmstart wird abgebrochen"
                MessageBox.Show(strInfo, _
                    "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
            Dim anzRider As Int32 = 0
            ' A non-empty strInfo after reading shows the info dialog together with the number of
            ' settings read.
            OptionenLesen(settDatei, strInfo, anzRider)
            If strInfo <> String.Empty Then
                strInfo = "Info zu Datei 'JaldaVoSettings.xml' mit den gespeicherten" _
                & " Einstellungen des Programms:" & vl _
                & strInfo & vl2 _
                & "Anzahl eingelesener Einstellungen: " _
                & anzRider.ToString
                Dim formText As New frm_InfoText
                formText.Width = 465
                formText.Height = 250
                formText.btn_Nein.Visible = False
                formText.btn_Abbrechen.Visible = False
                formText.txt_info.ScrollBars = ScrollBars.None
                formText.txt_info.Text = strInfo
                formText.txt_info.Multiline = True
                formText.txt_info.WordWrap = True
                formText.txt_info.SelectionStart = 0
                formText.txt_info.SelectionLength = 0
                formText.Text = "Startinfo zu eingelesenen Einstellungen für 'JaldaVo'"
                formText.ShowDialog()
            End If
        Else '2
            Dim boolImportFlag As Int32 = 0 'merker ob Datei(en) importiert wurde um temp-Einstellungen an Ursprungs-pfad zu speichern
            ' This loop repeats until boolImportFlag is 1. That happens after choosing defaults
            ' (Yes) or after an import that was read and saved. A file with no usable settings, a
            ' failed save or a cancelled file dialog all show the question again. Cancel in the
            ' question ends the program.
            Do
                strInfo = "Bei Programmstart wurde keine Datei 'JaldaVoSettings.xml'" _
                & " mit gespeicherten Einstellungen gefunden." _
                & vl2 & "Die Datei  zur Speicherung der Programmeinstellungen wird beim" _
                & " Beenden des Programms automatisch angelegt im Verzeichnis:" & vl _
                & "'" & settPfad & "'" _
                & vl2 & "Prüfen Sie bitte gegebenenfalls die aktuellen Voreinstellungen" _
                & " über 'Extras - Optionen'" _
                & vl2 & "Durch die Auswahl von 'Ja' werden Standardeinstellungen angewendet." _
                & vl & "Durch die Auswahl von 'Nein' können bereits gespeicherte Einstellungen importiert werden" _
                & vl & "Durch die Auswahl von 'Abbrechen' wird das Programm nicht gestartet."
                Dim formText As New frm_InfoText
                Dim strAntwort As DialogResult
                formText.Width = 490
                formText.Height = 275
                formText.btn_Abbrechen.Visible = True
                formText.txt_info.ScrollBars = ScrollBars.None
                formText.txt_info.Text = strInfo
                formText.txt_info.Multiline = True
                formText.txt_info.WordWrap = True
                formText.txt_info.SelectionStart = 0
                formText.txt_info.SelectionLength = 0
                formText.Text = "Mit Standardeinstellungen starten?"
                strAntwort = formText.ShowDialog(Me)
                If strAntwort = Windows.Forms.DialogResult.No Then
                    Dim [of] As New OpenFileDialog
                    Dim strCOFTitel As String = My.Application.Info.DirectoryPath
                    [of].Title = "Datei mit gespeicherten Einstellungen importieren ..."
                    [of].Filter = "XML-Dateien (*.xml)|*.xml|Alle Dateien (*.*)|*.*"
                    [of].FilterIndex = 0
                    [of].InitialDirectory = strCOFTitel
                    Dim dortDateiVerf As DialogResult = [of].ShowDialog()
                    If dortDateiVerf = Windows.Forms.DialogResult.OK Then
                        strInfo = String.Empty
                        settDatei = [of].FileName
                        Dim anzRider As Int32 = 0
                        OptionenLesen(settDatei, strInfo, anzRider)
                        ' The imported settings are written as JaldaVoSettings.xml into settPfad,
                        ' so the next start finds them there and does not ask again.
                        Dim tempSettDatei As String = settPfad & "JaldaVoSettings.xml"
                        strInfo = "Info zu Datei 'JaldaVoSettings.xml' mit den gespeicherten" _
                        & " Einstellungen des Programms:" & vl _
                        & strInfo & vl2 _
                        & "Anzahl eingelesener Einstellungen: " _
                        & anzRider.ToString & vl2 _
                        & "Datei '" & tempSettDatei & "' wurde gespeichert"
                        ' anzRider of zero or less counts as an unusable file. Nothing is saved,
                        ' and the flag stays 0 so the loop asks again.
                        If anzRider <= 0 Then
                            strInfo = "ACHTUNG: die gewählte Datei enthält keine für JaldaVo geeignete Einstellungen." _
                            & vl2 & "Die Datei wird nicht eingelesen"
                            Dim formText_1 As New frm_InfoText
                            formText_1.Width = 465
                            formText_1.Height = 150
                            formText_1.btn_Ja.Text = "OK"
                            formText_1.btn_Nein.Visible = False
                            formText_1.btn_Abbrechen.Visible = False
                            formText_1.txt_info.ScrollBars = ScrollBars.None
                            formText_1.txt_info.Text = strInfo
                            formText_1.txt_info.Multiline = True
                            formText_1.txt_info.WordWrap = True
                            formText_1.txt_info.SelectionStart = 0
                            formText_1.txt_info.SelectionLength = 0
                            formText_1.Text = "Info zu Import-Datei"
                            formText_1.ShowDialog()
                        Else
                            Try
                                OptionenSpeichern(tempSettDatei, False)
                                boolImportFlag = 1
                                Dim formText_1 As New frm_InfoText
                                formText_1.Width = 465
                                formText_1.Height = 200
                                formText_1.btn_Ja.Text = "OK"
                                formText_1.btn_Nein.Visible = False
                                formText_1.btn_Abbrechen.Visible = False
                                formText_1.txt_info.ScrollBars = ScrollBars.None
                                formText_1.txt_info.Text = strInfo
                                formText_1.txt_info.Multiline = True
                                formText_1.txt_info.WordWrap = True
                                formText_1.txt_info.SelectionStart = 0
                                formText_1.txt_info.SelectionLength = 0
                                formText_1.Text = "Startinfo zu eingelesenen Einstellungen für 'JaldaVo'"
                                formText_1.ShowDialog()
                            Catch ex As Exception
                                MessageBox.Show("Problem beim Speichern der importierten" _
                                & vl & "Einstellungen unter" _
                                & vl & "'" & tempSettDatei & "'" _
                                & vl2 & "Original-Fehlermeldung:" _
                                & vl2 & ex.Message & "Der Import wird abgebrochen", _
                                "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                boolImportFlag = 0
                            End Try
                        End If
                    Else
                        ' After a cancelled file dialog, external programs go back to their
                        ' defaults. The flag stays 0, so the question is shown again.
                        boolImportFlag = 0
                        ExtProg_DefaultSetzen()
                    End If
                ElseIf strAntwort = Windows.Forms.DialogResult.Cancel Then
                    End
                Else
                    boolImportFlag = 1
                    ExtProg_DefaultSetzen()
                End If
            Loop While boolImportFlag = 0
        End If

        AddHandler addedHandlerWindowHKScreen.HotKey, AddressOf AddHandlerEreignisHandlerScreen
        Dim wndHK As Form = addedHandlerWindowHKScreen

        AddHandler addedHandlerWindowHKWindow.HotKey, AddressOf AddHandlerEreignisHandlerWindow
        wndHK = addedHandlerWindowHKWindow

        AddHandler addedHandlerWindowHKElement.HotKey, AddressOf AddHandlerEreignisHandlerElement
        wndHK = addedHandlerWindowHKElement

        maxUndo = sett.UndoAnzahl

        AddHandler addedHandlerWindowHKArea.HotKey, AddressOf AddHandlerEreignisHandlerArea
        wndHK = addedHandlerWindowHKArea

        sett.HotKeyListe_initialisieren()

        ts_Scr.Visible = False

        ' DpiX is stored as a whole number and divided by the 96 dpi base. Example: 120 dpi gives
        ' 1.25, and 144 dpi gives 1.5.
        Dim fX As Int32
        Using g As Graphics = Me.CreateGraphics()
            fX = g.DpiX
        End Using
        screenRes = fX / 96

        OptionenAnwenden()

        ' Options are applied before the hotkeys are refreshed, and the four handlers are already
        ' attached to their windows at that point.
        HotKeysAktualisieren()

        'Daten hinzufügen
        SettingsBeiProgrammstartHinterlegen()

        'speichertyp definieren
        tb_DatSpeichUnt.Tag = sett.Dateiformat

        'Statusleisten-info countdown festlegen
        ptCountDown.X = 20
        ptCountDown.Y = 20

        SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        If File.Exists(hilfePfad) Then
            mnu_HilfeHilfe.Enabled = True
            mnu_HilfeTasten.Enabled = True
        End If
        If File.Exists(vorgehenPfad) Then
            mnu_HilfeVorgehen.Enabled = True
        End If

        'Anzeige der Lupe definieren
        pic_zoom.BorderStyle = BorderStyle.None
        pic_zoom.Location = New Point(0, 3)
        pic_zoom.SizeMode = PictureBoxSizeMode.Normal
        pic_zoom.InterpolationMode = InterpolationMode.NearestNeighbor
        grp_Lupe.Controls.Add(pic_zoom)
        pic_zoom.Dock = DockStyle.Fill

        'Anzeige Bild definieren
        pic_scr.BorderStyle = BorderStyle.None
        pic_scr.Location = New Point(0, 0)
        pic_scr.SizeMode = PictureBoxSizeMode.StretchImage
        pic_scr.InterpolationMode = InterpolationMode.NearestNeighbor
        pnl_pic.Controls.Add(pic_scr)
        Tab_scr_SelectedIndexChanged(tab_scr, Nothing)

        pic_scr.Visible = False

        'Register1-Info erzeugen
        RegisterInfo_Erzeugen(tab_1)

        AddHandler pic_scr.Paint, AddressOf Pic_scr_Paint
        AddHandler pic_scr.MouseDown, AddressOf Pic_scr_MouseDown
        AddHandler pic_scr.MouseLeave, AddressOf Pic_scr_MouseLeave
        AddHandler pic_scr.MouseMove, AddressOf Pic_scr_MouseMove
        AddHandler pic_scr.MouseUp, AddressOf Pic_Scr_MouseUp
        AddHandler pnl_pic.Resize, AddressOf Pnl_pic_Resize
        ' The Resize handler is attached only now, so it is called once by hand to size the image
        ' for the current panel.
        Pnl_pic_Resize(aktPnl, Nothing)

        mnu_DatSpeich.Enabled = False
        tb_DatSpeich.Enabled = False

        'Zoom Info abrufen
        tb_ScrZoomWert.SelectedIndex = 3
        If sett.ZoomOptimal = True Then
            tb_ScrZoomOptAuto.Checked = True
            ' Setting Checked does not raise Click, so the handler is called directly to apply the
            ' automatic zoom.
            Tb_ScrZoomOptAuto_Click(tb_ScrZoomOptAuto, Nothing)
        End If

        'Gitterausgabe erforderlich
        Tb_AnsGitter_Click(tb_AnsGitter, Nothing)

        Menue_Toolbar_GrafikSteuerung(Nothing)

        Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)

        'Formatierung der Bildanzeige erzeugen
        frmPic.MinimumSize = New System.Drawing.Size(50, 50)
        frmPic.FormBorderStyle = FormBorderStyle.None
        frmPic.ShowInTaskbar = False
        frmPic.Controls.Add(New PixelBox)
        ' The index depends on the order of adding. Index 0 is the PixelBox added first, and index
        ' 1 is the Label added after it. Both fill the form, and the label lies behind the
        ' picture.
        Dim p As PixelBox = frmPic.Controls(0)
        p.BorderStyle = BorderStyle.Fixed3D
        p.Dock = DockStyle.Fill
        ' New Color() is the empty color, meaning no preview color is stored. In that case white
        ' is used.
        If sett.RegVorschFarbe = New Color() Then
            p.BackColor = Color.White
        Else
            p.BackColor = sett.RegVorschFarbe
        End If
        p.SizeMode = PictureBoxSizeMode.Zoom

        'Name der Darstellungsebene
        frmPic.Controls.Add(New Label)
        Dim l As Label = frmPic.Controls(1)
        l.AutoSize = False
        l.Dock = DockStyle.Fill
        l.BackColor = Color.White
        l.BorderStyle = BorderStyle.Fixed3D

        frmPic.Width = sett.RegVorschBreite
        frmPic.Height = sett.RegVorschHoehe

        tmClp.Enabled = True

        'Prozess-ID ermitteln
        prozessID = System.Diagnostics.Process.GetCurrentProcess.Id

        'undo
        maxUndo = sett.UndoAnzahl
        UndoRedo_Anzeige()

        ' A file given on the command line is opened only after all setup is done. Its existence
        ' is checked again because it may have been removed since the arguments were read.
        If argDatei <> String.Empty Then 'wenn zu öffnende Datei bei start angegeben
            Dim argDateiVol As String = argDatei
            If File.Exists(argDateiVol) Then
                DateiOeffnen(argDateiVol, False)
            Else
                MessageBox.Show("Per Argument übergebene Datei nicht gefunden:" _
                  & vl & argDatei _
                  , _
                  "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        If sett.AutoMinimierung Then
            Mnu_AnsInfobereich_Click(mnu_AnsInfobereich, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Each hotkey handler acts only when e.Erg is set. It stores the capture kind, checks the
    ''' matching option button, and then runs the same capture as btn_copyscreen.
    ''' </summary>
    Private Sub AddHandlerEreignisHandlerScreen(ByVal sender As Object, ByVal e As HotKeyEreignis)
        If e.Erg Then
            sett.ScreenshotArt = "Screen"
            opt_ScrScreen.Checked = True
            Btncopy_Click(btn_copyscreen, Nothing)
        End If
    End Sub

    Private Sub AddHandlerEreignisHandlerWindow(ByVal sender As Object, ByVal e As HotKeyEreignis)
        If e.Erg Then
            sett.ScreenshotArt = "Window"
            opt_ScrWindow.Checked = True
            Btncopy_Click(btn_copyscreen, Nothing)
        End If
    End Sub

    Private Sub AddHandlerEreignisHandlerElement(ByVal sender As Object, ByVal e As HotKeyEreignis)
        If e.Erg Then
            sett.ScreenshotArt = "Element"
            opt_ScrElem.Checked = True
            Btncopy_Click(btn_copyscreen, Nothing)
        End If
    End Sub

    Private Sub AddHandlerEreignisHandlerArea(ByVal sender As Object, ByVal e As HotKeyEreignis)
        If e.Erg Then
            sett.ScreenshotArt = "Area"
            opt_ScrArea.Checked = True
            Btncopy_Click(btn_copyscreen, Nothing)
        End If
    End Sub

End Class
