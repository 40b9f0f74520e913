Imports System.IO
Imports System.Net
Imports System.Text
Public Class frm_onlUpdate
    ''' <summary>
    ''' Path array passed in by the caller. Index 0 is the running exe, 1 and 2 are the help and PDF
    ''' files whose dates are compared, and 3 is the local component list file read by Status_Lokal
    ''' mode 4.
    ''' </summary>
    Private _pfad() As String
    ''' <summary>
    ''' The exe name with extension, taken from pfad(0). It is shown in the component label and used
    ''' in the restart message after an exe download.
    ''' </summary>
    Private exeDateiMitExt As Object = ""
    ''' <summary>
    ''' The exe name without extension. After a successful exe download it is compared to the
    ''' expected base name, to decide whether to show the rename notice.
    ''' </summary>
    Private exeDateiOhneExt As Object = ""
    ''' <summary>
    ''' Component file names from the server's component list. Status_internet mode 4 refills it on
    ''' each status check, and Btn_Update_Click reads it, so components can only be downloaded after
    ''' a status check has run.
    ''' </summary>
    Private kompMitExt As ArrayList = New ArrayList
    Private schreibBerechtigung As Object = True
    ''' <summary>
    ''' Line break used to build message texts. vl2 is a double break that separates paragraphs.
    ''' </summary>
    Private vl As Object = vbCrLf
    Private vl2 As Object = vbCrLf & vbCrLf
    ''' <summary>
    ''' Requires at least one element in pfad, because both name fields are derived from pfad(0)
    ''' here. Status_Lokal later indexes up to pfad(3).
    ''' </summary>
    Public Sub New(ByVal pfad() As String)
        MyBase.New()
        InitializeComponent()
        _pfad = pfad
        exeDateiOhneExt = IO.Path.GetFileNameWithoutExtension(pfad(0))
        exeDateiMitExt = IO.Path.GetFileName(pfad(0))
    End Sub
    ''' <summary>
    ''' Resets every label and control to a neutral state and fills only the local column. The
    ''' online column stays "-" until Btn_Status_Click runs, and every checkbox stays disabled until
    ''' then.
    ''' </summary>
    Private Sub Frm_onlUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btn_ProbInfo.Visible = False
        lbl_downloadInfo.Visible = False
        lbl_download.Visible = False
        prg_Exe.Visible = False
        prg_Zus.Visible = False
        prg_Hilfe.Visible = False
        prg_Vw.Visible = False
        chk_UpdateExe.Enabled = False
        chk_UpdateZus.Enabled = False
        chk_UpdateHilfe.Enabled = False
        chk_UpdateVw.Enabled = False
        lbl_01KompInfoExe.Text &= "(" & exeDateiMitExt & ")"
        lbl_01LokalExe.Text = "-"
        lbl_01aLokalZus.Text = "-"
        lbl_02LokalHilfe.Text = "-"
        lbl_03LokalVw.Text = "-"
        lbl_01InternetExe.Text = "-"
        lbl_01aInternetZus.Text = "-"
        lbl_02InternetHilfe.Text = "-"
        lbl_03InternetVw.Text = "-"
        lbl_01BemExe.Text = "-"
        lbl_01aBemZus.Text = "-"
        lbl_02BemHilfe.Text = "-"
        lbl_03BemVw.Text = "-"
        btn_Update.Enabled = False
        pic_Internet.Enabled = False
        '
        Dim retVal1 As String = ""
        Dim status1 As String = ""
        ' Mode 0 puts "V" plus the assembly version into both the text and the Tag.
        ' Btn_Status_Click compares that Tag as a string with the server's version text.
        Status_Lokal(0, retVal1, status1)
        lbl_01LokalExe.Text = retVal1
        lbl_01LokalExe.Tag = status1
        '
        Status_Lokal(4, retVal1, status1)
        lbl_01aLokalZus.Text = retVal1
        lbl_01aLokalZus.Tag = status1
        '
        retVal1 = ""
        status1 = ""
        ' For the help and PDF files, the Tag receives the short-date string of the local file.
        ' The status check parses it back into a Date.
        Status_Lokal(1, retVal1, status1)
        lbl_02LokalHilfe.Text = retVal1
        lbl_02LokalHilfe.Tag = status1
        '
        retVal1 = ""
        status1 = ""
        Status_Lokal(2, retVal1, status1)
        lbl_03LokalVw.Text = retVal1
        lbl_03LokalVw.Tag = status1
        '
    End Sub
    ''' <summary>
    ''' Shared handler for all four checkboxes. The update button is enabled only while at least one
    ''' of them is checked.
    ''' </summary>
    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs) Handles chk_UpdateVw.CheckedChanged, chk_UpdateHilfe.CheckedChanged, chk_UpdateExe.CheckedChanged, chk_UpdateZus.CheckedChanged
        Dim itemanzahl As Byte = 0
        If chk_UpdateExe.Checked = True Then itemanzahl += 1
        If chk_UpdateZus.Checked = True Then itemanzahl += 1
        If chk_UpdateHilfe.Checked = True Then itemanzahl += 1
        If chk_UpdateVw.Checked = True Then itemanzahl += 1
        If itemanzahl > 0 Then
            btn_Update.Enabled = True
        Else
            btn_Update.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Runs the online check in a fixed order: version text, program update info, component list,
    ''' component update info, exe size, help file and PDF. It then compares local and online values
    ''' and finally tests write access to the program folder. Any later download depends on the
    ''' checkbox states and the component list left behind by this method.
    ''' </summary>
    Private Sub Btn_Status_Click(sender As Object, e As EventArgs) Handles btn_Status.Click
        Dim retVal As String = ""
        Dim status As String = ""
        Dim dateiAdrInternet As String = ""
        Dim dateiAdrInternet2 As String = ""
        btn_Status.Visible = False
        btn_info.Visible = False
        btn_infoZus.Visible = False
        Cursor = Cursors.WaitCursor
        ' test auf internetverbindung
        Dim serverVerfuegbar As Boolean = False
        dateiAdrInternet = "http://www.programm-download.example/"
        dateiAdrInternet2 = dateiAdrInternet & "download/version.txt"
        ' The first request doubles as the connectivity test. If it fails, status holds the
        ' exception message, which becomes the text behind the problem-info button.
        serverVerfuegbar = Status_internet(0, dateiAdrInternet2, retVal, status)
        If serverVerfuegbar = False Then
            lbl_Info.Text = "Keine Verbindung zum Internet. Statusüberprüfung wird abgebrochen. Prüfen Sie auch evtl. Ihre Firewall-Einstellungen bzw. Proxy-Authentifizierung."
            lbl_01BemExe.Text = "Keine Internetverbindung möglich"
            lbl_01aBemZus.Text = "Keine Internetverbindung möglich"
            lbl_02BemHilfe.Text = "Keine Internetverbindung möglich"
            lbl_03BemVw.Text = "Keine Internetverbindung möglich"
            Cursor = Cursors.Default
            ' infofehlermeldung vorbereiten
            status = "Originalfehlermeldung: " & vl2 & status
            btn_ProbInfo.Tag = status
            btn_ProbInfo.Visible = True
        Else
            lbl_download.Visible = True
            lbl_downloadInfo.Visible = True
            ' exe-version
            lbl_01InternetExe.Text = status
            lbl_01InternetExe.Tag = status
            ' versionsinfo
            dateiAdrInternet2 = dateiAdrInternet & "download/updInfo.txt"
            retVal = ""
            status = ""
            ' The program update info is only stored in btn_info's Tag when the request succeeded.
            ' A Tag that is still Nothing later keeps the info button hidden.
            serverVerfuegbar = Status_internet(0, dateiAdrInternet2, retVal, status)
            If serverVerfuegbar = True Then
                btn_info.Tag = status
            End If
            ' komponenteninfo
            dateiAdrInternet2 = dateiAdrInternet & "download/komp_version.txt"
            retVal = ""
            status = ""
            ' Mode 4 also refills kompMitExt with the component names. On success, status is the
            ' count text "Anz: n".
            serverVerfuegbar = Status_internet(4, dateiAdrInternet2, retVal, status)
            Dim kompAdr As New ArrayList
            Dim vz As String = Application.ExecutablePath
            Dim trennzn As String = IO.Path.DirectorySeparatorChar
            If serverVerfuegbar Then
                Dim askompliste() As String = retVal.Split(vl)
                For Each kompi As String In askompliste
                    kompAdr.Add(vz & trennzn & kompi)
                Next
                ' The count text is compared with the local count text further down. Only equal
                ' strings leave the component checkbox unchecked.
                lbl_01aInternetZus.Text = status
            Else
                lbl_01aInternetZus.Text = "Anz.: 0"
            End If
            ' komponentenversionsinfo
            dateiAdrInternet2 = dateiAdrInternet & "download/komp_updInfo.txt"
            retVal = ""
            status = ""
            serverVerfuegbar = Status_internet(5, dateiAdrInternet2, retVal, status)
            If serverVerfuegbar = True Then
                btn_infoZus.Tag = status
            End If
            ' groesse exe
            dateiAdrInternet2 = dateiAdrInternet & "download/JaldaVo.exe"
            retVal = ""
            status = ""
            ' Mode 3 only reads the Content-Length header. The size is shown in whole kB, using
            ' integer division: 1500 bytes gives "1 kB".
            serverVerfuegbar = Status_internet(3, dateiAdrInternet2, retVal, status)
            lbl_01InternetExe.Text &= " (" & status & ")"
            ' Enabling and checking depend only on whether the file answered. The version and date
            ' comparisons below may uncheck it again.
            chk_UpdateExe.Enabled = serverVerfuegbar
            chk_UpdateExe.Checked = serverVerfuegbar
            '
            dateiAdrInternet2 = dateiAdrInternet & "download/JaldaVo.chm"
            retVal = ""
            status = ""
            serverVerfuegbar = Status_internet(1, dateiAdrInternet2, retVal, status)
            lbl_02InternetHilfe.Text = retVal
            lbl_02InternetHilfe.Tag = status
            chk_UpdateHilfe.Enabled = serverVerfuegbar
            chk_UpdateHilfe.Checked = serverVerfuegbar
            '
            dateiAdrInternet2 = dateiAdrInternet & "download/JaldaVo_Vorgehensweisen.pdf"
            retVal = ""
            status = ""
            serverVerfuegbar = Status_internet(2, dateiAdrInternet2, retVal, status)
            lbl_03InternetVw.Text = retVal
            lbl_03InternetVw.Tag = status
            chk_UpdateVw.Enabled = serverVerfuegbar
            chk_UpdateVw.Checked = serverVerfuegbar
            ' exe vergleich
            Dim noUpdateAvailable As Integer = 0
            ' An empty version text from the server means no comparison is possible, so the exe
            ' cannot be updated.
            If lbl_01InternetExe.Tag = "" Then
                lbl_01BemExe.Text = "Update nicht möglich"
                chk_UpdateExe.Checked = False
                chk_UpdateExe.Enabled = False
                noUpdateAvailable = 99
            ElseIf lbl_01LokalExe.Tag <> lbl_01InternetExe.Tag Then
                lbl_01BemExe.Text = "Update möglich"
                chk_UpdateExe.Checked = True
                If btn_info.Tag IsNot Nothing Then btn_info.Visible = True
            Else
                lbl_01BemExe.Text = "Aktuelle Version bereits vorhanden"
                chk_UpdateExe.Checked = False
                btn_info.Visible = False
                noUpdateAvailable += 1
            End If
            ' zus vergleich
            If btn_infoZus.Tag IsNot Nothing Then
                lbl_01aBemZus.Text = "Update möglich (siehe Info-Button)"
                btn_infoZus.Visible = True
                If lbl_01aLokalZus.Text = lbl_01aInternetZus.Text Then
                    chk_UpdateZus.Checked = False
                Else
                    chk_UpdateZus.Checked = True
                End If
                chk_UpdateZus.Enabled = True
            Else
                lbl_01aBemZus.Text = "Update nicht möglich (keine Komp.)"
                chk_UpdateZus.Checked = False
                chk_UpdateZus.Enabled = False
                btn_infoZus.Visible = False
            End If
            ' datum hilfe
            Dim pc__datumLokal As Date
            Dim pc__datumInternet As Date
            ' If the local date cannot be parsed, TryParse leaves Date.MinValue. That is earlier
            ' than any parsed online date, so a missing local file always leads to "Update
            ' möglich".
            Date.TryParse(lbl_02LokalHilfe.Tag, pc__datumLokal)
            If Date.TryParse(lbl_02InternetHilfe.Tag, pc__datumInternet) = False Then
                lbl_02BemHilfe.Text = "Update nicht möglich"
                chk_UpdateHilfe.Checked = False
                chk_UpdateHilfe.Enabled = False
                noUpdateAvailable += 99
            Else
                ' Both dates come from short-date strings in the current culture, so only the day
                ' is compared. A file changed later on the same day does not count as newer.
                If pc__datumLokal < pc__datumInternet Then
                    lbl_02BemHilfe.Text = "Update möglich"
                    chk_UpdateHilfe.Checked = True
                Else
                    lbl_02BemHilfe.Text = "Aktuelle Version bereits vorhanden"
                    chk_UpdateHilfe.Checked = False
                    noUpdateAvailable += 1
                End If
            End If
            ' datum vw
            Date.TryParse(lbl_03LokalVw.Tag, pc__datumLokal)
            If Date.TryParse(lbl_03InternetVw.Tag, pc__datumInternet) = False Then
                lbl_03BemVw.Text = "Update nicht möglich"
                chk_UpdateVw.Checked = False
                chk_UpdateVw.Enabled = False
                noUpdateAvailable += 99
            Else
                If pc__datumLokal < pc__datumInternet Then
                    lbl_03BemVw.Text = "Update möglich"
                    chk_UpdateVw.Checked = True
                Else
                    lbl_03BemVw.Text = "Aktuelle Version bereits vorhanden"
                    chk_UpdateVw.Checked = False
                    noUpdateAvailable += 1
                End If
            End If
            Cursor = Cursors.Default
            ' schluss meldung
            If noUpdateAvailable = 3 Then
                lbl_Info.Text = "Info: Status-Prüfung abgeschlossen. Alle Komponenten sind aktuell."
            ElseIf noUpdateAvailable < 3 Then
                lbl_Info.Text = "Info: Status-Prüfung abgeschlossen. Komponenten können heruntergeladen werden."
            Else
                lbl_Info.Text = "Info: Status-Prüfung abgeschlossen. Bitte Probleminfo der einzelnen Komponente(n) prüfen."
            End If

            ' auf schreibberechtigungen prüfen
            Dim laufendePrgVz As String = My.Application.Info.DirectoryPath
            Try
                Dim testDatei As String = laufendePrgVz & trennzn & "test.txt"
                Dim schreibDatei As New StreamWriter(testDatei, False)
                schreibDatei.Close()
                File.Delete(testDatei)
            Catch ex As Exception
                btn_Update.Enabled = False
                chk_UpdateExe.Checked = False
                chk_UpdateExe.Enabled = False
                chk_UpdateZus.Checked = False
                chk_UpdateZus.Enabled = False
                chk_UpdateHilfe.Checked = False
                chk_UpdateHilfe.Enabled = False
                chk_UpdateVw.Checked = False
                chk_UpdateVw.Enabled = False
                lbl_Info.Text = "Info: Status-Prüfung abgeschlossen. Aufgrund fehlender Berechtigungen automatisierter Download nicht möglich."

                status = "Sie haben keine Schreibrechte für das Verzeichnis" & vl & "'" & laufendePrgVz & "'" & vl2 & _
                         "Der automatisierte Download der Dateien in das " & _
                         "Programmverzeichnis" & vl & _
                         "ist somit nicht möglich." & vl2 & _
                         "Starten Sie bitte 'JaldaVo' mit administrativen Rechten" & vl & _
                         "oder laden Sie die Dateien aus dem Internet " & _
                         "herunter (www.programm-download.example" & vl & _
                         "bzw. Link im Update-Fenster unten links anklicken) und " & _
                         "kopieren" & vl & _
                         "Sie die Dateien manuell in das Programmverzeichnis."
                MessageBox.Show(status, _
                                "Berechtigungsproblem",
                             MessageBoxButtons.OK,
                             MessageBoxIcon.Exclamation)

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Downloads the checked items in the order exe, components, help, PDF. The first failed
    ''' download stops the method, so later items are not fetched; the status and close buttons are
    ''' enabled again and the update button is disabled.
    ''' </summary>
    Private Sub Btn_Update_Click(sender As Object, e As EventArgs) Handles btn_Update.Click

        Dim finishExe As Boolean = False
        Dim dateiAdrInternet As String = "http://www.programm-download.example/"
        Dim dateiAdrInternet2 As String = ""
        Dim trennz = IO.Path.DirectorySeparatorChar
        Dim laufendePrgVz As String = My.Application.Info.DirectoryPath
        Dim dateiAdrLokal As String = ""
        Dim dateiAdrLokal2 As String = ""
        Cursor = Cursors.WaitCursor
        btn_Status.Enabled = False
        btn_Schliessen.Enabled = False
        ' exe-Datei
        If chk_UpdateExe.Checked = True Then
            dateiAdrInternet2 = dateiAdrInternet & "download/JaldaVo.exe"
            ' The exe is first saved under a different extension and then moved to a second name.
            ' The file in use is never written here.
            dateiAdrLokal = laufendePrgVz & trennz & "JaldaVo.ext"
            dateiAdrLokal2 = laufendePrgVz & trennz & "JaldaVo.ex2"
            If Download(0, dateiAdrLokal, dateiAdrInternet2) Then
                ' If the second-stage file already exists, the download is reported as done
                ' earlier and the exe checkbox is cleared. The freshly downloaded file stays under
                ' the first name.
                If File.Exists(dateiAdrLokal2) Then
                    lbl_Info.Text = "Info: Download Datei 'JaldaVo.exe' bereits heruntergeladen"
                    chk_UpdateExe.Checked = False
                Else
                    lbl_Info.Text = "Info: Download Datei 'JaldaVo.exe' abgeschlossen"
                    finishExe = True
                    File.Move(dateiAdrLokal, dateiAdrLokal2)
                End If
            Else
                lbl_Info.Text = "Info: Download Datei 'JaldaVo.exe' abgebrochen"
                btn_Status.Enabled = True
                btn_Update.Enabled = False
                btn_Schliessen.Enabled = True
                ' Download already deletes its .part file on failure. This removes a first-stage
                ' file that may remain from an earlier run.
                If File.Exists(dateiAdrLokal) Then
                    File.Delete(dateiAdrLokal)
                End If
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ' zus komponentenzip-Dateien
        If chk_UpdateZus.Checked = True Then
            ' A failed component download skips komp_version.txt and ends in the abort below.
            Dim kompGeladen As Boolean = True
            ' kompMitExt holds the names listed by the last status check. Each name is appended to
            ' both the server folder and the program folder.
            For Each acZipDatei In kompMitExt
                dateiAdrInternet2 = dateiAdrInternet & "download/" & acZipDatei
                dateiAdrLokal = laufendePrgVz & trennz & acZipDatei
                ' Names that resolve outside the program folder, for example through ".."
                ' segments, are skipped without a download.
                If Not IstImVerzeichnis(laufendePrgVz, dateiAdrLokal) Then Continue For
                kompGeladen = Download(4, dateiAdrLokal, dateiAdrInternet2)
                If Not kompGeladen Then Exit For
            Next
            dateiAdrInternet2 = dateiAdrInternet & "download/komp_version.txt"
            dateiAdrLokal = laufendePrgVz & trennz & "komp_version.txt"
            ' The component list file is only fetched after all zips succeeded. AndAlso keeps it
            ' from being requested once kompGeladen is False.
            If kompGeladen AndAlso Download(5, dateiAdrLokal, dateiAdrInternet2) Then
                lbl_Info.Text = "Info: Download Zusatzkomponenten für 'JaldaVo.exe' abgeschlossen"
            Else
                lbl_Info.Text = "Info: Download Zusatzkomponenten für 'JaldaVo.exe' abgebrochen"
                btn_Status.Enabled = True
                btn_Update.Enabled = False
                btn_Schliessen.Enabled = True
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ' hilfe
        If chk_UpdateHilfe.Checked = True Then
            dateiAdrInternet2 = dateiAdrInternet & "download/JaldaVo.chm"
            dateiAdrLokal = laufendePrgVz & trennz & "JaldaVo.chm"
            If Download(1, dateiAdrLokal, dateiAdrInternet2) Then
                lbl_Info.Text = "Info: Download Datei 'JaldaVo.chm' abgeschlossen"
            Else
                lbl_Info.Text = "Info: Download Datei 'JaldaVo.chm' abgebrochen"
                btn_Status.Enabled = True
                btn_Update.Enabled = False
                btn_Schliessen.Enabled = True
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ' voraussetzungen
        If chk_UpdateVw.Checked = True Then
            dateiAdrInternet2 = dateiAdrInternet & "download/JaldaVo_Vorgehensweisen.pdf"
            dateiAdrLokal = laufendePrgVz & trennz & "JaldaVo_Vorgehensweisen.pdf"
            If Download(2, dateiAdrLokal, dateiAdrInternet2) Then
                lbl_Info.Text = "Info: Download Datei 'JaldaVo_Vorgehensweisen.pdf' abgeschlossen"
            Else
                lbl_Info.Text = "Info: Download Datei 'JaldaVo_Vorgehensweisen.pdf' abgebrochen"
                btn_Status.Enabled = True
                btn_Update.Enabled = False
                btn_Schliessen.Enabled = True
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Cursor = Cursors.Default
        btn_Status.Enabled = True
        btn_Schliessen.Enabled = True
        ' finishExe is only set when the new exe was moved into its second-stage name during this
        ' run.
        If finishExe Then
            lbl_Info.Text = "ACHTUNG: Neue Version von '" & exeDateiMitExt & "' steht erst nach dem " & _
                         "Beenden und Neustart von '" & exeDateiMitExt & "'" & _
                         "zur Verfügung"
            ' If the program was started under another name, the user is told that the download
            ' will take that name after the program ends.
            If exeDateiOhneExt <> "JaldaVo" Then
                MessageBox.Show("Die Original-Datei 'JaldaVo.exe' wurde als '" & exeDateiMitExt & "' gestartet." & vl2 & _
                                "Die heruntergeladene Datei wird " & _
                                "nach dem Beenden des Programms entsprechend " & _
                                "der Vorgabe in '" & exeDateiMitExt & "' umbenannt.", _
                                "Download-Info",
                             MessageBoxButtons.OK,
                             MessageBoxIcon.Information)
            End If
        Else
            lbl_Info.Text = "-"
        End If
    End Sub
    ''' <summary>
    ''' Returns True only if datei, once made absolute, lies inside basisVz. The base always gets
    ''' exactly one trailing separator, so a base of "C:\App" matches "C:\App\x.zip" but not
    ''' "C:\AppOld\x.zip". The comparison ignores case. Any exception from path resolution, such as
    ''' invalid characters, returns False.
    ''' </summary>
    Private Function IstImVerzeichnis(ByVal basisVz As String, ByVal datei As String) As Boolean
        Try
            Dim basis As String = IO.Path.GetFullPath(basisVz).TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
            Dim ziel As String = IO.Path.GetFullPath(datei)
            Return ziel.StartsWith(basis, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Streams url into dateiLokal and shows progress in the form row chosen by art. The art codes
    ''' match Status_internet: 0 exe, 1 help, 2 PDF, and 4 and 5 for component zips and the list,
    ''' which share one row. Returns True only when the whole body was written and moved into place.
    ''' </summary>
    Private Function Download(ByVal art As Byte, ByVal dateiLokal As String, ByVal url As String) As Boolean
        Dim retVal As Boolean = False
        Dim prgBar As New ProgressBar
        Dim lbletBemerkung As New Label
        Dim zielDatei As IO.FileStream = Nothing
        Dim swRes As HttpWebResponse = Nothing
        Dim quelle As Stream = Nothing
        ' Data goes to a ".part" file first. An existing target is replaced only after the
        ' complete body has arrived.
        Dim teilDatei As String = dateiLokal & ".part"
        Try
            zielDatei = New IO.FileStream(teilDatei, IO.FileMode.Create)
            Dim wpfRead As HttpWebRequest = HttpWebRequest.Create(url)
            ' The timeout of 1000 ms applies to each read or write on the stream, not to the whole
            ' download.
            wpfRead.ReadWriteTimeout = 1000
            swRes = wpfRead.GetResponse()
            quelle = swRes.GetResponseStream()
            ' A buffer of 1000 bytes, indices 0 to 999, matching the count passed to Read.
            Dim dateipuffer(999) As Byte
            Dim Groesse As Integer
            ' An art value without a case keeps the ProgressBar and Label created above, which are
            ' not part of the form, so no progress is shown.
            Select Case art
                Case 0
                    lbletBemerkung = lbl_01BemExe
                    prgBar = prg_Exe
                Case 1
                    lbletBemerkung = lbl_02BemHilfe
                    prgBar = prg_Hilfe
                Case 2
                    lbletBemerkung = lbl_03BemVw
                    prgBar = prg_Vw
                Case 4
                    lbletBemerkung = lbl_01aBemZus
                    prgBar = prg_Zus
                Case 5
                    lbletBemerkung = lbl_01aBemZus
                    prgBar = prg_Zus
            End Select
            lbletBemerkung.Visible = False
            prgBar.Visible = True
            ' ContentLength is -1 when the server sends no length. Max turns that into 0, and the
            ' clamp below then keeps Value at 0.
            prgBar.Maximum = Math.Max(swRes.ContentLength, 0)
            Do
                Groesse = quelle.Read(dateipuffer, 0, 1000)
                zielDatei.Write(dateipuffer, 0, Groesse)
                ' Keeps Value within the range the ProgressBar accepts. With Maximum 2500, Value
                ' 2000 and a 1000-byte read, 3000 would exceed it, so Value is set to 2500.
                If (prgBar.Value + Groesse) <= prgBar.Maximum Then
                    prgBar.Value += Groesse
                Else
                    prgBar.Value = prgBar.Maximum
                End If
            Loop Until Groesse = 0
            prgBar.Value = prgBar.Maximum
            lbletBemerkung.Text = "Download abgeschlossen"
            quelle.Close()
            zielDatei.Close()
            ' The stream is closed before the move, because an open FileStream would lock the
            ' .part file.
            If File.Exists(dateiLokal) Then File.Delete(dateiLokal)
            File.Move(teilDatei, dateiLokal)
            retVal = True
            lbletBemerkung.Visible = True
            prgBar.Visible = False
            lbletBemerkung.Refresh()
        Catch ex As WebException
            If zielDatei IsNot Nothing Then zielDatei.Close()
            MessageBox.Show("Probleme beim Download. Prüfen Sie bitte Ihre" & vl & _
                                  "Verbindung zum Internet und starten Sie gegebenenfalls" & vl & _
                                  "testweise Ihren Internet-Browser." & vl2 & _
                                  "Versuchen Sie das Problem anhand der Originalfehlermeldung" & vl & _
                                  "zu lösen:" & vl2 & _
                                  ex.Message,
                                   "Problem",
                                 MessageBoxButtons.OK,
                                 MessageBoxIcon.Exclamation)
            lbletBemerkung.Text = "Problem"
            retVal = False
        Finally
            If quelle IsNot Nothing Then quelle.Close()
            If swRes IsNot Nothing Then swRes.Close()
            If zielDatei IsNot Nothing Then zielDatei.Close()
            ' Any unsuccessful run removes the partial file, so no ".part" file is left over for
            ' the next attempt.
            If Not retVal AndAlso File.Exists(teilDatei) Then File.Delete(teilDatei)
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' The Tag holds the original exception text collected by Btn_Status_Click when the
    ''' connectivity test failed.
    ''' </summary>
    Private Sub Btn_ProbInfo_Click(sender As Object, e As EventArgs) Handles btn_ProbInfo.Click
        If btn_ProbInfo.Tag IsNot Nothing Then
            MessageBox.Show(btn_ProbInfo.Tag.ToString, "Verbindungsproblem", MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' Opens the shared info form as a plain text viewer with a single close button. Show makes it
    ''' modeless, so the update window stays usable.
    ''' </summary>
    Private Sub Btn_info_Click(sender As Object, e As EventArgs) Handles btn_info.Click
        If btn_info.Tag IsNot Nothing Then
            Dim infoFenster As New frm_InfoText
            With infoFenster
                .btn_Ja.Visible = False
                .btn_Nein.Visible = False
                .btn_Abbrechen.Text = "Schliessen"
                .Text = "Update-Info zu Programmversion"
                .CancelButton = .btn_Abbrechen
                Dim infoText As String = ""
                If btn_info.Tag IsNot Nothing Then
                    infoText = btn_info.Tag.ToString
                Else
                    infoText = "Keine Info vorhanden"
                End If
                .Width = 500
                .txt_info.WordWrap = True
                .txt_info.Text = infoText
                .StartPosition = FormStartPosition.CenterParent

                .Show()
            End With
        Else
            MessageBox.Show("Update-Info kann nicht angezeigt werden" & vl2 & _
                                  "Möglicherweise konnte die Datei mit den" & vl & _
                                  "Infos nicht heruntergeladen werden",
                                    "Problem",
                                  MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' Same viewer as Btn_info_Click, filled with the component update info stored during the
    ''' status check.
    ''' </summary>
    Private Sub Btn_infoZus_Click(sender As Object, e As EventArgs) Handles btn_infoZus.Click
        If btn_infoZus.Tag IsNot Nothing Then
            Dim infoFenster As New frm_InfoText
            With infoFenster
                .btn_Ja.Visible = False
                .btn_Nein.Visible = False
                .btn_Abbrechen.Text = "Schliessen"
                .Text = "Update-Info zu Komponenten"
                .CancelButton = .btn_Abbrechen
                Dim infoText As String = ""
                If btn_infoZus.Tag IsNot Nothing Then
                    infoText = btn_infoZus.Tag.ToString
                Else
                    infoText = "Keine Info vorhanden"
                End If
                .Width = 500
                .txt_info.WordWrap = True
                .txt_info.Text = infoText
                .StartPosition = FormStartPosition.CenterParent

                .Show()
            End With
        Else
            MessageBox.Show("Update-Info kann nicht angezeigt werden" & vl2 & _
                                  "Möglicherweise konnte die Datei mit den" & vl & _
                                  "Infos nicht heruntergeladen werden",
                                    "Problem",
                                  MessageBoxButtons.OK)
        End If
    End Sub
    Private Sub Lbl_download_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_download.LinkClicked
        Try
            ' Opens the full archive with the system's default handler for the address. Errors
            ' from starting that handler are shown as a message.
            Process.Start("http://www.programm-download.example/download/JaldaVo.zip")
        Catch ex As Exception
            MessageBox.Show("Problem beim Download der Komponenten." & vl & _
                                        "Download wird abgebrochen" & vl2 & _
                                        "Original-Fehlermeldung:" & vl & _
                                        ex.Message,
                                  "Problem",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub Btn_Schliessen_Click(sender As Object, e As EventArgs) Handles btn_Schliessen.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fetches url and reads it according to art: 0 and 5 read the whole text, 1 and 2 the date and
    ''' size, 3 only the size, and 4 a component list. The display text goes to statusInhalt and the
    ''' value used for comparisons to status. Returns True once the response was read; on failure
    ''' status carries the exception message.
    ''' </summary>
    Private Function Status_internet(ByVal art As Byte, ByVal url As String, ByRef statusInhalt As String, ByRef status As String) As Boolean
        Dim retVal As Boolean = False
        Dim retWert1 As String = ""
        Dim retWert2 As String = ""
        Dim retStatus As String = ""
        Dim existDatei As Boolean = False
        Dim response As HttpWebResponse = Nothing
        Try
            Dim request As HttpWebRequest = HttpWebRequest.Create(url)
            response = request.GetResponse
            ' zu testzwecken
            existDatei = True
            Dim reader As IO.StreamReader
            Select Case art
                Case 0 ' Version.txt
                    reader = New IO.StreamReader(response.GetResponseStream())
                    Dim sb As New StringBuilder
                    Dim line As String = ""
                    Do
                        line = reader.ReadLine()
                        sb.AppendLine(line)
                    Loop While line IsNot Nothing
                    reader.Close()
                    retStatus = "OK"
                    retWert1 = sb.ToString.Trim
                    status = retWert1
                Case 1, 2
                    ' Short-date format in the current culture. Btn_Status_Click parses it back
                    ' with the same culture.
                    retWert1 = response.LastModified.ToString("d")
                    ' Integer division truncates: 2,560,000 bytes give 2500 and the text "2500
                    ' kB".
                    retWert2 = (response.ContentLength \ 1024).ToString & " kB"
                    retStatus = "OK"
                    status = retWert1
                Case 3
                    retWert2 = (response.ContentLength \ 1024).ToString & " kB"
                    retStatus = "OK"
                    status = retWert2
                Case 4 ' ex-zip komp liste
                    reader = New IO.StreamReader(response.GetResponseStream())
                    Dim sb As New StringBuilder
                    Dim line As String = ""
                    Dim anz As Integer = 0
                    ' Cleared before reading, so a second status check replaces the list rather
                    ' than appending to it.
                    kompMitExt.Clear()
                    Do
                        line = reader.ReadLine()
                        ' In VB, a Nothing string equals "", so blank lines and the end-of-stream
                        ' Nothing are neither stored nor counted.
                        If line <> "" Then
                            sb.AppendLine(line)
                            kompMitExt.Add(line)
                            anz += 1
                        End If
                    Loop While line IsNot Nothing
                    reader.Close()
                    retStatus = "OK"
                    retWert1 = sb.ToString.Trim
                    retWert2 = anz.ToString
                ' Callers of mode 5 use only the return value and status.
                Case 5 ' version.txt zus
                    reader = New IO.StreamReader(response.GetResponseStream())
                    Dim sb As New StringBuilder
                    Dim line As String = ""
                    Do
                        line = reader.ReadLine()
                        sb.AppendLine(line)
                    Loop While line IsNot Nothing
                    reader.Close()
                    retWert1 = sb.ToString.Trim
                    status = retWert1
            End Select
            retVal = True
            response.Close()
        Catch ex As WebException
            If existDatei Then
                MessageBox.Show("Probleme bei der Statusüberprüfung" & vbCrLf & vbCrLf & _
                                   ex.Message,
                                    "Problem",
                                  MessageBoxButtons.OK,
                                  MessageBoxIcon.Exclamation)
            End If
            retStatus = "NOK"
            retVal = False
            status = ex.Message
        Catch ex As Exception
            retStatus = "NOK"
            retVal = False
            status = ex.Message
        Finally
            If response IsNot Nothing Then response.Close()
        End Try

        ' Combines both values for display. For art 1 this gives the date followed by the size in
        ' brackets, for example "… (2500 kB)". For art 3 retWert1 is empty, giving " (2500 kB)".
        ' For art 0 retWert2 is empty, giving the text followed by "()".
        If retStatus = "OK" Then
            If art = 4 Then
                statusInhalt = retWert1
                status = "Anz: " & retWert2
            Else
                statusInhalt = retWert1 & " (" & retWert2 & ")"
            End If
        Else
            If art = 4 Then
                statusInhalt = "Datei(en) nicht gefunden"
            Else
                statusInhalt = "Datei nicht gefunden"
            End If
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Local counterpart of Status_internet with the same two outputs. Art 0 gives the program
    ''' version, 1 and 2 give file dates, and 4 gives the number of components listed in _pfad(3).
    ''' Art 3 has no case and falls through to the not-found text.
    ''' </summary>
    Private Sub Status_Lokal(ByVal art As Byte, ByRef statusInhalt As String, ByRef status As String)
        Dim retVal As String = ""
        Dim retStatus As String = ""
        Select Case art
            Case 0
                ' The version comes from the running assembly's info. The file at _pfad(0) is only
                ' checked for existence.
                retVal = "V" & My.Application.Info.Version.ToString
                If File.Exists(_pfad(art)) = True Then
                    Dim dateiInfo As New Cls_FileInfo(_pfad(art))
                    retStatus = "OK"
                    status = retVal
                Else
                    retStatus = "NOK"
                End If
            Case 1, 2
                If File.Exists(_pfad(art)) = True Then
                    Dim dateiInfo As New Cls_FileInfo(_pfad(art))
                    retVal = dateiInfo.LastChanged.ToString("d")
                    retStatus = "OK"
                    status = retVal
                Else
                    retStatus = "NOK"
                End If
            Case 4 ' exe zus. komp info
                retVal = "Anz: "
                ' Mode 4 reads index 3, one below its own art value.
                If File.Exists(_pfad(art - 1)) = True Then
                    Try
                        Dim datei As New System.IO.StreamReader(_pfad(art - 1))
                        Dim line As String = ""
                        Dim anzahl As Integer = 0
                        Do
                            line = datei.ReadLine()
                            ' As in Status_internet, the Nothing returned at end of stream
                            ' compares equal to "", so it is not counted.
                            If line <> "" Then anzahl += 1
                        Loop While line IsNot Nothing
                        datei.Close()
                        retStatus = "OK"
                        retVal &= anzahl.ToString
                        status = retVal
                    Catch ex As Exception
                        retStatus = "NOK"
                        ' A read error yields "Anz: ?". The status stays "NOK", so the caller
                        ' receives the not-found text.
                        retVal &= "?"
                    End Try
                Else
                    retStatus = "NOK"
                End If
        End Select

        If retStatus = "OK" Then
            statusInhalt = retVal
        Else
            statusInhalt = "Datei nicht gefunden"
        End If
    End Sub
End Class
