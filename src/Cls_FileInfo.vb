Imports System.IO

''' <summary>
''' Snapshot of the name, size, time stamp and small shell icon of a file or directory. Dispose
''' releases the icon bitmap.
''' </summary>
Public Class Cls_FileInfo
  Implements IDisposable
  Public ReadOnly Name As String
  Public ReadOnly Verzeichnis As Boolean
  Public ReadOnly Length As Long
  Public ReadOnly LastChanged As Date
  Public ReadOnly SmallIcon As Bitmap
  Public Sub New(path As String)
    Dim dInfo As New FileInfo(path)
    Name = dInfo.Name
    ' Directories report a length of 0 because FileInfo.Length throws for a directory.
    If Directory.Exists(path) Then
      Length = 0
      Verzeichnis = True
    Else
      ' Size in KiB, rounded up: 1 byte gives 1, 1024 gives 1, 1025 gives 2, and 0 gives 0.
      Length = ((dInfo.Length + 1023) \ 1024)
      Verzeichnis = False
    End If

    LastChanged = dInfo.LastWriteTime
    Dim sfi As New Cls_API.SHFILEINFO()
    ' shell32 fehlt außerhalb von Windows: dann ohne Symbol (SmallIcon bleibt Nothing)
    Try
      Cls_API.SHGetFileInfo(path, 0, sfi, Runtime.InteropServices.Marshal.SizeOf(sfi), Cls_API.SHGetFileInfoConstants.SHGFI_TYPENAME Or Cls_API.SHGetFileInfoConstants.SHGFI_ICON Or Cls_API.SHGetFileInfoConstants.SHGFI_SMALLICON)
    Catch ex As DllNotFoundException
      Return
    Catch ex As EntryPointNotFoundException
      Return
    End Try
    Dim icon As System.IntPtr = sfi.hIcon
    SmallIcon = Bitmap.FromHicon(icon)
    ' The icon from SHGetFileInfo belongs to the caller, and the handle must stay valid until
    ' FromHicon has run.
    Cls_API.DestroyIcon(icon)
  End Sub

#Region "IDisposable Support"
  Private disposedValue As Boolean ' So ermitteln Sie überflüssige Aufrufe

  Protected Overridable Sub Dispose(disposing As Boolean)
    If Not Me.disposedValue Then
      ' The disposedValue guard makes repeated Dispose calls harmless.
      If SmallIcon IsNot Nothing Then SmallIcon.Dispose()
    End If
    Me.disposedValue = True
  End Sub

  ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode in Dispose(disposing As Boolean) weiter oben hinzu.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

End Class
