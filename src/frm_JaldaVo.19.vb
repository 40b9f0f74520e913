' Fills the toolbar and menu entries for three external programs from the settings, and builds and
' registers four global screenshot hotkeys: full screen, window, element and area.
' HotKeysAktualisieren first unregisters every hotkey whose ID is nonzero. It then calls
' hotKeyExtrahieren for each index to turn a settings row into a key code, modifier bits and a
' display text. It registers the hotkey only when the row's enabled flag is "True".
' RegisterGlobalHotKey obtains a global atom as the ID and binds the key to one of four handler
' windows. UnregisterGlobalHotKey reverses both steps, and the shared hotKeyID array uses 0 to
' mean "not registered".
Imports System.IO
Imports System.Math
Imports JVC = JaldaVo
Imports System.Threading

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "ToolStrip"

    ' Rechte Maustat. 

#End Region

#Region " HotKeys"

#End Region

#Region "Externe Prog und Webaufruf"

    ''' <summary>
    ''' Each settings row i holds the program path in column 0, the alias in column 1 and the
    ''' command-line switch in column 2. The row drives one toolbar button and one menu item, which
    ''' are always changed together. A path that is empty or does not exist as a file makes the slot
    ''' show "-", with no icon, and disables it.
    ''' </summary>
    Private Sub externeProgrammme_zuweisen()
        For i As Integer = 0 To 2
            Dim ExtProgName As String = sett.ExtProg(i, 0)
            Dim ExtProgAliasName As String = sett.ExtProg(i, 1)
            ' The leading space separates the switch from the file name in the tooltip. An empty
            ' switch therefore leaves a trailing space, as in "tool.exe ".
            Dim ExtProgSwitch As String = " " & sett.ExtProg(i, 2)
            Dim msg As String = ""
            If System.IO.File.Exists(ExtProgName) Then
                Dim file1 As New cls_FileInfo(ExtProgName)
                ' Only file1.Name goes into the tooltip, so the full path stays out of the menu.
                msg = "Externes Programm " & (i + 1).ToString & " starten (Befehl: '" & file1.Name.ToString & ExtProgSwitch & "')"  ' kein Zugriffspfad im Menü anzeigen

                Select Case i
                    Case 0
                        tb_ExtProg1.Image = file1.SmallIcon
                        tb_ExtProg1.Text = ExtProgAliasName
                        tb_ExtProg1.ToolTipText = msg
                        tb_ExtProg1.Enabled = True
                        mnu_ExExtProg1.Image = file1.SmallIcon
                        mnu_ExExtProg1.Text = ExtProgAliasName
                        mnu_ExExtProg1.ToolTipText = msg
                        mnu_ExExtProg1.Enabled = True
                    Case 1
                        tb_ExtProg2.Image = file1.SmallIcon
                        tb_ExtProg2.Text = ExtProgAliasName
                        tb_ExtProg2.ToolTipText = msg
                        tb_ExtProg2.Enabled = True
                        mnu_ExExtProg2.Image = file1.SmallIcon
                        mnu_ExExtProg2.Text = ExtProgAliasName
                        mnu_ExExtProg2.ToolTipText = msg
                        mnu_ExExtProg2.Enabled = True
                    Case 2
                        tb_ExtProg3.Image = file1.SmallIcon
                        tb_ExtProg3.Text = ExtProgAliasName
                        tb_ExtProg3.ToolTipText = msg
                        tb_ExtProg3.Enabled = True
                        mnu_ExExtProg3.Image = file1.SmallIcon
                        mnu_ExExtProg3.Text = ExtProgAliasName
                        mnu_ExExtProg3.ToolTipText = msg
                        mnu_ExExtProg3.Enabled = True
                End Select

            Else
                msg = "Kein externes Programm " & (i + 1).ToString & " zugewiesen"
                Select Case i
                    Case 0
                        tb_ExtProg1.Image = Nothing
                        tb_ExtProg1.Text = "-"
                        tb_ExtProg1.ToolTipText = msg
                        tb_ExtProg1.Enabled = False
                        mnu_ExExtProg1.Image = Nothing
                        mnu_ExExtProg1.Text = "-"
                        mnu_ExExtProg1.ToolTipText = msg
                        mnu_ExExtProg1.Enabled = False
                    Case 1
                        tb_ExtProg2.Image = Nothing
                        tb_ExtProg2.Text = "-"
                        tb_ExtProg2.ToolTipText = msg
                        tb_ExtProg2.Enabled = False
                        mnu_ExExtProg2.Image = Nothing
                        mnu_ExExtProg2.Text = "-"
                        mnu_ExExtProg2.ToolTipText = msg
                        mnu_ExExtProg2.Enabled = False
                    Case 2
                        tb_ExtProg3.Image = Nothing
                        tb_ExtProg3.Text = "-"
                        tb_ExtProg3.ToolTipText = msg
                        tb_ExtProg3.Enabled = False
                        mnu_ExExtProg3.Image = Nothing
                        mnu_ExExtProg3.Text = "-"
                        mnu_ExExtProg3.ToolTipText = msg
                        mnu_ExExtProg3.Enabled = False
                End Select
            End If

        Next i
    End Sub
