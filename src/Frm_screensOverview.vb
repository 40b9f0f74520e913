''' <summary>
''' Draws a scaled map of the connected monitors on a panel, with a tooltip of details for each one.
''' On load, ScreensErmitteln reads the bounds of up to five screens into per-index arrays, builds
''' each screen's tooltip text, notes the primary screen, and grows a rectangle around all of them
''' in slot 5 of the coordinate arrays. ScreensAnzeigen must run afterwards, because it reads that
''' rectangle to scale each screen into the panel and places one of five buttons for it. If there
''' are more than five screens, a message appears after the map is drawn.
''' </summary>
Public Class Frm_screensOverview
    Dim strInh(5) As String
    Dim intNrScreens As Integer = 0
    Dim intNrScreensMax = 5
    Dim intNrPrimaer As Integer = 0
    ''' <summary>
    ''' Slots 0 to 4 hold one screen each, and slot 5 (intNrScreensMax) holds the rectangle around
    ''' all of them. That rectangle starts at zero, so it always includes the point (0,0).
    ''' </summary>
    Dim Xmin(5), Xmax(5), Ymin(5), Ymax(5) As Integer

    Sub New()
        InitializeComponent()
        ' Holds the highest screen index, not the count. The loops run 0 To intNrScreens
        ' inclusive, capped at index 4.
        intNrScreens = Screen.AllScreens.Length - 1
    End Sub

    Private Sub Frm_screensOverview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ScreensErmitteln()
        ScreensAnzeigen()
        If intNrScreens > 4 Then MsgBox("Das Tool unterstützt aktuell max. 5 Bildschirme gleichzeitig")
    End Sub
    Private Sub ScreensErmitteln()
        For i = 0 To Math.Min(intNrScreens, 4)
            If Screen.AllScreens(i).Primary Then
                ' Str puts a leading space before positive numbers, and LTrim removes it here.
                strInh(i) &= LTrim(Str(i)) & ": Bildschirm Primär (" & Screen.AllScreens(i).DeviceName & ")" & vbLf
                intNrPrimaer = i
            Else
                strInh(i) &= LTrim(Str(i)) & ": Bildschirm Sekundär (" & Screen.AllScreens(i).DeviceName & ")" & vbLf
            End If
            strInh(i) &= "Arbeitsbereich ohne Taskleiste: " & Screen.AllScreens(i).WorkingArea.ToString & vbLf
            Xmin(i) = Screen.AllScreens(i).Bounds.Left
            Ymin(i) = Screen.AllScreens(i).Bounds.Top
            Xmax(i) = Screen.AllScreens(i).Bounds.Right
            Ymax(i) = Screen.AllScreens(i).Bounds.Bottom

            strInh(i) &= "Links oben: x = " & Str(Xmin(i)) & "; y = " & Str(Ymin(i)) & vbLf
            strInh(i) &= "Rechts unten: x = " & Str(Xmax(i)) & "; y = " & Str(Ymax(i)) & vbLf
            strInh(i) &= "Breite = " & Str(Screen.AllScreens(i).Bounds.Width) & "; Höhe = " & Str(Screen.AllScreens(i).Bounds.Height) & vbLf & vbLf

            ' These lines widen the slot-5 rectangle so it covers screen i as well.
            If Xmin(i) < Xmin(intNrScreensMax) Then Xmin(intNrScreensMax) = Xmin(i)
            If Ymin(i) < Ymin(intNrScreensMax) Then Ymin(intNrScreensMax) = Ymin(i)
            If Xmax(i) > Xmax(intNrScreensMax) Then Xmax(intNrScreensMax) = Xmax(i)
            If Ymax(i) > Ymax(intNrScreensMax) Then Ymax(intNrScreensMax) = Ymax(i)
        Next
    End Sub
    Private Sub ScreensAnzeigen()
        lblXMin.Text = "X min = " & Str(Xmin(intNrScreensMax))
        lblYMin.Text = "Y min = " & Str(Ymin(intNrScreensMax))
        lblXMax.Text = "X max = " & Str(Xmax(intNrScreensMax))
        lblYMax.Text = "Y max = " & Str(Ymax(intNrScreensMax))

        Dim intLeft As Integer = 0
        Dim intTop As Integer = 0
        Dim intRight As Integer = pnl_Overview.Width
        Dim intBottom As Integer = pnl_Overview.Height

        Dim intBreite As Integer = intRight - intLeft
        Dim intHoehe As Integer = intBottom - intTop

        Dim intXBreite As Integer = Xmax(intNrScreensMax) - Xmin(intNrScreensMax)
        Dim intYHoehe As Integer = Ymax(intNrScreensMax) - Ymin(intNrScreensMax)
        ' This scale maps virtual-desktop pixels to panel pixels. Example: screens at x -1920..0
        ' and 0..1920 make a width of 3840, so a 400-pixel panel gives a factor of about 0.104.
        Dim sngXFaktor As Single = intBreite / intXBreite
        Dim sngYFaktor As Single = intHoehe / intYHoehe
        Dim intAnpassungLeft As Integer = 0
        Dim intAnpassungTop As Integer = 0
        ' Both branches set the offset to -Xmin(5), which moves the rectangle's left edge to 0. In
        ' the example the offset is 1920.
        If Xmin(intNrScreensMax) < 0 Then intAnpassungLeft = Math.Abs(Xmin(intNrScreensMax))
        If Xmin(intNrScreensMax) > 0 Then intAnpassungLeft = -Xmin(intNrScreensMax)
        If Ymin(intNrScreensMax) < 0 Then intAnpassungTop = Math.Abs(Ymin(intNrScreensMax))
        If Ymin(intNrScreensMax) > 0 Then intAnpassungTop = -Ymin(intNrScreensMax)
        For i = 0 To Math.Min(intNrScreens, 4)
            Dim ctrlFund As Control = btnScr1
            Dim intX As Integer = CInt(intLeft + (intAnpassungLeft + Xmin(i)) * sngXFaktor)
            Dim intY As Integer = CInt(intTop + (intAnpassungTop + Ymin(i)) * sngYFaktor)
            ' Width is the scaled right edge minus the rounded intX, so buttons for neighbouring
            ' screens meet without a gap. In the example, the left screen gets X 0 and width 200,
            ' and the right screen gets X 200 and width 200.
            Dim intWidth As Integer = CInt(intLeft + (intAnpassungLeft + Xmax(i)) * sngXFaktor - intX)
            Dim intHeight As Integer = CInt(intTop + (intAnpassungTop + Ymax(i)) * sngYFaktor - intY)

            Select Case i
                Case 0 : ctrlFund = btnScr1
                Case 1 : ctrlFund = btnScr2
                Case 2 : ctrlFund = btnScr3
                Case 3 : ctrlFund = btnScr4
                Case 4 : ctrlFund = btnScr5
            End Select

            If i = intNrPrimaer Then
                ctrlFund.Text = Str(i) & " (PRIMAER)"
            Else
                ctrlFund.Text = Str(i)
            End If
            ctrlFund.Visible = True
            ctrlFund.Left = intX
            ctrlFund.Top = intY
            ctrlFund.Width = intWidth
            ctrlFund.Height = intHeight

            ' Each button gets its own ToolTip, which shows that screen's text from strInh.
            Dim tt As New ToolTip()
            tt.SetToolTip(ctrlFund, strInh(i))
        Next

    End Sub
End Class
