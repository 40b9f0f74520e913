Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports JaldaVo

''' <summary>Online-Update gegen den Ersatz-Update-Server aus stubs/UpdateServer.</summary>
<Collection("Oberflaeche")>
Public Class UpdateTests

    Private Shared Function FreierPort() As Integer
        ' Port 0 lets the system choose a free port. The listener is stopped straight away so the
        ' server can bind it.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    Private Shared Function ServerStarten(ordner As String, port As Integer) As Process
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateServer.exe")
        ' The server runs under mono with the served folder and the port as arguments, and is
        ' launched directly rather than through the shell.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & ordner & """ " & port.ToString) With {.UseShellExecute = False})
        ' Polls up to 50 times at 100 ms, about 5 seconds, until a TCP connection succeeds. The
        ' probe connection is closed immediately.
        For i As Integer = 1 To 50
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return p
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New TimeoutException("Update-Server startet nicht")
    End Function

    ''' <summary>Öffnet Hilfe > Online-Aktualisierung, prüft den Status und liest das Ergebnis.</summary>
    Private Shared Function StatusPruefen(frm As Frm_JaldaVo, Optional vorher As Action(Of String) = Nothing, Optional danach As Action(Of frm_onlUpdate) = Nothing) As String()
        Dim erg As String() = Nothing
        Antworten(Mit(Of frm_onlUpdate)(Sub(f)
                                            'vorher erhält die lokale Version, wie der Dialog sie zeigt
                                            If vorher IsNot Nothing Then vorher(f.lbl_01LokalExe.Text)
                                            f.btn_Status.PerformClick()
                                            ' The status text, the info button's visibility as
                                            ' "True" or "False", and the info label text.
                                            erg = {f.lbl_01BemExe.Text, f.btn_info.Visible.ToString, f.lbl_Info.Text}
                                            If danach IsNot Nothing Then danach(f)
                                            f.btn_Schliessen.PerformClick()
                                        End Sub))
        Ausfuehren(Sub() frm.mnu_HilfeOnlineUpdate.PerformClick())
        Return erg
    End Function

    <Fact>
    Public Sub Statuspruefung_meldet_Update_keine_Aenderung_und_fehlende_Verbindung()
        Dim ordner As String = NeuerOrdner()
        Dim serverOrdner As String = NeuerOrdner()
        Directory.CreateDirectory(Path.Combine(serverOrdner, "download"))
        Dim versionDatei As String = Path.Combine(serverOrdner, "download", "version.txt")
        File.WriteAllText(Path.Combine(serverOrdner, "download", "updInfo.txt"), "Neue Version")
        File.WriteAllText(Path.Combine(serverOrdner, "download", "JaldaVo.chm"), "Hilfe")
        File.WriteAllText(Path.Combine(serverOrdner, "download", "komp_version.txt"), "komp.zip")
        File.WriteAllText(Path.Combine(serverOrdner, "download", "komp_updInfo.txt"), "Neue Komponenten")
        File.WriteAllText(Path.Combine(serverOrdner, "download", "komp.zip"), "Komponente")
        ' Downloads land in the test's base directory, so both files are deleted in Finally.
        Dim hilfe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JaldaVo.chm")
        Dim komp As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "komp.zip")
        Dim port As Integer = FreierPort()
        Dim server As Process = ServerStarten(serverOrdner, port)
        'wie http_proxy=http://127.0.0.1:<Port>: die URL des Programms bleibt, der Server ist dieser Rechner
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        Dim frm = ErsterStartIn(ordner)
        Try
            ' Appending ".1" to the local version makes the server's version differ, so the status
            ' reports an update.
            Dim neuer = StatusPruefen(frm, Sub(lokal) File.WriteAllText(versionDatei, lokal & ".1"),
                                      Sub(f)
                                               'nur die Zusatzkomponenten angekreuzt: der Download läuft
                                               For Each chk In {f.chk_UpdateZus, f.chk_UpdateExe, f.chk_UpdateHilfe, f.chk_UpdateVw}
                                                   ' Unchecking all four first means each btn_Update
                                                   ' click downloads only the single item checked.
                                                   chk.Checked = False
                                               Next
                                               f.chk_UpdateZus.Checked = True
                                               f.btn_Update.PerformClick()
                                               f.chk_UpdateZus.Checked = False
                                               f.chk_UpdateHilfe.Checked = True
                                               f.btn_Update.PerformClick()
                                           End Sub)
            ' Take(2) ignores the info text and compares only the status and the button
            ' visibility.
            Assert.Equal({"Update möglich", "True"}, neuer.Take(2))
            Assert.Equal("Komponente", File.ReadAllText(komp))
            Assert.Equal("Hilfe", File.ReadAllText(hilfe))

            ' Writing the local version unchanged gives the no-update status, with the info button
            ' hidden.
            Assert.Equal({"Aktuelle Version bereits vorhanden", "False"}, StatusPruefen(frm, Sub(lokal) File.WriteAllText(versionDatei, lokal)).Take(2))

            server.Kill()
            ' Waiting for exit ensures the next check finds no server; index 2 is the info label
            ' text.
            server.WaitForExit()
            Assert.StartsWith("Keine Verbindung zum Internet", StatusPruefen(frm)(2))
            Assert.Empty(Unerwartet)
        Finally
            ' HasExited avoids killing the server again when the test already stopped it.
            If Not server.HasExited Then server.Kill()
            ' komp_version.txt in the base directory is also deleted, so the next run starts
            ' without it.
            For Each datei In {hilfe, komp, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "komp_version.txt")}
                File.Delete(datei)
            Next
            Beenden(frm)
            ' Resetting the default proxy stops later tests from routing requests to the stopped
            ' local port.
            WebRequest.DefaultWebProxy = Nothing
        End Try
    End Sub
End Class
