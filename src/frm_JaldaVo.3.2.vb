' When the form closes and a JaldaVo.ex2 file lies beside the running executable, a batch file
' Update.bat is written into that folder and started. The batch swaps in the new executable after
' this process has exited. Errors while preparing it are shown in a message box, not thrown.
Option Explicit On
Partial Public Class frm_JaldaVo
	Inherits System.Windows.Forms.Form

	''---------------------------------------------------------------------------------------
	'' Effektives Herunterfahren von JaldaVo nach einem Online-Update
	''---------------------------------------------------------------------------------------
	Private Sub frm_JaldaVo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
		Dim _YYOrg As String
		Dim _YYNew As String
		Dim _YYUpdate As String

		_YYNew = My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar
		_YYOrg = System.Windows.Forms.Application.ExecutablePath
		_YYNew &= "JaldaVo.ex2"
		_YYUpdate = System.Windows.Forms.Application.ExecutablePath

		' Nur wenn JaldaVo.ex2 vorhanden ist
		If System.IO.File.Exists(_YYNew) Then
			' öffnen der Datei zur Ausgabe
			Dim _YYFnB As String
			Dim _YYFnrB As Integer
			Dim _YYdatB As String

			Try
				_YYFnB = IO.Path.Combine(IO.Path.GetDirectoryName(_YYUpdate), "Update.bat")
				' Clears any attribute, such as read-only, on the executable so that the batch's
				' DEL can remove it.
				If GetAttr(_YYOrg) <> 0 Then SetAttr(_YYOrg, FileAttribute.Normal)
				cls_API.CharToOemA(_YYNew, _YYNew)
				cls_API.CharToOemA(_YYOrg, _YYOrg)

				_YYdatB = "@echo on" & vbCrLf
				' The pushd makes the bare file names below resolve in the program directory.
				_YYdatB &= "pushd """ & IO.Path.GetDirectoryName(_YYUpdate) & """" & vbCrLf

				_YYdatB &= "IF NOT EXIST ""JaldaVo.ex2"" GOTO NoReplace" & vbCrLf

				' The loop retries until the executable is gone, which waits out the still-running
				' process.
				_YYdatB &= ":TryDel" & vbCrLf
				_YYdatB &= "DEL ""JaldaVo.exe""" & vbCrLf
				_YYdatB &= "IF EXIST ""JaldaVo.exe"" GOTO TryDel" & vbCrLf

				_YYdatB &= "COPY ""JaldaVo.ex2""" & "/B " & """JaldaVo.exe""" & "/B" & vbCrLf
				_YYdatB &= "DEL ""JaldaVo.ex2""" & "/F" & vbCrLf

				_YYdatB &= ":NoReplace" & vbCrLf
				' Die 2. Zeile löscht die Datei selbst
				_YYdatB &= "DEL """ & _YYFnB & """" & "/F" & vbCrLf
				_YYdatB &= "popd"
				' Shell returns at once, so the form finishes closing while the batch runs
				' minimized.
				_YYFnrB = FreeFile()
				FileOpen(_YYFnrB, _YYFnB, OpenMode.Binary)
				FilePut(_YYFnrB, _YYdatB)
				FileClose(_YYFnrB)
				Shell("""" & _YYFnB & """", Microsoft.VisualBasic.AppWinStyle.MinimizedFocus)
			Catch ex As System.Exception
				MessageBox.Show("Problem bei der Dateiübernahme nach dem Online-Update." & _
				vl & _
				"Prüfen Sie bitte, ob Sie Schreibberechtigung für das Programmverzeichnis haben." & _
				vl2 & _
				"Originalfehlermeldung:" & vl & ex.Message, _
				"Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End If
	End Sub

End Class