#End Region

#Region "set HotKeys"

    ''' <summary>
    ''' Everything is unregistered before any registration, so changed key combinations replace the
    ''' old ones. Otherwise the old ones would stay bound next to the new ones.
    ''' </summary>
    Private Sub HotKeysAktualisieren()
        Dim Hotkey As Integer = 0
        Dim Modifiers As Integer = 0
        ' erst löschen
        For i As Integer = 0 To 3
            If hotKeyID(i) <> 0 Then
                UnregisterGlobalHotKey(i)
            End If
        Next

        ' wieder anlegen und setzen
        ' zuerst -> Fullscreen
        hotKeyExtrahieren(0, Hotkey, Modifiers)
        ' Column 0 of each HotKey row is the enabled flag. The label text is still computed when
        ' the flag is not "True", so the UI shows "Keine Tastenkomb.".
        If sett.HotKey(0, 0) = "True" Then RegisterGlobalHotKey(0, Hotkey, Modifiers)
        ' The reset is needed because hotKeyExtrahieren assigns hotkey only when a list entry
        ' matches. Without it, an index with no match would silently reuse the previous index's
        ' key.
        Hotkey = 0
        Modifiers = 0
        ' dann -> Windowscreen
        hotKeyExtrahieren(1, Hotkey, Modifiers)
        If sett.HotKey(1, 0) = "True" Then RegisterGlobalHotKey(1, Hotkey, Modifiers)
        Hotkey = 0
        Modifiers = 0
        ' dann -> Elementscreen
        hotKeyExtrahieren(2, Hotkey, Modifiers)
        If sett.HotKey(2, 0) = "True" Then RegisterGlobalHotKey(2, Hotkey, Modifiers)
        Hotkey = 0
        Modifiers = 0
        ' dann -> Areascreen
        hotKeyExtrahieren(3, Hotkey, Modifiers)
        If sett.HotKey(3, 0) = "True" Then RegisterGlobalHotKey(3, Hotkey, Modifiers)

    End Sub

    ''' <summary>
    ''' NONE is the first member, so it is also the value 0 that an unassigned variable of this type
    ''' holds.
    ''' </summary>
    Private Enum ScreenShot
        NONE
        DESKTOP
        FENSTER
        ELEMENT
        BEREICH
        HTML
        ABBRUCH
    End Enum

    ''' <summary>
    ''' As in ScreenShot, NONE comes first and is the default value 0.
    ''' </summary>
    Private Enum GrafikStatus
        NONE
        GEOEFFNET
        GESPEICHERT
        SCREENSHOT
        AUSZWISCHENABLAGE
        INZWISCHENABLAGE
        GEAENDERT
    End Enum

    ''' <summary>
    ''' Columns 1 to 3 of the row are the ALT, STRG and UMSCH flags, and column 4 starts with a
    ''' two-character code. That code is matched against the first two characters of the keys in
    ''' HotKeyListe. Column 4 must be at least two characters long and every list key at least five,
    ''' or Substring throws.
    ''' </summary>
    Private Sub hotKeyExtrahieren(ByVal ind As Integer, ByRef hotkey As Integer, ByRef zusatzTasten As Integer)
        ' hotkey für Screernformat als Zahl extrahieren und zusatztasten als zahl und beides anzeigbar machen
        Dim z As String = sett.HotKey(ind, 4).Substring(0, 2)
        Dim SZusatztasten As String = ""

        Dim WERT1 As Integer = 0
        Dim WERT2 As Integer = 0
        Dim WERT3 As Integer = 0

        If sett.HotKey(ind, 1) = "True" Then
            ' The bit values 1, 2 and 4 match the Win32 modifier flags for Alt, Control and Shift
            ' that RegisterHotKey expects.
            WERT1 = 1
            SZusatztasten = "[ALT]"
        End If

        If sett.HotKey(ind, 2) = "True" Then
            WERT2 = 2
            If SZusatztasten.Length > 0 Then
                SZusatztasten &= "+" & "[STRG]"
            Else
                SZusatztasten &= "[STRG]"
            End If
        End If

        If sett.HotKey(ind, 3) = "True" Then
            WERT3 = 4
            If SZusatztasten.Length > 0 Then
                ' The trailing space after "[UMSCH]" ends up inside the displayed text, for
                ' example "[ALT]+[UMSCH] ".
                SZusatztasten &= "+" & "[UMSCH] "
            Else
                SZusatztasten &= "[UMSCH] "
            End If
        End If

        ' Example: with ALT and UMSCH set and STRG not set, the result is 1 Or 0 Or 4 = 5.
        zusatzTasten = WERT1 Or WERT2 Or WERT3

        ' The first key whose two-character prefix matches wins. Its value becomes the key code,
        ' and the key text from offset 5 on is shown in quotes. If nothing matches, hotkey keeps
        ' the caller's value and the text shows only the modifiers.
        For Each x As DictionaryEntry In sett.HotKeyListe
            If x.Key.ToString.Substring(0, 2) = z Then
                hotkey = CType(x.Value, Integer)
                Dim SS As String = "'" & x.Key.ToString.Substring(5) & "'"
                If SZusatztasten.Length > 0 Then
                    SZusatztasten = SZusatztasten & "+" & SS
                Else
                    SZusatztasten = SZusatztasten & SS
                End If
                Exit For
            End If
        Next

        ' im Element als Tooltip anzeigen
        Select Case ind
            ' Each index updates its own label and toolbar tooltip. An enabled hotkey shows the
            ' combination in blue, and a disabled one shows a brown placeholder with "{-}" in the
            ' tooltip.
            Case 0
                If sett.HotKey(ind, 0) = "True" Then
                    lbl_scrScreenHK.Text = SZusatztasten
                    lbl_scrScreenHK.ForeColor = System.Drawing.Color.Blue
                    tb_ScrScreen.ToolTipText = "Komplette(n) Bildschirminhalt(e) als Screenshot { " & SZusatztasten & " }"
                Else
                    lbl_scrScreenHK.Text = "Keine Tastenkomb."
                    lbl_scrScreenHK.ForeColor = System.Drawing.Color.Brown
                    tb_ScrScreen.ToolTipText = "Komplette(n) Bildschirminhalt(e) als Screenshot {-}"
                End If
            Case 1
                If sett.HotKey(ind, 0) = "True" Then
                    lbl_scrWindowHK.Text = SZusatztasten
                    lbl_scrWindowHK.ForeColor = System.Drawing.Color.Blue
                    tb_ScrWindow.ToolTipText = "Aktives Fenster (im Vordergrund) als Screenshot { " & SZusatztasten & " }"
                Else
                    lbl_scrWindowHK.Text = "Keine Tastenkomb."
                    lbl_scrWindowHK.ForeColor = System.Drawing.Color.Brown
                    tb_ScrWindow.ToolTipText = "Aktives Fenster (im Vordergrund) als Screenshot {-}"
                End If
            Case 2
                If sett.HotKey(ind, 0) = "True" Then
                    lbl_scrElemHK.Text = SZusatztasten
                    lbl_scrElemHK.ForeColor = System.Drawing.Color.Blue
                    tb_ScrElem.ToolTipText = "Auszuwählendes Element als Screenshot (mit [Umsch] bei Umrahmung auslösen) { " & SZusatztasten & " }"
                Else
                    lbl_scrElemHK.Text = "Keine Tastenkomb."
                    lbl_scrElemHK.ForeColor = System.Drawing.Color.Brown
                    tb_ScrElem.ToolTipText = "Auszuwählendes Element als Screenshot (mit [Umsch] bei Umrahmung auslösen) {-}"
                End If
            Case 3
                If sett.HotKey(ind, 0) = "True" Then
                    lbl_scrAreaHK.Text = SZusatztasten
                    lbl_scrAreaHK.ForeColor = System.Drawing.Color.Blue
                    tb_ScrArea.ToolTipText = "Zu übernehmenden Bereich als Rechteck für Screenshot { " & SZusatztasten & " }"
                Else
                    lbl_scrAreaHK.Text = "Keine Tastenkomb."
                    lbl_scrAreaHK.ForeColor = System.Drawing.Color.Brown
                    tb_ScrArea.ToolTipText = "Zu übernehmenden Bereich als Rechteck für Screenshot {-}"
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Any exception undoes the registration through UnregisterGlobalHotKey, so hotKeyID(ind) is
    ''' not left pointing at a half-registered atom.
    ''' </summary>
    Public Sub RegisterGlobalHotKey(ByVal ind As Integer, _
                  ByVal hotkey As System.Windows.Forms.Keys, ByVal modifiers As Integer)
        ' ind        steht für: Index  in Abhänhigkeit von HTMLformat und screenFormat
        ' hotkey     steht für Zahl der verwendeten Haupttasten
        ' modifiers  steht für die Zahl der verwendeten Zusatztaste, welche zur
        '            hotKey gehuert
        Dim WindowHandle As System.IntPtr
        Dim tmpHotKeyAtom As String
        Try
            ' The atom name is the managed thread ID as eight hex digits followed by the form
            ' name. It does not include ind, so all four indices request the same atom string.
            ' They are told apart by the handler window each one is registered on.
            tmpHotKeyAtom = System.Threading.Thread.CurrentThread. _
                ManagedThreadId.ToString("X8") & Me.Name
            hotKeyID(ind) = cls_API.GlobalAddAtom(tmpHotKeyAtom)
            ' A zero atom only shows a warning. Execution then continues to RegisterHotKey with ID
            ' 0.
            If hotKeyID(ind) = 0 Then
                fehlerAnzeigen(ind, Err.LastDllError)
            End If

            ' An ind outside 0 to 3 leaves WindowHandle at its default IntPtr.Zero.
            Select Case ind
                Case 0
                    WindowHandle = addedHandlerWindowHKScreen.Handle
                Case 1
                    WindowHandle = addedHandlerWindowHKWindow.Handle
                Case 2
                    WindowHandle = addedHandlerWindowHKElement.Handle
                Case 3
                    WindowHandle = addedHandlerWindowHKArea.Handle
            End Select

            ' RegisterHotKey returns 0 when it fails, for example when the combination is already
            ' registered elsewhere. Err.LastDllError carries the Win32 error code of that call.
            If cls_API.RegisterHotKey(WindowHandle, hotKeyID(ind), modifiers, hotkey) = 0 Then
                fehlerAnzeigen(ind, Err.LastDllError)
            End If
        Catch ex As Exception
            UnregisterGlobalHotKey(ind)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the index to the screenshot kind named in the warning. The apostrophe at the end of
    ''' each name closes the quote that the message opens, so ind 1 yields "Screenshot = 'Fenster'".
    ''' </summary>
    Private Sub fehlerAnzeigen(ByVal ind As Integer, ByVal FehlerNr As Integer)
        Dim Text As String
        Dim form As String = ""
        If ind = 0 Then form = "Bildschirm'"
        If ind = 1 Then form = "Fenster'"
        If ind = 2 Then form = "Element'"
        If ind = 3 Then form = "Bereich'"

        Text = ""
        ' The message ends with a request to choose a different key combination.
        Text = "Problem bei Zuweisung einer eindeutigen ID für die " &
            " Tastenkombination bei Screenshot = '" & form &
            vbNewLine &
            vbNewLine &
            "Legen Sie bitte eine andere Kombination fest."
        MessageBox.Show(Text, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

    ''' <summary>
    ''' The Integer ID is converted to Boolean here, so any nonzero ID counts as registered. That
    ''' makes repeated calls after the reset to 0 do nothing.
    ''' </summary>
    Public Sub UnregisterGlobalHotKey(ByVal ind As Integer)
        Dim WindowHandle As System.IntPtr
        If hotKeyID(ind) Then
            ' The handler window must be the same one used in RegisterGlobalHotKey, because Win32
            ' identifies a hotkey by window and ID together.
            Select Case ind
                Case 0
                    WindowHandle = addedHandlerWindowHKScreen.Handle
                Case 1
                    WindowHandle = addedHandlerWindowHKWindow.Handle
                Case 2
                    WindowHandle = addedHandlerWindowHKElement.Handle
                Case 3
                    WindowHandle = addedHandlerWindowHKArea.Handle
            End Select

            cls_API.UnregisterHotKey(WindowHandle, hotKeyID(ind))
            ' The atom is deleted after the hotkey is unregistered, which balances the
            ' GlobalAddAtom call made at registration.
            cls_API.GlobalDeleteAtom(hotKeyID(ind))
            hotKeyID(ind) = 0
        End If
    End Sub

#End Region

End Class
