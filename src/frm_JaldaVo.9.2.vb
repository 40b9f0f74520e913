' Handles screenshots for the main form and keeps the tab strip in step with them. A capture click
' maps the setting string to the shared scrArt mode, guards against a second run through
' CDInstanz, hides the form and shows frm_CountDown. screenShot_Ausfuehren then fetches a bitmap
' for the chosen mode: desktop, foreground window, a web page rendered off-screen, a window picked
' by hovering, or a dragged area. It records an undo step and puts the bitmap into the current
' tab. The option handlers keep sett, the checkboxes and the status-bar colours in agreement. The
' tab helpers map a tab's text to its index and to the regInfo table, and the mouse handlers drive
' the preview window frmPic.
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "Functions/Subs: Screenshot"

    ''' <summary>
    ''' Copies the on-screen rectangle of hwnd into a new bitmap of the same size and can draw the
    ''' cursor over it. Returns Nothing for a zero handle or an empty rectangle, and every caller
    ''' treats Nothing as a failed capture.
    ''' </summary>
    Private Function copyWindowToBitmap(ByVal hwnd As IntPtr) As Bitmap

        If hwnd.Equals(IntPtr.Zero) Then Return Nothing

        ' The window is raised and shown before its pixels are read, so the copy is taken while it
        ' is in front.
        cls_API.SetForegroundWindow(hwnd)
        cls_API.ShowWindow(hwnd, cls_API.ShowWindowConstants.SW_SHOW)

        Dim windowRect As New cls_API.RECT
        cls_API.GetWindowRect(hwnd, windowRect)
        Dim width As Integer = windowRect.Right - windowRect.Left
        Dim height As Integer = windowRect.Bottom - windowRect.Top

        ' A zero or negative size (for example Right equal to Left) cannot make a bitmap, so the
        ' capture stops here.
        If width <= 0 Or height <= 0 Then
            Return Nothing
        End If

        ' The window's outer top-left is converted into its own client coordinates to serve as the
        ' BitBlt source origin. For example, a window at screen (100,50) whose client area starts
        ' at (108,81) gives (-8,-31). The copy then lines up with the outer rectangle whose size
        ' was taken above.
        Dim point = New cls_API.POINTAPI
        point.x = windowRect.Left
        point.y = windowRect.Top
        cls_API.ScreenToClient(hwnd, point)

        Dim bmp As New Bitmap(width, height)
        Dim g As Graphics = Graphics.FromImage(bmp)

        ' While the HDC from GetHdc is held, the Graphics object cannot be used. It is handed back
        ' with ReleaseHdc before Dispose, and the window DC is returned to the window that lent
        ' it.
        Dim hDcDest As IntPtr = g.GetHdc
        Dim hDcSrc As IntPtr = cls_API.GetDC(hwnd)

        ' CAPTUREBLT also copies layered windows that lie over the area, not only the window's own
        ' drawing.
        cls_API.BitBlt(hDcDest, 0, 0, width, height, hDcSrc, point.x, point.y, cls_API.ROPConstants.SRCCOPY Or cls_API.ROPConstants.CAPTUREBLT)

        cls_API.ReleaseDC(hwnd, hDcSrc)
        g.ReleaseHdc(hDcDest)
        g.Dispose()

        '----------------------------------------------------------------------------------------------------------------------

        If boolCursor = True Then
            ' The window's screen top-left is passed so that cursorErmitteln can turn the cursor's
            ' screen position into bitmap coordinates. A failure there only shows a message, and
            ' the bitmap is still returned.
            Dim location As New Point(windowRect.Left, windowRect.Top)
            If cursorErmitteln(bmp, location) = False Then
                MessageBox.Show("Problem bei der Ermittlung des aktuellen Mauscursors", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return bmp
    End Function
    ''' <summary>
    ''' Captures the screen from screen origin (0,0) to the furthest right and bottom edge of the
    ''' primary screen or of all screens. For example, two 1920x1080 monitors side by side with the
    ''' primary on the left give 3840x1080. Monitor areas at negative coordinates lie outside this
    ''' bitmap.
    ''' </summary>
    Private Function copyScreenToBitmap() As Bitmap
        'Desktop"

        Dim width As Integer = 0
        Dim height As Integer = 0
        If sett.NurPrimaer = True Then
            width = Screen.PrimaryScreen.Bounds.Right
            height = Screen.PrimaryScreen.Bounds.Bottom
        Else
            For Each scr As Screen In Screen.AllScreens
                width = Math.Max(width, scr.Bounds.Right)
                height = Math.Max(height, scr.Bounds.Bottom)
            Next scr
        End If

        Dim bmp As New Bitmap(width, height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' Source and destination both start at (0,0), so each bitmap pixel is the screen pixel at
        ' the same coordinates.
        g.CopyFromScreen(New Point(0, 0), New Point(0, 0), bmp.Size)

        '------------------------------------------------------------------------------------

        If boolCursor = True Then
            ' The bitmap origin equals the screen origin here, so no offset is needed when placing
            ' the cursor.
            Dim coord As New Point(0, 0)
            If cursorErmitteln(bmp, coord) = False Then
                MessageBox.Show("Problem bei der Ermittlung des aktuellen Mauscursors", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        g.Dispose()
        Return bmp
    End Function
    ''' <summary>
    ''' Draws the current mouse cursor into bmp at its screen position, shifted by the hotspot and
    ''' by coord (the screen point that bmp's origin stands for). It returns False when
    ''' GetCursorInfo or GetIconInfo returns 0, and True otherwise. bmp is drawn on in place.
    ''' </summary>
    Private Function cursorErmitteln(ByRef bmp As Bitmap, ByVal coord As Point) As Boolean

        Dim bolReturn As Boolean = True
        Dim cur As New cls_API.CURSORINFO
        ' ShowCursor changes a display counter, so the True and False calls are paired around
        ' GetCursorInfo. The early return below comes after the False call, which keeps the
        ' counter balanced on both paths.
        cls_API.ShowCursor(True)
        Dim MCur_IconX As Integer = 0
        Dim MCur_IconY As Integer = 0
        Dim tempRet As Integer = 0

        ' The structure size must be set before GetCursorInfo fills the structure.
        cur.cbSize = Marshal.SizeOf(cur)
        tempRet = cls_API.GetCursorInfo(cur)
        cls_API.ShowCursor(False)
        If tempRet = 0 Then Return False
        Dim ici As New cls_API.ICONINFO
        tempRet = cls_API.GetIconInfo(cur.hCursor, ici)
        If tempRet = 0 Then Return False

        ' Subtracting the hotspot puts the icon's top-left where the pointer tip lands on the
        ' bitmap. For example, a pointer at screen (500,300) with hotspot (16,16), captured from a
        ' window at (400,200), is drawn at (84,84).
        MCur_IconX = cur.ptScreenPos.x - ici.xHotspot - coord.X
        MCur_IconY = cur.ptScreenPos.y - ici.yHotspot - coord.Y

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.DrawIcon(Icon.FromHandle(cur.hCursor), MCur_IconX, MCur_IconY)
        g.Dispose()

        Return bolReturn
    End Function

    ''' <summary>
    ''' Starts a capture from the button, the menu item or the toolbar item. It sets scrArt from the
    ''' setting, decides on the countdown, hides the form, runs screenShot_Ausfuehren, and then
    ''' restores visibility and CDInstanz.
    ''' </summary>
    Private Sub btncopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_copyscreen.Click, mnu_ScrAusfuehren.Click, tb_ScrStart.Click
        Const cstCD_Max As Byte = 1
        Const cstCD_Min As Byte = 0
        Dim bolScrArtAnzeige As Boolean
        Dim bolReturn As Boolean
        Dim byteCDmax As Integer = cstCD_Min

        bolScrArtAnzeige = True

        ' A setting string that matches none of these cases leaves scrArt at its previous value.
        Select Case sett.ScreenshotArt
            Case "Screen"
                scrArt = frm_JaldaVo.ScreenShot.DESKTOP
            Case "Window"
                scrArt = frm_JaldaVo.ScreenShot.FENSTER
            Case "HTML"
                scrArt = frm_JaldaVo.ScreenShot.HTML
            Case "Element"
                Dim str As String = "Bewegen Sie den Mauscursor, bis das gewünschte Element umrahmt ist." & vbNewLine & _
                                    "Durch die [Umsch]-Taste wird der Screenshot ausgeführt" & vbNewLine & _
                                    " und das Element übernommen." & vbNewLine & vbNewLine & _
                                    "ACHTUNG: Bis zum Betätigen der [Umsch]-Taste können in Windows " & vbNewLine & _
                                    "alle Elemente wie gewohnt bedient, also zum Beispiel angeklickt, werden!"
                Dim btn2 As MessageBoxButtons = MessageBoxButtons.OKCancel
                Dim icon2 As MessageBoxIcon = MessageBoxIcon.Information
                Dim result2 As DialogResult = MessageBox.Show(str, "Info", btn2, icon2)
                If result2 = DialogResult.Cancel Then Exit Sub
                scrArt = frm_JaldaVo.ScreenShot.ELEMENT

            Case "Area"
                scrArt = frm_JaldaVo.ScreenShot.BEREICH
        End Select

        '---------------------
        If CDInstanz = cstCD_Max Then Exit Sub
        '---------------------

        boolCursor = chk_Cursor.Checked

        ' Element mode is ended by the user pressing Shift, so it never gets a countdown
        ' (byteCDmax 0) or a countdown display.
        If scrArt = frm_JaldaVo.ScreenShot.ELEMENT Then
            bolScrArtAnzeige = False
            byteCDmax = 0
        Else
            bolScrArtAnzeige = chk_CountDAnzeige.Checked
            If chk_CountDown.Checked Then
                byteCDmax = CInt(nup_CountDown.Value)
            End If
        End If

        tmClp.Enabled = False

        ' Holding Ctrl alone keeps the form visible so that it appears in the capture. Ctrl
        ' combined with another modifier does not equal Keys.Control, so the form is hidden then.
        If System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
            'nichts
        Else
            Me.Visible = False
        End If

        ' The visible countdown is used only with the display enabled and more than one second.
        ' For example, 1 second with the display on goes to the Else branch. Setting CDInstanz to
        ' cstCD_Max makes further clicks return at the guard until it is reset.
        If bolScrArtAnzeige = True And byteCDmax > 1 Then

            CDInstanz = cstCD_Max
            Dim frmCD As New frm_CountDown(byteCDmax, sett.CountDownAbblendzeit, True, ptCountDown)
            ' The dialog's Tag is read after it closes: "Esc" or an empty Tag cancels,
            ' "ProblemMTasten" cancels with an explanation, and any other value goes on to the
            ' capture. Its last position is kept in ptCountDown for the next run.
            frmCD.ShowDialog()
            ptCountDown.X = frmCD.Left
            ptCountDown.Y = frmCD.Top
            If frmCD.Tag = "Esc" _
            Or frmCD.Tag = "" Then
                Me.Visible = True
                CDInstanz = cstCD_Min
                Exit Sub
            ElseIf frmCD.Tag = "ProblemMTasten" Then
                MessageBox.Show("Problem bei der Erstellung des Screenshots:" & vl2 & _
                                "Beim Schliessen des Countdown-Fensters, nach Ablauf der voreingestellten Sekunden, darf keine der Maustasten gedrückt sein." & vl2 & _
                                "Falls der Zustand einer gedrückten Maustaste im Screenshot dokumentiert werden soll, muss die Anzeige des Countdown-Fensters in den Screenshot-Optionen deaktiviert werden. Dies wird nur für die Screenshot-Arten 'Bildschirm' und 'Fenster' empfohlen." & vl2 & _
                                "Bitte Screenshot nochmals starten.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Visible = True
                CDInstanz = cstCD_Min
                Exit Sub
            End If

        Else
            ' Without the display the dialog is still shown, even with byteCDmax 0, and its Tag is
            ' not inspected.
            CDInstanz = cstCD_Max
            Dim frmCD As New frm_CountDown(byteCDmax, sett.CountDownAbblendzeit, False, ptCountDown)
            frmCD.ShowDialog()
        End If

        '-------------------------------------------
        bolReturn = True
        ' CDInstanz is reset and the form shown again whatever the capture returned. Only a
        ' successful capture clears scrArt back to NONE.
        bolReturn = screenShot_Ausfuehren()
        CDInstanz = cstCD_Min
        Me.Visible = True
        If bolReturn = True Then
            scrArt = frm_JaldaVo.ScreenShot.NONE
            If sett.AutoKopie = True Then
                BearbKopie_Click(tb_BearbKopie, Nothing)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Gets a bitmap for the current scrArt, stores it in the current tab with an undo step and
    ''' runs the follow-up actions. Every failure jumps to Ausstieg, where regT is still False. regT
    ''' becomes True only once the bitmap is in place.
    ''' </summary>
    Private Function screenShot_Ausfuehren() As Boolean
        Dim bolReturn As Boolean = False
        Dim regT As Boolean = False
        Dim bmp As Bitmap = Nothing
        ' The form's state is saved for restoring after the area dialog. Any state other than
        ' Maximized is stored as Normal, so a minimized form comes back Normal.
        Dim wState As FormWindowState = WindowState
        If wState <> FormWindowState.Maximized Then
            wState = FormWindowState.Normal
        End If

        Select Case scrArt
            Case frm_JaldaVo.ScreenShot.DESKTOP
                bmp = copyScreenToBitmap()
                If bmp Is Nothing Then GoTo Ausstieg
            Case frm_JaldaVo.ScreenShot.FENSTER
                ' The form is hidden and the countdown closed at this point, so the foreground
                ' window is the one the user left active.
                Dim hwnd As IntPtr = cls_API.GetForegroundWindow()
                bmp = copyWindowToBitmap(hwnd)
                If bmp Is Nothing Then GoTo Ausstieg

            Case frm_JaldaVo.ScreenShot.HTML
                Dim strURL As String = ""
                ' InputBox returns an empty string on Cancel, and that ends the capture.
                strURL = InputBox("Bitte URL angeben:", "URL-Abfrage")
                If strURL = "" Then GoTo Ausstieg
                bmp = MakeScreenshotFromUrl(strURL)
                If bmp Is Nothing Then GoTo Ausstieg

            Case frm_JaldaVo.ScreenShot.ELEMENT
                bmp = copyScreenToBitmap()
                If bmp Is Nothing Then GoTo Ausstieg

                ' The element picker polls the mouse until Shift is down. Each time the window
                ' under the pointer changes, the old frame is erased and a new reversible frame is
                ' drawn around the new window's rectangle.
                Dim purgatory As New Rectangle(0, 0, 0, 0)
                Dim m_pt As Point
                Dim hWnd_cur As IntPtr
                Dim point_is_new As IntPtr
                Dim lastRECT As New cls_API.RECT
                Dim width As Integer = 0
                Dim height As Integer = 0
                Dim BG As Color = SystemColors.Desktop
                BG = System.Drawing.Color.Black
                Dim fake_key As New Microsoft.VisualBasic.Devices.Keyboard

                Do
                    m_pt = MousePosition
                    hWnd_cur = cls_API.WindowFromPoint(m_pt)

                    ' move to new control
                    If point_is_new <> hWnd_cur Then
                        ' never draw on the first time
                        If Not (width = 0) And Not (height = 0) Then
                            ' Drawing the same reversible frame a second time inverts it back,
                            ' which erases it. Width and height are still 0 before the first
                            ' frame, so nothing is erased on the first pass.
                            purgatory = New Rectangle(lastRECT.Left, lastRECT.Top, width, height)
                            ControlPaint.DrawReversibleFrame(purgatory, BG, FrameStyle.Thick)
                        End If

                        ' update hWnd_cur
                        point_is_new = hWnd_cur

                        ' update the rectangle
                        cls_API.GetWindowRect(hWnd_cur, lastRECT)

                        width = lastRECT.Right - lastRECT.Left
                        height = lastRECT.Bottom - lastRECT.Top
                        purgatory = New Rectangle(lastRECT.Left, lastRECT.Top, width, height)
                        ControlPaint.DrawReversibleFrame(purgatory, BG, FrameStyle.Thick)
                    End If
                Loop While fake_key.ShiftKeyDown = 0
                ' The last frame is erased before the copy so the outline does not appear in the
                ' picture.
                ControlPaint.DrawReversibleFrame(purgatory, BG, FrameStyle.Thick)

                ' hWnd_cur is the window under the pointer when Shift was seen, and
                ' copyWindowToBitmap raises it before copying.
                bmp = copyWindowToBitmap(hWnd_cur)
                If bmp Is Nothing Then GoTo Ausstieg

            ' Area mode passes a full-screen bitmap to frm_Screen. A byte setting travels in and
            ' out through the dialog's Tag and is kept in opt_ScrArea.Tag for the next area
            ' capture.
            Case frm_JaldaVo.ScreenShot.BEREICH
                bmp = copyScreenToBitmap()
                If bmp Is Nothing Then GoTo Ausstieg
                Dim bType As Byte = 0
                If opt_ScrArea.Tag IsNot Nothing Then
                    bType = CByte(opt_ScrArea.Tag)
                End If

                Dim frmGS As New frm_Screen(bmp, sett)
                frmGS.Tag = bType.ToString
                ' The cursor is hidden while the dialog runs and shown again on both the cancel
                ' path and the success path.
                Cursor.Hide()
                Dim dr As New DialogResult
                dr = frmGS.ShowDialog()

                If dr = Windows.Forms.DialogResult.Cancel Then
                    frmGS.Dispose()
                    bolReturn = False
                    Me.Visible = True

                    '--wegen Minimierung eines Formulars bei ShowDialog() 
                    '----------------------
                    WindowState = wState
                    '----------------------

                    Cursor.Show()
                    GoTo Ausstieg
                End If

                ' Clone makes a separate bitmap of the chosen Ausschnitt rectangle, so the
                ' full-screen bitmap can be disposed right after.
                opt_ScrArea.Tag = frmGS.Tag.ToString
                Dim bmpVoll As Bitmap = bmp
                bmp = CType(bmp.Clone(frmGS.Ausschnitt, PixelFormat.Undefined), Bitmap)
                frmGS.Dispose()
                bmpVoll.Dispose()

                Me.Visible = True

                '--wegen Minimierung eines Formulars bei ShowDialog() 
                '----------------------
                WindowState = wState
                '----------------------
                Cursor.Show()

                If bmp Is Nothing Then GoTo Ausstieg
        End Select

        '----------
        Dim strT As String = aktReg.Text
        ' With AutoRegister, an image already in the current tab makes the last tab the selected
        ' one, and the undo step passes code 18 with the old image. An empty tab passes code 17
        ' with no image. strT is then read again so the label of the tab now current is used.
        If sett.AutoRegister = True Then
            If aktPic.Image Is Nothing = False Then
                tab_scr.SelectedIndex = tab_scr.TabCount - 1
                strT = aktReg.Text
                undo_speichern(18, strT, aktPic.Image)
            Else
                undo_speichern(17, strT, Nothing)
            End If

            aktPic.Image = bmp
            If aktPic.Image Is Nothing = False Then
                ' A tab that gets an image is marked by wrapping its text in brackets once: "001"
                ' becomes "[001]", and "[001]" stays as it is. The tab helpers below strip this
                ' mark again.
                If strT.StartsWith("[") = False Then
                    strT = "[" & strT & "]"
                End If
            End If
            aktReg.Tag = frm_JaldaVo.GrafikStatus.SCREENSHOT
        Else
            ' Without AutoRegister, the image is replaced in the same tab, and the undo step saves
            ' the previous image, or Nothing.
            If aktPic.Image Is Nothing Then
                undo_speichern(17, strT, Nothing)
            Else
                undo_speichern(17, strT, aktPic.Image)
            End If

            aktPic.Image = bmp
            If aktPic.Image Is Nothing = False Then
                If strT.StartsWith("[") = False Then
                    strT = "[" & strT & "]"
                End If
            End If
            aktReg.Tag = frm_JaldaVo.GrafikStatus.SCREENSHOT
        End If
        aktReg.Text = strT

        ' After the menus are refreshed, a Selecting event is simulated when the first tab is
        ' selected, so its handler runs for aktReg. The toolbar item is unchecked and its click
        ' handler run. Copy and Save As follow when their settings are on.
        Menue_Toolbar_GrafikSteuerung(Nothing)
        bolReturn = True
        regT = bolReturn

        If tab_scr.SelectedIndex = 0 Then
            Dim e As New TabControlCancelEventArgs(aktReg, tab_scr.SelectedIndex, False, TabControlAction.Selected)
            tab_scr_Selecting(aktReg, e)
        End If

        tb_ScrRbRhm.Checked = False
        tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)

        If sett.AutoKopie = True Then
            BearbKopie_Click(mnu_BearbKopie, Nothing)
        End If

        If sett.AutoSpeichernDialog = True Then
            mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
        End If

