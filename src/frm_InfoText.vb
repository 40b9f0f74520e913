Public Class frm_InfoText

    Private Sub Frm_InfoText_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Fokus aktivieren:
        'user32 fehlt außerhalb von Windows: dann ohne Fokuswechsel weiter
        Try
            Cls_API.SetForegroundWindow(Handle)
        Catch ex As EntryPointNotFoundException
        Catch ex As DllNotFoundException
        End Try
        ' Unter Mono wächst das Textfeld über die Knöpfe; "Ja" liegt in der Reihenfolge dahinter.
        btn_Ja.BringToFront()
        ' Collapse the selection so the text does not open highlighted.
        txt_info.SelectionStart = 0
        txt_info.SelectionLength = 0
    End Sub

    Private Sub Btn_Abbrechen_Click(sender As Object, e As EventArgs) Handles btn_Abbrechen.Click
        Close()
    End Sub

    Private Sub Chk_Zeilenumbruch_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Zeilenumbruch.CheckedChanged
        txt_info.WordWrap = chk_Zeilenumbruch.Checked
        ' Return focus to the text, taken by the checkbox click.
        txt_info.Focus()
    End Sub
End Class
