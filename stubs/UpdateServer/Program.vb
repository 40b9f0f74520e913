' Stand-in for the update server www.programm-download.example, which can't be had here.
' A small file server on loopback: it answers GET with the files of one folder, the
' URL's path naming the file (/download/version.txt -> <Ordner>/download/version.txt), with
' Content-Length and Last-Modified. It takes requests in origin form and, so that the program's
' URL stays as it is, in proxy form: start JaldaVo with http_proxy=http://127.0.0.1:<Port>.
' Aufruf: mono UpdateServer.exe <Ordner> [Port, Standard 8080]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program
    Sub Main(args() As String)
        Dim ordner As String = Path.GetFullPath(If(args.Length > 0, args(0), "."))
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 8080)
        Dim server As New TcpListener(IPAddress.Loopback, port)
        server.Start()
        Console.WriteLine("Update-Server: " & ordner & " auf 127.0.0.1:" & port.ToString)
        Do
            Dim client As TcpClient = server.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Bedienen(client, ordner))
        Loop
    End Sub

    Private Sub Bedienen(client As TcpClient, ordner As String)
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim anfrage As String = reader.ReadLine()
                Dim kopfzeile As String = reader.ReadLine()
                While Not String.IsNullOrEmpty(kopfzeile)
                    kopfzeile = reader.ReadLine()
                End While
                If anfrage Is Nothing Then Return
                Dim teile() As String = anfrage.Split(" "c)
                Dim ziel As String = teile(1)
                If ziel.StartsWith("http://") Then ziel = New Uri(ziel).AbsolutePath
                Dim datei As String = Path.Combine(ordner, Uri.UnescapeDataString(ziel).TrimStart("/"c))
                Dim inhalt() As Byte
                Dim kopf As New StringBuilder
                If File.Exists(datei) Then
                    inhalt = File.ReadAllBytes(datei)
                    kopf.Append("HTTP/1.1 200 OK" & vbCrLf)
                    kopf.Append("Last-Modified: " & File.GetLastWriteTimeUtc(datei).ToString("r") & vbCrLf)
                Else
                    inhalt = Encoding.ASCII.GetBytes("Nicht gefunden")
                    kopf.Append("HTTP/1.1 404 Not Found" & vbCrLf)
                End If
                kopf.Append("Content-Type: application/octet-stream" & vbCrLf)
                kopf.Append("Content-Length: " & inhalt.Length.ToString & vbCrLf)
                kopf.Append("Connection: close" & vbCrLf & vbCrLf)
                Dim kopfBytes() As Byte = Encoding.ASCII.GetBytes(kopf.ToString)
                stream.Write(kopfBytes, 0, kopfBytes.Length)
                stream.Write(inhalt, 0, inhalt.Length)
            End Using
        Catch ex As Exception
            Console.WriteLine("Fehler: " & ex.Message)
        End Try
    End Sub
End Module
