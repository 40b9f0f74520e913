' Keeps the toolbar and menu entries for three external programs and four screenshot hotkeys in
' step with the settings object sett. ExterneProgrammme_zuweisen enables or blanks each program
' slot depending on whether its executable path exists. HotKeysAktualisieren first releases any
' hotkey still held, then for each of the four screenshot kinds lets HotKeyExtrahieren turn the
' stored settings into a key code, modifier mask and label text, and registers the kinds that are
' switched on through RegisterGlobalHotKey. Registering and releasing share the hotKeyID array,
' where 0 means the slot holds nothing, and each index is tied to its own helper window handle.
Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub ExterneProgrammme_zuweisen()
        ' Slot i reads column 0 of sett as the executable path, column 1 as the caption and column
        ' 2 as the argument text, and both the toolbar button and the menu item of that slot are
        ' set from them.
        For i = 0 To 2
            Dim EXE_Datei_Name As String = sett(i, 0)
            Dim Bez As String = sett(i, 1)
            ' The leading space separates file name and arguments in the tooltip, e.g. name
            ' "calc.exe" with args "/x" shows "calc.exe /x".
            Dim args As String = String.Concat(" ", sett(i, 2))
            If System.IO.File.Exists(EXE_Datei_Name) Then
                ' Icon and file name come from Cls_FileInfo, and the same icon, caption and
                ' tooltip go to button and menu item so the two always match.
                Dim fileinfo As New Cls_FileInfo(EXE_Datei_Name)
                Dim MenuTxt As String = String.Concat("Externes Programm ", (i + 1).ToString, " starten " & "(Befehl: '" & fileinfo.Name.ToString & args & "')")
                Select Case i
                    Case 0
                        tb_ExtProg1.Image = fileinfo.SmallIcon
                        tb_ExtProg1.Text = Bez
                        tb_ExtProg1.ToolTipText = MenuTxt
                        tb_ExtProg1.Enabled = True
                        mnu_ExExtProg1.Image = fileinfo.SmallIcon
                        mnu_ExExtProg1.Text = Bez
                        mnu_ExExtProg1.ToolTipText = MenuTxt
                        mnu_ExExtProg1.Enabled = True
                    Case 1
                        tb_ExtProg2.Image = fileinfo.SmallIcon
                        tb_ExtProg2.Text = Bez
                        tb_ExtProg2.ToolTipText = MenuTxt
                        tb_ExtProg2.Enabled = True
                        mnu_ExExtProg2.Image = fileinfo.SmallIcon
                        mnu_ExExtProg2.Text = Bez
                        mnu_ExExtProg2.ToolTipText = MenuTxt
                        mnu_ExExtProg2.Enabled = True
                    Case 2
                        tb_ExtProg3.Image = fileinfo.SmallIcon
                        tb_ExtProg3.Text = Bez
                        tb_ExtProg3.ToolTipText = MenuTxt
                        tb_ExtProg3.Enabled = True
                        mnu_ExExtProg3.Image = fileinfo.SmallIcon
                        mnu_ExExtProg3.Text = Bez
                        mnu_ExExtProg3.ToolTipText = MenuTxt
                        mnu_ExExtProg3.Enabled = True
                End Select
            Else
                ' Clearing the image and showing "-" makes a slot whose file has disappeared since
                ' the last call lose its old icon and caption.
                Dim txt As String = "Kein externes Programm " & (i + 1).ToString & " zugewiesen"
                Select Case i
                    Case 0
                        tb_ExtProg1.Image = Nothing
                        tb_ExtProg1.Text = "-"
                        tb_ExtProg1.ToolTipText = txt
                        tb_ExtProg1.Enabled = False
                        mnu_ExExtProg1.Image = Nothing
                        mnu_ExExtProg1.Text = "-"
                        mnu_ExExtProg1.ToolTipText = txt
                        mnu_ExExtProg1.Enabled = False
                    Case 1
                        tb_ExtProg2.Image = Nothing
                        tb_ExtProg2.Text = "-"
                        tb_ExtProg2.ToolTipText = txt
                        tb_ExtProg2.Enabled = False
                        mnu_ExExtProg2.Image = Nothing
                        mnu_ExExtProg2.Text = "-"
                        mnu_ExExtProg2.ToolTipText = txt
                        mnu_ExExtProg2.Enabled = False
                    Case 2
                        tb_ExtProg3.Image = Nothing
                        tb_ExtProg3.Text = "-"
                        tb_ExtProg3.ToolTipText = txt
                        tb_ExtProg3.Enabled = False
                        mnu_ExExtProg3.Image = Nothing
                        mnu_ExExtProg3.Text = "-"
                        mnu_ExExtProg3.ToolTipText = txt
                        mnu_ExExtProg3.Enabled = False
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each old registration is released before the new combination is registered, because Windows
    ''' keeps a hotkey until it is explicitly removed.
    ''' </summary>
    Private Sub HotKeysAktualisieren()
        Dim hotkey As Integer = 0
        Dim zusatzTaste As Integer = 0
        For i = 0 To 3
            ' Only slots with a nonzero ID are released.
            If hotKeyID(i) <> 0 Then UnregisterGlobalHotKey(i)
        Next

        '#################################   0 - Screenshot am Bidlschirm   ##############################################
        Call HotKeyExtrahieren(0, hotkey, zusatzTaste)    'Hotkey ermitteln Screenshot vom Bildschirm
        ' Column 0 of sett.HotKey is the on/off switch; HotKeyExtrahieren still refreshes labels
        ' and tooltips when the hotkey stays off.
        If sett.HotKey(0, 0) = "True" Then Call RegisterGlobalHotKey(0, hotkey, zusatzTaste) ' Den C++-API-Aufruf benutzen, das Formular als Empfänger!
        '###########################################################################################################

        '#################################   1 - Screenshot vom aktuellen Fenster   ###############################################
        hotkey = 0 : zusatzTaste = 0
        ' The reset just before matters because HotKeyExtrahieren only writes hotkey when it finds
        ' a matching list entry; otherwise the previous kind's key would be registered again.
        Call HotKeyExtrahieren(1, hotkey, zusatzTaste)    'Hotkey ermitteln Screenshot vom aktuellen Fenster
        If sett.HotKey(1, 0) = "True" Then Call RegisterGlobalHotKey(1, hotkey, zusatzTaste) ' Den C++-API-Aufruf benutzen, das Formular als Empfänger!
        '############################################################################################################

        '#################################   2 - Screenshot vom aktiven Element im Bildschirm (Labels, Textfelder etc.)   ###############################################
        hotkey = 0 : zusatzTaste = 0
        Call HotKeyExtrahieren(2, hotkey, zusatzTaste)    'Hotkey ermitteln Screenshot des aktiven Elements am Bildschirm
        If sett.HotKey(2, 0) = "True" Then Call RegisterGlobalHotKey(2, hotkey, zusatzTaste) ' Den C++-API-Aufruf benutzen, das Formular als Empfänger!
        '############################################################################################################

        '#################################   3 - Screenshot von eingegrenztem rechteckigemBereich (Ausschließlich Bildr)   ###############################################
        hotkey = 0 : zusatzTaste = 0
        Call HotKeyExtrahieren(3, hotkey, zusatzTaste)    'Hotkey ermitteln Screenshot von Bereich (Ausschließlich Bildr)
        If sett.HotKey(3, 0) = "True" Then Call RegisterGlobalHotKey(3, hotkey, zusatzTaste) ' Den C++-API-Aufruf benutzen, das Formular als Empfänger!
        '############################################################################################################
    End Sub

    ''' <summary>
    ''' Builds the modifier mask from columns 1 to 3 of sett.HotKey (ALT, STRG, UMSCH, each on only
    ''' when "True") and the key from column 4, then shows the result on that kind's label and
    ''' toolbar tooltip.
    ''' </summary>
    Private Sub HotKeyExtrahieren(ByVal ind As Integer, ByRef hotkey As Integer, ByRef zusatzTasten As Integer)
        Dim ALT_Taste As Integer = 0
        Dim STRG_Taste As Integer = 0
        Dim UMSCH_Taste As Integer = 0
        ' Column 4 needs at least two characters or Substring throws; these two characters are
        ' matched against the same prefix of each HotKeyListe key.
        Dim Taste As String = sett.HotKey(ind, 4).Substring(0, 2)
        Dim HKTxt As String = String.Empty
        If sett.HotKey(ind, 1) = "True" Then
            ' 1, 2 and 4 are the Win32 MOD_ALT, MOD_CONTROL and MOD_SHIFT flags that
            ' RegisterHotKey expects, so they can be combined with Or.
            ALT_Taste = 1
            HKTxt = "[ALT]"
        End If
        If sett.HotKey(ind, 2) = "True" Then
            STRG_Taste = 2
            If HKTxt.Length > 0 Then
                HKTxt = String.Concat(HKTxt, "+[STRG]")
            Else
                HKTxt = String.Concat(HKTxt, "[STRG]")
            End If
        End If
        If sett.HotKey(ind, 3) = "True" Then
            UMSCH_Taste = &H4 '(4 in Hex)
            If HKTxt.Length > 0 Then
                HKTxt = String.Concat(HKTxt, "+[UMSCH] ")
            Else
                HKTxt = String.Concat(HKTxt, "[UMSCH] ")
            End If
        End If
        ' Example: ALT and UMSCH on, STRG off gives 1 Or 0 Or 4 = 5 and the text "[ALT]+[UMSCH] ".
        zusatzTasten = ALT_Taste Or STRG_Taste Or UMSCH_Taste
        ' The first entry whose key starts with the same two characters wins and ends the loop;
        ' with no match hotkey keeps the caller's value and the text shows only the modifiers.
        For Each value As DictionaryEntry In sett.HotKeyListe
            If value.Key.ToString.Substring(0, 2) = Taste Then
                hotkey = value.Value
                ' The shown key name is the list key from index 5 on, wrapped in single quotes, so
                ' list keys need at least five characters.
                Dim txt As String = String.Concat("'", value.Key.ToString.Substring(5), "'")
                If HKTxt.Length > 0 Then
                    HKTxt = String.Concat(HKTxt, "+", txt)
                Else
                    HKTxt = String.Concat(HKTxt, txt)
                End If
                Exit For
            End If
        Next
        ' A switched-on kind shows its combination in blue and inside braces in the tooltip; a
        ' switched-off kind shows a brown placeholder and "{-}".
        Select Case ind
            Case 0
                If sett.HotKey(ind, 0) = "True" Then
                    lbl_scrScreenHK.Text = HKTxt
                    lbl_scrScreenHK.ForeColor = Color.Blue
                    tb_ScrScreen.ToolTipText = String.Concat("Komplette(n) Bildschirminhalt(e) als Screenshot { " & HKTxt & " }")
                Else
                    lbl_scrScreenHK.Text = "Keine Tastenkomb."
                    lbl_scrScreenHK.ForeColor = Color.Brown
                    tb_ScrScreen.ToolTipText = "Komplette(n) Bildschirminhalt(e) als Screenshot {-}"
                End If
            Case 1
                If sett.HotKey(ind, 0) = "True" Then
                    lbl_scrWindowHK.Text = HKTxt
                    lbl_scrWindowHK.ForeColor = Color.Blue
                    tb_ScrWindow.ToolTipText = String.Concat("Aktives Fenster (im Vordergrund) als Screenshot { " & HKTxt & " }")
                Else
                    lbl_scrWindowHK.Text = "Keine Tastenkomb."
                    lbl_scrWindowHK.ForeColor = Color.Brown
                    tb_ScrWindow.ToolTipText = "Aktives Fenster (im Vordergrund) als Screenshot {-}"
                End If
            Case 2
                If sett.HotKey(ind, 0) = "True" Then
                    lbl_scrElemHK.Text = HKTxt
                    lbl_scrElemHK.ForeColor = Color.Blue
                    tb_ScrElem.ToolTipText = String.Concat("Auszuwählendes Element als Screenshot (mit [Umsch] bei Umrahmung auslösen) { " & HKTxt & " }")
                Else
                    lbl_scrElemHK.Text = "Keine Tastenkomb."
                    lbl_scrElemHK.ForeColor = Color.Brown
                    tb_ScrElem.ToolTipText = "Auszuwählendes Element als Screenshot (mit [Umsch] bei Umrahmung auslösen) {-}"
                End If
            Case 3
                If sett.HotKey(ind, 0) = "True" Then
                    lbl_scrAreaHK.Text = HKTxt
                    lbl_scrAreaHK.ForeColor = Color.Blue
                    tb_ScrArea.ToolTipText = String.Concat("Zu übernehmenden Bereich als Rechteck für Screenshot { " & HKTxt & " }")
                Else
                    lbl_scrAreaHK.Text = "Keine Tastenkomb."
                    lbl_scrAreaHK.ForeColor = Color.Brown
                    tb_ScrArea.ToolTipText = "Zu übernehmenden Bereich als Rechteck für Screenshot {-}"
                End If
        End Select
    End Sub

    ' -------------------------------- TASTENKOMBINATIONEN ignorieren -----------------------------------------------------
    Public Sub RegisterGlobalHotKey(ind As Integer, hotkey As System.Windows.Forms.Keys, modifiers As Integer)
        'Für jeden Thread, bei dem globale Hotkey-Abfrage-Screenshot eingesetzt werden sollen, muss dies durchgeführt werden.
        Dim ptrHandle As IntPtr
        Try
            ' The atom name is the managed thread ID as eight hex digits followed by the form's
            ' Name, e.g. thread 10 gives "0000000A" plus the name. Every index uses the same name,
            ' so GlobalAddAtom returns the same atom each time and raises its reference count;
            ' registrations stay apart because each index uses its own window.
            Dim strKeyName As String = System.Threading.Thread.CurrentThread.ManagedThreadId.ToString("X8") + Me.Name
            hotKeyID(ind) = Cls_API.GlobalAddAtom(strKeyName)

            ' A result of 0 means no atom could be obtained.
            If hotKeyID(ind) = 0 Then
                Call FehlerAnzeigen(ind, Err.LastDllError) 'zeige den Fehler an, der beim Ermitteln aufgetreten ist.
            End If
            ' The handle chosen here by index must be the same one UnregisterGlobalHotKey picks,
            ' since Windows identifies a hotkey by window and ID together.
            If ind = 0 Then ptrHandle = Me.addedHandlerWindowHKScreen.Handle
            If ind = 1 Then ptrHandle = Me.addedHandlerWindowHKWindow.Handle
            If ind = 2 Then ptrHandle = Me.addedHandlerWindowHKElement.Handle
            If ind = 3 Then ptrHandle = Me.addedHandlerWindowHKArea.Handle

            ' RegisterHotKey returns 0 when it fails, for example when another program already
            ' holds that combination.
            If Cls_API.RegisterHotKey(ptrHandle, hotKeyID(ind), modifiers, CInt(hotkey)) = 0 Then
                Call FehlerAnzeigen(ind, Err.LastDllError) 'zeige den Fehler an, der beim Registrieren aufgetreten ist.
            End If
        Catch ex As Exception
            ' Any exception releases what this slot holds, so hotKeyID is not left with a
            ' half-registered ID.
            Call UnregisterGlobalHotKey(ind)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a warning naming the screenshot kind by index; each Hraus value ends with the quote
    ''' that closes the one opened in the message text.
    ''' </summary>
    Private Sub FehlerAnzeigen(ByVal ind As Integer, ByVal FehlerNr As Integer)
        Dim txt As String = String.Empty, Hraus As String = String.Empty
        If ind = 0 Then Hraus = "Bildschirm'"
        If ind = 1 Then Hraus = "Fenster'"
        If ind = 2 Then Hraus = "Element'"
        If ind = 3 Then Hraus = "Bereich'"

        MessageBox.Show("Problem bei Zuweisung einer eindeutigen ID für die  Tastenkombination bei Screenshot = '" & Hraus & vbCrLf & vbCrLf & "Legen Sie bitte eine andere Kombination fest.", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Calls after the first do nothing, because the ID is set back to 0 at the end;
    ''' HotKeysAktualisieren relies on this to skip empty slots.
    ''' </summary>
    Public Sub UnregisterGlobalHotKey(ind As Integer)
        If hotKeyID(ind) = 0 Then
            Exit Sub
        End If
        Dim ptrHandle As IntPtr
        If ind = 0 Then ptrHandle = Me.addedHandlerWindowHKScreen.Handle
        If ind = 1 Then ptrHandle = Me.addedHandlerWindowHKWindow.Handle
        If ind = 2 Then ptrHandle = Me.addedHandlerWindowHKElement.Handle
        If ind = 3 Then ptrHandle = Me.addedHandlerWindowHKArea.Handle
        ' Unregisters with the same window and ID used to register, then deletes the atom once,
        ' matching the one GlobalAddAtom call made for this index.
        Cls_API.UnregisterHotKey(ptrHandle, hotKeyID(ind))
        Cls_API.GlobalDeleteAtom(hotKeyID(ind))
        hotKeyID(ind) = 0
    End Sub

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                ' Designer-created components are only disposed when called with disposing True,
                ' not during finalization.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            ' Base Dispose sits in Finally so the form itself is released even if disposing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

End Class
