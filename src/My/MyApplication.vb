' Warns when the program is started again while copies are already running, and reports any
' unhandled exception before shutting down. At startup it counts the running processes whose name
' matches this executable's file name. If there is more than one, the user can cancel the start;
' continuing marks Frm_JaldaVo's title with the count. An unhandled exception is shown in a modal
' frm_InfoText dialog, and the application exits afterwards.
Option Strict On
Option Explicit On
Option Infer On

Namespace My
    Partial Friend Class MyApplication
        Dim vl As String = vbNewLine, vl2 As String = vl & vl
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim Prozesse() As System.Diagnostics.Process
            Dim Pfadname As String, Prozesszahl As Integer

            Prozesse = System.Diagnostics.Process.GetProcesses()
            Pfadname = System.Windows.Forms.Application.ExecutablePath
            ' The extension is removed because process names carry none, so "Tool.exe" becomes
            ' "Tool".
            Pfadname = IO.Path.GetFileNameWithoutExtension(Pfadname)

            Prozesszahl = 0
            For Each prozess In Prozesse
                Try
                    ' The count includes this process itself, so 1 means no other copy is running.
                    If String.Equals(prozess.ProcessName, Pfadname, StringComparison.OrdinalIgnoreCase) Then Prozesszahl += 1
                Catch ex As InvalidOperationException
                    ' The process has exited meanwhile and is not counted.
                End Try
            Next

            ' With two older copies running, the count is 3 and the warning appears.
            If Prozesszahl > 1 Then
                ' Button2 ("No") is the default, so Enter cancels; End stops execution at once.
                If MessageBox.Show("ACHTUNG: Das Programm '" & Pfadname & "' wurde bereits gestartet." & vl2 _
                                    & "Durch einen weiteren Start der Anwendung können Probleme mit" & vl _
                                    & "bereits definierten Tastenkombinationen und gespeicherten" & vl _
                                    & "Einstellungen sowie den Funktionalitäten'Rückgängig' bzw. 'Wiederholen' auftreten." & vl2 _
                                    & "Wollen Sie die Anwendung wirklich ein weiteres Mal starten?", _
                           "Mehrfachstart?", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then End

                ' A count of 2 prefixes the title with "(2) ".
                Frm_JaldaVo.Text = "(" & Prozesszahl.ToString & ") " & Frm_JaldaVo.Text
            End If
        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim MsgStack As String = ""
            ' StackTrace can be Nothing, for example for an exception that was never thrown, so
            ' the text then stays empty.
            If e.Exception.StackTrace IsNot Nothing Then MsgStack = e.Exception.StackTrace.ToString

            Dim frmException As New frm_InfoText With {
                .Width = 500,
                .StartPosition = FormStartPosition.CenterScreen,
                .Text = "Riesenproblem"}
            ' Only the close button remains.
            frmException.btn_Ja.Visible = False : frmException.btn_Nein.Visible = False : frmException.btn_Abbrechen.Text = "Schliessen"
            frmException.txt_info.Text = "Programm wird vorsichtshalber beendet." & vl2 & "Bitte Original-Fehlermeldung beachten:" & vl &
                                         e.Exception.Message & vl2 & MsgStack
            frmException.ShowDialog()

            ' This runs after the modal dialog closes, so the application ends once the user
            ' dismisses it.
            e.ExitApplication = True
        End Sub

    End Class
End Namespace
