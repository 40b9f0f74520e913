Imports System.Drawing

''' <summary>
''' Holds name, size in KB, last write time and the small shell icon of a file or directory. The
''' SmallIcon bitmap belongs to this object and is released by Dispose.
''' </summary>
Public Class cls_FileInfo
    Implements IDisposable

    Public ReadOnly Name As String
    Public ReadOnly Verzeichnis As Boolean
    Public ReadOnly Length As Long
    Public ReadOnly LastChanged As DateTime
    Public ReadOnly SmallIcon As Bitmap

    Sub New(ByVal path As String)
        Dim fi As New System.IO.FileInfo(path)
        Name = fi.Name
        If System.IO.Directory.Exists(path) Then
            ' Directories always report a size of 0.
            Length = 0
            Verzeichnis = True
        Else : Length = ((fi.Length + 1023) \ 1024)
            Verzeichnis = False
        End If

        LastChanged = fi.LastWriteTime
        Dim hFileInfo As IntPtr
        Dim finfo As New cls_API.SHFILEINFO
        cls_API.SHGetFileInfo(path, 0, finfo, Runtime.InteropServices.Marshal.SizeOf(finfo), cls_API.SHGetFileInfoConstants.SHGFI_TYPENAME Or cls_API.SHGetFileInfoConstants.SHGFI_ICON Or cls_API.SHGetFileInfoConstants.SHGFI_SMALLICON)
        hFileInfo = finfo.hIcon
        SmallIcon = Bitmap.FromHicon(hFileInfo)
        cls_API.DestroyIcon(hFileInfo)
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean = False ' Doppelte Aufrufe ermitteln

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The flag makes sure SmallIcon is disposed only once, even if Dispose is called
        ' repeatedly.
        If Not Me.disposedValue Then
            SmallIcon.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie oben in Dispose(ByVal disposing As Boolean) Bereinigungscode ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