Ausstieg:

        Return regT

    End Function
    ''' <summary>
    ''' Renders a URL without showing it. A WebBrowser without scrollbars loads the page, is resized
    ''' to the body's full scroll size and is drawn into a bitmap of that size. It returns Nothing
    ''' when no document or body is available.
    ''' </summary>
    Private Function MakeScreenshotFromUrl(ByVal url As String) As Bitmap
        Dim myWebBrowser As WebBrowser
        Dim bmp As Bitmap

        myWebBrowser = New WebBrowser()
        myWebBrowser.ScrollBarsEnabled = False
        myWebBrowser.ScriptErrorsSuppressed = True
        myWebBrowser.Navigate(url)

        'Wait for the page to load
        While myWebBrowser.ReadyState <> WebBrowserReadyState.Complete
            ' Navigation progresses only while messages are processed on this thread, so the loop
            ' pumps them with DoEvents. Other UI events can also run during the wait.
            Application.DoEvents()
        End While

        If myWebBrowser.Document Is Nothing OrElse myWebBrowser.Document.Body Is Nothing Then
            myWebBrowser.Dispose()
            Return Nothing
        End If

        ' For example, a body scroll size of 1024x3000 makes both the browser and the bitmap
        ' 1024x3000, so the whole page is captured.
        myWebBrowser.Width = myWebBrowser.Document.Body.ScrollRectangle.Width
        myWebBrowser.Height = myWebBrowser.Document.Body.ScrollRectangle.Height

        bmp = New Bitmap(myWebBrowser.Width, myWebBrowser.Height)
        myWebBrowser.DrawToBitmap(bmp, New Rectangle(0, 0, myWebBrowser.Width, myWebBrowser.Height))

        myWebBrowser.Dispose()

        Return bmp
    End Function

    ''' <summary>
    ''' Stores the cursor choice and greys the status-bar entry when it is off. Writing the same
    ''' value back to Checked does not raise CheckedChanged again, because the value does not
    ''' change.
    ''' </summary>
    Private Sub chk_Cursor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Cursor.CheckedChanged
        sett.CursorJaNein = sender.checked
        chk_Cursor.Checked = sett.CursorJaNein

        If sett.CursorJaNein = True Then
            stb_ScrCur.ForeColor = SystemColors.ControlText
        Else
            stb_ScrCur.ForeColor = Color.Gray
        End If
    End Sub
    ''' <summary>
    ''' The countdown seconds, the display option and their label are only usable while the
    ''' countdown is on. The three status-bar entries are greyed to match.
    ''' </summary>
    Private Sub chk_CountDown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_CountDown.CheckedChanged
        Dim bolValue As Boolean = sender.Checked
        sett.CountDownJaNein = sender.checked

        nup_CountDown.Enabled = bolValue
        chk_CountDAnzeige.Enabled = bolValue
        lbl_SekInfo.Enabled = bolValue

        If sett.CountDownJaNein = True Then
            stb_ScrCD.ForeColor = SystemColors.ControlText
            stb_ScrCDSek.ForeColor = SystemColors.ControlText
            stb_ScrCDAnz.ForeColor = SystemColors.ControlText
        Else
            stb_ScrCD.ForeColor = Color.Gray
            stb_ScrCDSek.ForeColor = Color.Gray
            stb_ScrCDAnz.ForeColor = Color.Gray
        End If
    End Sub
    ''' <summary>
    ''' Clamps the value to 0–30 before storing it. For example, 45 is stored as 30, and 5 shows as
    ''' "05 Sek." through the "00" format.
    ''' </summary>
    Private Sub nup_CountDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_CountDown.ValueChanged
        Dim intWert As Integer = sender.value
        If intWert > 30 Then intWert = 30
        If intWert < 0 Then intWert = 0
        sett.CountDownZeit = intWert
        stb_ScrCDSek.Text = sett.CountDownZeit.ToString("00") & " Sek."

    End Sub
    Private Sub chk_CountDownAnzeige_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_CountDAnzeige.CheckedChanged
        sett.CountDownAnzeige = sender.checked
        If sett.CountDownAnzeige = True Then
            stb_ScrCDAnz.ForeColor = SystemColors.ControlText
        Else
            stb_ScrCDAnz.ForeColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Seeds the options dialog from sett. On OK the values are copied into this form's controls,
    ''' whose change handlers then write them to sett and update the status bar.
    ''' </summary>
    Private Sub tb_ScrProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrProp.Click, mnu_ScrOpt.Click
        Dim scrOptFrm As New frm_ScrOpt
        With scrOptFrm
            .StartPosition = FormStartPosition.CenterParent

            .chk_Cursor.Checked = sett.CursorJaNein
            .chk_CountDown.Checked = sett.CountDownJaNein
            .nup_CountDown.Value = CDec(sett.CountDownZeit)
            .chk_CountDAnzeige.Checked = sett.CountDownAnzeige
            If .ShowDialog() = DialogResult.OK Then
                Me.chk_Cursor.Checked = .chk_Cursor.Checked
                Me.chk_CountDown.Checked = .chk_CountDown.Checked
                Me.nup_CountDown.Value = .nup_CountDown.Value
                Me.chk_CountDAnzeige.Checked = .chk_CountDAnzeige.Checked
            End If
        End With
    End Sub
    ''' <summary>
    ''' Preselects the current type in the type dialog and copies the hotkey labels into it. The
    ''' Element option is hidden when its display setting is off. An "HTML" setting preselects no
    ''' option. On OK, the chosen option is checked here and passed to ScreenshotArt_Click.
    ''' </summary>
    Private Sub mnu_ScrArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ScrArt.Click
        Dim scrArtFrm As New frm_ScrArt
        With scrArtFrm
            If sett.Anzeige_ElementScreenshot = False Then
                .opt_ScrElem.Visible = False
                .lbl_scrElemHK.Visible = False
            End If
            .StartPosition = FormStartPosition.CenterParent
            Select Case sett.ScreenshotArt
                Case "Screen"
                    .opt_ScrScreen.Checked = True
                Case "Window"
                    .opt_ScrWindow.Checked = True
                Case "Area"
                    .opt_ScrArea.Checked = True
                Case "Element"
                    .opt_ScrElem.Checked = True
            End Select

            .lbl_scrScreenHK.Text = lbl_scrScreenHK.Text
            .lbl_scrScreenHK.ForeColor = lbl_scrScreenHK.ForeColor

            .lbl_scrWindowHK.Text = lbl_scrWindowHK.Text
            .lbl_scrWindowHK.ForeColor = lbl_scrWindowHK.ForeColor

            .lbl_scrAreaHK.Text = lbl_scrAreaHK.Text
            .lbl_scrAreaHK.ForeColor = lbl_scrAreaHK.ForeColor

            .lbl_scrElemHK.Text = lbl_scrElemHK.Text
            .lbl_scrElemHK.ForeColor = lbl_scrElemHK.ForeColor

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If .opt_ScrScreen.Checked = True Then
                    Me.opt_ScrScreen.Checked = True
                    ScreenshotArt_Click(Me.opt_ScrScreen, Nothing)
                ElseIf .opt_ScrWindow.Checked = True Then
                    Me.opt_ScrWindow.Checked = True
                    ScreenshotArt_Click(Me.opt_ScrWindow, Nothing)
                ElseIf .opt_ScrArea.Checked = True Then
                    Me.opt_ScrArea.Checked = True
                    ScreenshotArt_Click(Me.opt_ScrArea, Nothing)
                ElseIf .opt_ScrElem.Checked = True Then
                    Me.opt_ScrElem.Checked = True
                    ScreenshotArt_Click(Me.opt_ScrElem, Nothing)
                End If
            End If

        End With

    End Sub

    Private Sub stb_ScrCur_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stb_ScrCur.DoubleClick
        ' Toggling sett and then setting the checkbox raises its CheckedChanged handler, which
        ' stores the same value and recolours the status bar.
        sett.CursorJaNein = (Not sett.CursorJaNein)
        chk_Cursor.Checked = sett.CursorJaNein
    End Sub
    Private Sub stb_ScrCD_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stb_ScrCD.DoubleClick
        sett.CountDownJaNein = (Not sett.CountDownJaNein)
        chk_CountDown.Checked = sett.CountDownJaNein
    End Sub
    Private Sub stb_ScrCDSek_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stb_ScrCDSek.DoubleClick
        ' The seconds can only be edited through the options dialog, and only while the countdown
        ' is enabled.
        If sett.CountDownJaNein = True Then
            tb_ScrProp_Click(tb_ScrProp, Nothing)
        End If
    End Sub
    Private Sub stb_ScrCDAnz_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stb_ScrCDAnz.DoubleClick
        ' The display can only be toggled while the countdown is on.
        If sett.CountDownJaNein = True Then
            sett.CountDownAnzeige = (Not sett.CountDownAnzeige)
            chk_CountDAnzeige.Checked = sett.CountDownAnzeige
        End If
    End Sub

    ''' <summary>
    ''' Builds a small dialog on the fly to edit CountDownAbblendzeit from 0 to 300 in steps of 0.1.
    ''' The value is saved only on OK. For example, entering 2.5 stores 2.5 as a Single.
    ''' </summary>
    Private Sub lbl_SekInfo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_SekInfo.DoubleClick
        Dim intDefWert As Single = 0
        Dim INiD As New Form
        INiD.Width = 100
        INiD.Height = 80
        INiD.FormBorderStyle = FormBorderStyle.FixedToolWindow
        INiD.Text = "Abblendzeit"

        If sett.CountDownAbblendzeit <> 0 Then
            intDefWert = sett.CountDownAbblendzeit
        End If

        Dim nud As New NumericUpDown()
        INiD.Controls.Add(nud)
        ' Decimal(1,0,0,False,1) is 1 with one decimal place, i.e. 0.1.
        nud.Increment = New Decimal(1, 0, 0, False, CByte(1))
        nud.DecimalPlaces = 1
        nud.Width = 60
        nud.Top = 20
        nud.Left = 20
        nud.Minimum = 0
        nud.Maximum = CDec(300)
        nud.Value = CDec(intDefWert)
        ' This overrides the Top of 20 set above, so the spinner sits at the top edge with the
        ' button below it at 25.
        nud.Top = 0

        Dim btn2 As New System.Windows.Forms.Button()
        INiD.Controls.Add(btn2)
        btn2.Text = "OK"
        btn2.Top = 25
        btn2.Left = 20
        btn2.Width = 60
        btn2.DialogResult = Windows.Forms.DialogResult.OK
        INiD.AcceptButton = btn2

        If INiD.ShowDialog() = DialogResult.OK Then
            sett.CountDownAbblendzeit = CSng(nud.Value)
        End If
    End Sub

    ''' <summary>
    ''' Fills column regNr of regInfo with the defaults for a new tab. Row 0 holds the number that
    ''' regInfoIndex_Ermitteln searches for. A regNr above 500 leaves the table untouched.
    ''' </summary>
    Private Sub registerInfo_Erzeugen(ByRef tab As TabPage)

        '-------------------------------
        If regNr > 500 Then
            Exit Sub
        End If
        '-------------------------------

        'aktuelle Werte:
        '
        '#     | Bedeutung
        '----------------------
        '0     | RegisterNr.
        '1     | Status_Grafik
        '2     | aktueller Pfad
        '3     | aktueller Dateiname
        '4     | aktuelle Größe

        regInfo(0, regNr) = regNr
        regInfo(1, regNr) = frm_JaldaVo.GrafikStatus.NONE.ToString
        regInfo(2, regNr) = ""
        regInfo(3, regNr) = "Kein Dateiname zugeordnet"
        regInfo(4, regNr) = "100%"

    End Sub

    ''' <summary>
    ''' Returns the index of the first tab whose text starts with Bezeichnung, both taken without
    ''' the mark "[", so "001" finds "[001*]". Nothing or an empty string gives the last tab, and no
    ''' match gives 0.
    ''' </summary>
    Private Function registerIndex_aus_Bez(ByVal Bezeichnung As String) As Integer
        Dim intIndex As Integer

        If Bezeichnung = Nothing Then
            Return (tab_scr.TabCount - 1)
        End If

        For intIndex = 0 To (tab_scr.TabCount - 1)
            If tab_scr.TabPages.Item(intIndex).Text.TrimStart("["c).StartsWith(Bezeichnung.TrimStart("["c)) = True Then
                Return intIndex
            End If
        Next intIndex

    End Function
    ''' <summary>
    ''' Finds the first tab whose text starts with the given tab's full text, brackets included. The
    ''' tab normally matches itself unless an earlier tab's text starts with the same text. A
    ''' Nothing tab gives 0, and an empty text gives the last index.
    ''' </summary>
    Private Function registerIndex_aus_Bez(ByVal tab As TabPage) As Integer
        Dim INr As Integer
        Dim RegBez As String

        If tab Is Nothing = True Then
            Exit Function
        End If
        RegBez = tab.Text

        If RegBez = Nothing Then
            Return (tab_scr.TabCount - 1)
        End If

        For INr = 0 To (tab_scr.TabCount - 1)
            If tab_scr.TabPages.Item(INr).Text.StartsWith(RegBez) = True Then
                Return INr
            End If
        Next INr
    End Function
    ''' <summary>
    ''' Turns a tab label into its number and looks it up in row 0 of regInfo. For example, "[007*]"
    ''' becomes "007*", then "007", then 7. It returns that number when found, -1 when an empty slot
    ''' comes first, and 0 when there is no match or the label is empty.
    ''' </summary>
    Private Function regInfoIndex_Ermitteln(ByRef tab As TabPage) As Integer
        Dim intKante, intIndex As Integer
        Dim intBext As Integer = 0
        Dim strTAktText As String

        strTAktText = tab.Text
        If strTAktText = "" Then Exit Function
        If strTAktText.StartsWith("[") Then
            strTAktText = strTAktText.Substring(1, strTAktText.Length - 2)
        End If
        If strTAktText.EndsWith("*") Then
            strTAktText = strTAktText.Substring(0, 3)
        End If
        intIndex = CInt(strTAktText)

        intKante = regInfo.GetUpperBound(1)
        For di As Integer = 0 To intKante
            If CDbl(regInfo(0, di)) = intIndex Then
                intBext = intIndex
                Exit For
            ElseIf regInfo(0, di) = "" Then
                intBext = -1
                Exit For
            End If
        Next di

        Return intBext

    End Function

