''' <summary>
''' Unsichtbares Fenster je Screenshot-Art, dessen Handle RegisterHotKey erhält.
''' Bei WM_HOTKEY wird das Ereignis HotKey mit HotKeyEreignis ausgelöst.
''' </summary>
Public Class frm_HK
    Inherits System.Windows.Forms.Form

    Private Const WM_HOTKEY As Integer = &H312

    Public Event HotKey(ByVal sender As Object, ByVal e As HotKeyEreignis)

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_HOTKEY Then RaiseEvent HotKey(Me, New HotKeyEreignis(True))
        MyBase.WndProc(m)
    End Sub
End Class

''' <summary>
''' Ereignisdaten eines Hotkeys: Erg ist gesetzt, wenn der Hotkey ausgelöst wurde.
''' </summary>
Public Class HotKeyEreignis
    Inherits EventArgs

    Public ReadOnly Erg As Boolean

    Public Sub New(ByVal erg As Boolean)
        Me.Erg = erg
    End Sub
End Class