#End Region

#Region "Register Aktionen"

#Region "Aktivitäten auf dem Register"

    ''' <summary>
    ''' The kontextMenue flag is set while the pointer is over the tabs. The preview window opens
    ''' only when previews are enabled.
    ''' </summary>
    Private Sub tab_scr_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_scr.MouseEnter
        kontextMenue = True
        If sett.RegVorschau = False Then Exit Sub

        frmPic.Show()

    End Sub
    Private Sub tab_scr_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_scr.MouseLeave
        ' The flag stays set while the tab context menu is open, even after the pointer has left.
        If cnm_Reg.Visible = True Then
            kontextMenue = True
        Else
            kontextMenue = False
        End If

        If sett.RegVorschau = False Then Exit Sub
        frmPic.Hide()

    End Sub
    ''' <summary>
    ''' Finds the tab under the pointer and fills and positions the preview window for it. The last
    ''' tab is treated as the "new tab" entry.
    ''' </summary>
    Private Sub tab_scr_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tab_scr.MouseMove

        Dim regVor As TabPage
        Dim regIndex As Integer
        Dim regVorLb As Label
        Dim pt_frmPic As PictureBox
        Dim pt_tabPic As PictureBox
        Dim tabP As Panel
        Dim mPos As Point
        Dim regP As Point
        Dim tR As Drawing.Rectangle
        Dim tRLeft As Integer
        Dim regText As String
        kontextMenue = True
        If e Is Nothing Then Exit Sub
        Dim pt As Point = e.Location


        Try
            ' TCM_HITTEST returns the index of the tab under the client point, or -1 when there is
            ' none. Indexing with -1 throws, and the catch then ends the handler.
            regVor = tab_scr.TabPages(cls_API.SendMessage(tab_scr.Handle, cls_API.TCM_HITTEST, System.IntPtr.Zero, pt))
        Catch ex As Exception
            Exit Sub
        End Try

        regText = regVor.Text
        If regText.StartsWith("[") Then
            regText = regText.Substring(1, regText.Length - 2)
        End If
        If regText.EndsWith("*") Then
            regText = regText.Substring(0, 3)
        End If

        ' The index is kept in aktRegVorschau for other handlers.
        regIndex = registerIndex_aus_Bez(regVor)
        aktRegVorschau = regIndex

        If sett.RegVorschau = True Then
            mPos = tab_scr.PointToScreen(tab_scr.Location)
            tR = (tab_scr.GetTabRect(regIndex))
            tRLeft = tR.Left

            regP = New Point(tRLeft, tab_scr.GetTabRect(regIndex).Top)

            ' The preview is placed at the tab's left edge, either its height plus 5 pixels above
            ' the tab or 20 pixels below the tab's top.
            If sett.RegVorschUnten = False Then
                frmPic.Top = tab_scr.PointToScreen(regP).Y - frmPic.Height - 5
            Else
                frmPic.Top = tab_scr.PointToScreen(regP).Y + 20
            End If
            frmPic.Left = tab_scr.PointToScreen(regP).X

            ' frmPic is expected to hold its picture box at control index 0 and its label at index
            ' 1, and each tab page's panel holds its picture box at index 0.
            pt_frmPic = CType(frmPic.Controls(0), PictureBox)
            regVorLb = CType(frmPic.Controls(1), Label)

            If regIndex = (tab_scr.TabCount - 1) Then
                pt_frmPic.Image = Nothing
                pt_frmPic.Visible = False
                regVorLb.Visible = True
                regVorLb.Text = "Neues Register erstellen"
            Else
                tabP = CType(regVor.Controls(0), Panel)
                pt_tabPic = CType(tabP.Controls(0), PictureBox)

                If pt_tabPic.Image Is Nothing Then
                    pt_frmPic.Image = Nothing
                    pt_frmPic.Visible = False
                    regVorLb.Visible = True
                    regVorLb.Text = "Keine Grafik"
                Else
                    pt_frmPic.Visible = True
                    regVorLb.Visible = False
                    ' The preview shows the same Image object as the tab's picture box, not a copy
                    ' made here.
                    pt_frmPic.Image = pt_tabPic.Image
                End If
            End If
        End If

    End Sub


#End Region

#End Region

End Class
