' Builds a live preview of a break effect on the sample image shown in pic_Vorschau. A strip is
' cut out at a fixed offset, the two remaining pieces are placed next to each other with a gap of
' chosen size, and the gap is filled and edged in the style picked in lst_RissAuswahl. Load
' captures the designer-supplied image as bmpOri. Every control that affects the result (style
' list, horizontal/vertical option, gap size, line width, both colour labels) calls Vorschau,
' which always renders from bmpOri and never from the previous preview. The colour buttons only
' change a label's BackColor, so the labels hold the chosen colours and their BackColorChanged
' event triggers the redraw. Each render replaces the PictureBox image and disposes the replaced
' one, except bmpOri, which must stay alive as the source for later renders.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math

Public Class frm_risslinie
    ''' <summary>
    ''' Settings object handed in through the second constructor.
    ''' </summary>
    Dim _sett As Cls_settings
    ''' <summary>
    ''' Unchanged source image captured at Load; Vorschau clones pieces from it on every redraw.
    ''' Until Load runs it is Nothing, so change events raised earlier make Vorschau do nothing.
    ''' </summary>
    Dim bmpOri As Bitmap = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Runs the designer initialisation through the parameterless constructor first, then keeps the
    ''' settings object.
    ''' </summary>
    Public Sub New(sett As Cls_settings, auswahl As String)
        Me.New
        _sett = sett
    End Sub

    ''' <summary>
    ''' Takes the image the designer placed in pic_Vorschau as the source and renders the first
    ''' preview, using the control values set in the designer.
    ''' </summary>
    Private Sub Frm_risslinie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bmpOri = pic_Vorschau.Image
        Vorschau()
    End Sub

    ''' <summary>
    ''' This handler and the next three only re-render, so any option change shows immediately.
    ''' </summary>
    Private Sub Lst_RissAuswahl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_RissAuswahl.SelectedIndexChanged
        Vorschau()
    End Sub

    Private Sub Opt_HoriVert_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Vert.CheckedChanged, opt_Hori.CheckedChanged
        Vorschau()
    End Sub

    Private Sub Nup_BereichGroesseLinienDicke_ValueChanged(sender As Object, e As EventArgs) Handles nup_LinieDicke.ValueChanged, nup_BereichGroesse.ValueChanged
        Vorschau()
    End Sub

    ''' <summary>
    ''' Colour changes are handled here rather than in the button handlers, so setting a label's
    ''' BackColor from code, as Btn_Zurueck_Click does, also redraws.
    ''' </summary>
    Private Sub Lbl_FarbeRisslinieFuellungBsp_BackColorChanged(sender As Object, e As EventArgs) Handles lbl_FarbeBereichBsp.BackColorChanged, lbl_FarbeRisslinieBsp.BackColorChanged
        Vorschau()
    End Sub

    ''' <summary>
    ''' The dialog starts on the current line colour. On OK the colour goes to the sample label,
    ''' whose BackColorChanged event redraws; Cancel changes nothing.
    ''' </summary>
    Private Sub Btn_FarbeRisslinieAend_Click(sender As Object, e As EventArgs) Handles btn_FarbeRisslinieAend.Click
        Dim cd As New ColorDialog
        cd.Color = lbl_FarbeRisslinieBsp.BackColor
        If cd.ShowDialog = DialogResult.OK Then
            lbl_FarbeRisslinieBsp.BackColor = cd.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the gap fill colour.
    ''' </summary>
    Private Sub Btn_FarbeBereichAend_Click(sender As Object, e As EventArgs) Handles btn_FarbeBereichAend.Click
        Dim cd As New ColorDialog
        cd.Color = lbl_FarbeBereichBsp.BackColor
        If cd.ShowDialog = DialogResult.OK Then
            lbl_FarbeBereichBsp.BackColor = cd.Color
        End If
    End Sub

    ''' <summary>
    ''' Restores the defaults: gap 8, line width 1, white fill, black line, wavy style. Each
    ''' assignment that really changes a value raises its own change event, so the preview may
    ''' render several times in a row; the last render shows all defaults.
    ''' </summary>
    Private Sub Btn_Zurueck_Click(sender As Object, e As EventArgs) Handles btn_Zurueck.Click
        nup_BereichGroesse.Value = 8
        nup_LinieDicke.Value = 1
        lbl_FarbeBereichBsp.BackColor = Color.White
        lbl_FarbeRisslinieBsp.BackColor = Color.Black
        lst_RissAuswahl.SelectedItem = "Gewellte Linie"
    End Sub

    ''' <summary>
    ''' Renders in four stages: read the orientation from the Tag of the checked option, work out
    ''' the removed strip and the gap width, paste the two remaining pieces into a new bitmap with
    ''' the gap between them, then paint the gap according to the selected style. The result
    ''' replaces the PictureBox image.
    ''' </summary>
    Private Sub Vorschau()
        Dim bSec As Rectangle
        If bmpOri IsNot Nothing Then
            Dim b As Bitmap = Nothing
            Dim bmpOut As Bitmap
            ' Fixed cut positions: the strip is removed 30 pixels from the left edge in vertical
            ' mode and 20 pixels from the top in horizontal mode.
            Dim lbx = 30, lby = 20
            bSec.X = lbx
            bSec.Y = lby
            ' The codes "v" and "h" come from the Tag of the option buttons. Any other Tag matches
            ' no case below, so b stays Nothing and the preview is cleared.
            Dim hv As String = ""
            If opt_Hori.Checked Then
                hv = CStr(opt_Hori.Tag)
            Else
                hv = CStr(opt_Vert.Tag)
            End If
            Dim wi As Integer = 0
            Dim he As Integer = 0
            ' Half the line width (truncated) and the full width, used to pull the dashed-style
            ' outline inward. For width 3, fl is 1 and dk is 3.
            Dim fl = Convert.ToInt32(Fix(nup_LinieDicke.Value / 2))
            Dim dk = Convert.ToInt32(nup_LinieDicke.Value)

            'Den Zwischenbereich definieren, je nachdem ob gewünscht oder nicht
            Select Case hv
                Case "v" ' vertikal
                    Dim bdWi As Integer = 0

                    'Bereich zwischen den Bruchkanten festlegen
                    Select Case lst_RissAuswahl.SelectedItem
                        Case "Ohne Bereich und Linie"
                            bdWi = 0
                        Case "Keine Linie",
                             "Durchgehende Linie",
                             "Gestrichelte Linie",
                             "Gepunktete Linie",
                             "Strichpunktierte Linie",
                             "Gezackte Linie",
                             "Gewellte Linie"
                            bdWi = Convert.ToInt32(nup_BereichGroesse.Value)
                    End Select


                    'Ausschnittgröße der Bruchkante
                    wi = Convert.ToInt32(nup_BereichGroesse.Value)
                    he = bmpOri.Height

                    'Vorschaubildgröße bestimmen
                    bSec.Width = wi
                    bSec.Height = he

                    ' The left piece is the first 30 columns, and the right piece starts after the
                    ' removed strip of width wi. Example: a 200 x 100 source with size 8 gives
                    ' columns 0..29 and Rectangle(38, 0, 162, 100).
                    Dim bsOben As New Rectangle(0, 0, lbx, bmpOri.Height)
                    Dim bsUnten As New Rectangle(lbx + wi, 0, bmpOri.Width - lbx - wi, bmpOri.Height)

                    ' Negative sizes occur when 30 + wi is greater than the image width; they are
                    ' clamped to 0 before cloning.
                    If bsOben.Width < 0 Then bsOben.Width = 0
                    If bsOben.Height < 0 Then bsOben.Height = 0
                    If bsUnten.Width < 0 Then bsUnten.Width = 0
                    If bsUnten.Height < 0 Then bsUnten.Height = 0
                    ' The output is only built when the left piece has width; otherwise b stays
                    ' Nothing.
                    If bsOben.Width <> 0 Then
                        ' Both pieces are copied out of bmpOri, so nothing is ever drawn onto the
                        ' source.
                        Dim bmpOben As Bitmap = bmpOri.Clone(bsOben, PixelFormat.DontCare)
                        Dim bmpUnten As Bitmap = bmpOri.Clone(bsUnten, PixelFormat.DontCare)

                        ' create new image
                        bmpOut = New Bitmap(bsOben.Width + bsUnten.Width + bdWi, bmpOri.Height)
                        ' set up the Graphics object
                        Dim g As Graphics = Graphics.FromImage(bmpOut)
                        ' Output width is left + right + gap. In the example that is 30 + 162 + 8
                        ' = 200, the original width; with a gap of 0 it is 8 pixels narrower. The
                        ' right piece is pasted after the gap, at x = 38.
                        g.DrawImage(bmpOben, New Point(0, 0))
                        g.DrawImage(bmpUnten, New Point(bsOben.Width + bdWi, 0))
                        ' The piece copies are no longer needed once they are drawn onto bmpOut.
                        bmpOben.Dispose()
                        bmpUnten.Dispose()

                        'Die Linie einzeichnen
                        Dim kDick As Integer = Convert.ToInt32(nup_LinieDicke.Value)
                        ' Pen for the break line in the chosen colour and width; its DashStyle is
                        ' set per style below.
                        Dim kPen As New Pen(lbl_FarbeRisslinieBsp.BackColor, kDick)
                        ' Straight styles fill exactly the gap columns. Jagged and wavy styles
                        ' build a closed outline whose fill also reaches a few pixels into both
                        ' pieces.
                        Select Case lst_RissAuswahl.SelectedItem
                            Case "Keine Linie", "Ohne Bereich und Linie"
                                ' The fill spans x from 30 to 30 + bdWi and y from -kDick to the
                                ' image bottom. With bdWi 0 it has no width, so nothing shows.
                                Dim kp1 As New Point(bsOben.Width, -kDick)
                                Dim kp2 As New Point(bsOben.Width, bsOben.Height)
                                Dim kp3 As New Point(bsOben.Width + bdWi, bsOben.Height)
                                Dim kp4 As New Point(bsOben.Width + bdWi, -kDick)
                                Dim kBereich As New SolidBrush(lbl_FarbeBereichBsp.BackColor)
                                g.FillRectangle(kBereich, kp1.X, kp1.Y, kp4.X - kp1.X, kp2.Y - kp1.Y)
                                kBereich.Dispose()

                            Case "Durchgehende Linie", "Gestrichelte Linie", "Gepunktete Linie", "Strichpunktierte Linie"
                                Select Case lst_RissAuswahl.SelectedItem
                                    Case "Durchgehende Linie"
                                        kPen.DashStyle = DashStyle.Solid
                                    Case "Gestrichelte Linie"
                                        kPen.DashStyle = DashStyle.Dash
                                    Case "Gepunktete Linie"
                                        kPen.DashStyle = DashStyle.Dot
                                    Case Else
                                        kPen.DashStyle = DashStyle.DashDot
                                End Select

                                'Nur für eine Line ab mind. 5 Pixeln Größe
                                If bsOben.Height >= 5 Then
                                    ' Same fill as the plain style, then the outline on top. Its
                                    ' top edge sits at y = -kDick, above the image, so mainly the
                                    ' two vertical edges along the cut show.
                                    Dim kp1 As New Point(bsOben.Width, -kDick)
                                    Dim kp2 As New Point(bsOben.Width, bsOben.Height)
                                    Dim kp3 As New Point(bsOben.Width + bdWi, bsOben.Height)
                                    Dim kp4 As New Point(bsOben.Width + bdWi, -kDick)
                                    Dim kBereich As New SolidBrush(lbl_FarbeBereichBsp.BackColor)
                                    g.FillRectangle(kBereich, kp1.X, kp1.Y, kp4.X - kp1.X, kp2.Y - kp1.Y)

                                    ' Shifting x by fl and shrinking the width by dk moves the
                                    ' vertical strokes inward. For width 1 (fl 0) and gap 8 the
                                    ' edges lie at x 30 and 37, the first and last gap columns.
                                    g.DrawRectangle(kPen, kp1.X + fl, kp1.Y, kp4.X - kp1.X - dk, kp2.Y - kp1.Y)
                                    kBereich.Dispose()
                                End If

                            Case "Gezackte Linie"
                                kPen.DashStyle = DashStyle.Solid
                                ' The closed path goes down the left edge and back up the right
                                ' edge, so one fill covers the gap between the two zigzags.
                                Dim kGrPfad As New GraphicsPath
                                If bsOben.Height >= 5 Then
                                    ' Each 25-pixel period runs straight for 3, out 5 pixels to
                                    ' one side by 6, 5 pixels to the other side by 9, back onto
                                    ' the edge line by 12, then straight to 25.
                                    Dim fl1 As Integer = 3
                                    Dim fl2 As Integer = 6
                                    Dim fl3 As Integer = 9
                                    Dim fl4 As Integer = 12
                                    Dim abst As Integer = 25
                                    ' The zigzag edges sit 4 pixels inside each piece, so the fill
                                    ' overlaps the pasted image on both sides of the gap.
                                    Dim kpoben As Integer = bsOben.Width - 4
                                    Dim kpunten As Integer = bsOben.Width + bdWi + 4
                                    Dim xz As Integer = 0
                                    ' Goes down the left edge from y 0; for height 100, periods
                                    ' start at 0, 25, 50, 75 and 100. The last period can run past
                                    ' the bottom, where drawing is clipped.
                                    For xz = 0 To bsOben.Height Step 25
                                        kGrPfad.AddLine(New Point(kpoben, xz), New Point(kpoben, xz + fl1))
                                        kGrPfad.AddLine(New Point(kpoben, xz + fl1), New Point(kpoben + 5, xz + fl2))
                                        kGrPfad.AddLine(New Point(kpoben + 5, xz + fl2), New Point(kpoben - 5, xz + fl3))
                                        kGrPfad.AddLine(New Point(kpoben - 5, xz + fl3), New Point(kpoben, xz + fl4))
                                        kGrPfad.AddLine(New Point(kpoben, xz + fl4), New Point(kpoben, xz + abst))
                                    Next
                                    ' Goes back up the right edge from the bottom in the mirrored
                                    ' pattern. GraphicsPath joins the last left point to the first
                                    ' right point with a straight segment.
                                    For xz = bsOben.Height To 0 Step -25
                                        kGrPfad.AddLine(New Point(kpunten, xz), New Point(kpunten, xz - fl1))
                                        kGrPfad.AddLine(New Point(kpunten, xz - fl1), New Point(kpunten + 5, xz - fl2))
                                        kGrPfad.AddLine(New Point(kpunten + 5, xz - fl2), New Point(kpunten - 5, xz - fl3))
                                        kGrPfad.AddLine(New Point(kpunten - 5, xz - fl3), New Point(kpunten, xz - fl4))
                                        kGrPfad.AddLine(New Point(kpunten, xz - fl4), New Point(kpunten, xz - abst))
                                    Next
                                    ' Closing joins the top of the right edge back to the start.
                                    ' The fill then covers the gap, and the outline draws both
                                    ' jagged edges.
                                    kGrPfad.CloseFigure()
                                    Dim kBereich As New SolidBrush(lbl_FarbeBereichBsp.BackColor)
                                    g.FillPath(kBereich, kGrPfad)
                                    g.DrawPath(kPen, kGrPfad)
                                    kBereich.Dispose()
                                End If
                                kGrPfad.Dispose()

                            Case "Gewellte Linie"
                                kPen.DashStyle = DashStyle.Solid
                                Dim kGrPfad As New GraphicsPath
                                If bsOben.Height >= 5 Then
                                    Dim fl1 As Integer = 8
                                    Dim fl2 As Integer = 16
                                    Dim fl3 As Integer = 24
                                    ' Wave edges sit 3 pixels inside the left piece and 2 inside
                                    ' the right one.
                                    Dim kpoben As Integer = bsOben.Width - 3
                                    Dim kpunten As Integer = bsOben.Width + bdWi + 2
                                    Dim xz As Integer = 0
                                    ' Each curve starts where the previous one ended, so the left
                                    ' side forms one continuous wave; the last curve may extend
                                    ' past the bottom.
                                    For xz = 0 To bsOben.Height Step 24
                                        Dim oP1 As New Point(kpoben, xz)
                                        Dim oP2 As New Point(kpoben + 3, xz + fl1)
                                        Dim oP3 As New Point(kpoben - 3, xz + fl2)
                                        Dim oP4 As New Point(kpoben, xz + fl3)
                                        kGrPfad.AddBezier(oP1, oP2, oP3, oP4)
                                    Next
                                    ' The right side runs bottom-up with the same period, so after
                                    ' CloseFigure the path encloses the gap.
                                    For xz = bsOben.Height To 0 Step -24
                                        Dim oP1 As New Point(kpunten, xz)
                                        Dim oP2 As New Point(kpunten + 3, xz - fl1)
                                        Dim oP3 As New Point(kpunten - 3, xz - fl2)
                                        Dim oP4 As New Point(kpunten, xz - fl3)
                                        kGrPfad.AddBezier(oP1, oP2, oP3, oP4)
                                    Next
                                    kGrPfad.CloseFigure()
                                    Dim kBereich As New SolidBrush(lbl_FarbeBereichBsp.BackColor)
                                    g.FillPath(kBereich, kGrPfad)
                                    g.DrawPath(kPen, kGrPfad)
                                    kBereich.Dispose()
                                End If
                                kGrPfad.Dispose()
                        End Select
                        kPen.Dispose()

                        'Das Bild für die Vorschau zuweisen
                        b = bmpOut
                        bSec.Width = bmpOut.Width
                        bSec.Height = bmpOut.Height
                        ' clean up
                        g.Dispose()
                    End If

                    bSec.X = 0
                    bSec.Y = 0
                ' Horizontal mode mirrors the vertical one with the axes swapped. The first 20
                ' rows stay, a band of rows below them is removed, and the rest moves up below the
                ' gap.
                Case "h" ' horizontal
                    Dim bdWi As Integer = 0

                    'Bereich zwischen den Bruchkanten festlegen
                    Select Case lst_RissAuswahl.SelectedItem
                        Case "Ohne Bereich und Linie"
                            bdWi = 0
                        Case "Keine Linie",
                             "Durchgehende Linie",
                             "Gestrichelte Linie",
                             "Gepunktete Linie",
                             "Strichpunktierte Linie",
                             "Gezackte Linie",
                             "Gewellte Linie"
                            bdWi = Convert.ToInt32(nup_BereichGroesse.Value)
                    End Select


                    'Ausschnittgröße der Bruchkante
                    wi = bmpOri.Width
                    ' Here the removed strip is a band of rows, so its size goes into he and wi is
                    ' the full width.
                    he = Convert.ToInt32(nup_BereichGroesse.Value)

                    'Vorschaubildgröße bestimmen
                    bSec.Width = wi
                    bSec.Height = he

                    ' Example: a 200 x 100 source with size 8 gives top Rectangle(0, 0, 200, 20)
                    ' and bottom Rectangle(0, 28, 200, 72). The output height is 20 + 72 + 8 =
                    ' 100.
                    Dim bsOben As New Rectangle(0, 0, bmpOri.Width, lby)
                    Dim bsUnten As New Rectangle(0, lby + he, bmpOri.Width, bmpOri.Height - lby - he)

                    If bsOben.Width < 0 Then bsOben.Width = 0
                    If bsOben.Height < 0 Then bsOben.Height = 0
                    If bsUnten.Width < 0 Then bsUnten.Width = 0
                    If bsUnten.Height < 0 Then bsUnten.Height = 0
                    ' The output is only built when the top piece has height; otherwise b stays
                    ' Nothing.
                    If bsOben.Height <> 0 Then
                        Dim bmpOben As Bitmap = bmpOri.Clone(bsOben, PixelFormat.DontCare)
                        Dim bmpUnten As Bitmap = bmpOri.Clone(bsUnten, PixelFormat.DontCare)

                        ' create new image
                        bmpOut = New Bitmap(bmpOri.Width, bsOben.Height + bsUnten.Height + bdWi)
                        ' set up the Graphics object
                        Dim g As Graphics = Graphics.FromImage(bmpOut)
                        g.DrawImage(bmpOben, New Point(0, 0))
                        bmpOben.Dispose()
                        ' The bottom piece goes below the gap, at y = 20 + bdWi.
                        g.DrawImage(bmpUnten, New Point(0, bsOben.Height + bdWi))
                        bmpUnten.Dispose()

                        'Die Linie einzeichnen
                        Dim kDick As Integer = Convert.ToInt32(nup_LinieDicke.Value)
                        Dim kPen As New Pen(lbl_FarbeRisslinieBsp.BackColor, kDick)
                        Select Case lst_RissAuswahl.SelectedItem
                            Case "Keine Linie", "Ohne Bereich und Linie"
                                ' The fill band runs from x = -kDick to the width + kDick, past
                                ' both side edges, and from y 20 to 20 + bdWi.
                                Dim kp1 As New Point(-kDick, bsOben.Height)
                                Dim kp2 As New Point(bsOben.Width + kDick, bsOben.Height)
                                Dim kp3 As New Point(bsOben.Width + kDick, bsOben.Height + bdWi)
                                Dim kp4 As New Point(-kDick, bsOben.Height + bdWi)
                                Dim kBereich As New SolidBrush(lbl_FarbeBereichBsp.BackColor)
                                g.FillRectangle(kBereich, kp1.X, kp1.Y, kp2.X - kp1.X, kp4.Y - kp1.Y)
                                kBereich.Dispose()

                            Case "Durchgehende Linie", "Gestrichelte Linie", "Gepunktete Linie", "Strichpunktierte Linie"
                                Select Case lst_RissAuswahl.SelectedItem
                                    Case "Durchgehende Linie"
                                        kPen.DashStyle = DashStyle.Solid
                                    Case "Gestrichelte Linie"
                                        kPen.DashStyle = DashStyle.Dash
                                    Case "Gepunktete Linie"
                                        kPen.DashStyle = DashStyle.Dot
                                    Case Else
                                        kPen.DashStyle = DashStyle.DashDot
                                End Select

                                'Nur für eine Line ab mind. 5 Pixeln Größe
                                If bsOben.Height >= 5 Then
                                    Dim kp1 As New Point(-kDick, bsOben.Height)
                                    Dim kp2 As New Point(bsOben.Width + kDick, bsOben.Height)
                                    Dim kp3 As New Point(bsOben.Width + kDick, bsOben.Height + bdWi)
                                    Dim kp4 As New Point(-kDick, bsOben.Height + bdWi)
                                    Dim kBereich As New SolidBrush(lbl_FarbeBereichBsp.BackColor)
                                    g.FillRectangle(kBereich, kp1.X, kp1.Y, kp2.X - kp1.X, kp4.Y - kp1.Y)

                                    ' The outline's left and right edges lie outside the image, so
                                    ' only the two horizontal lines show. fl and dk pull them
                                    ' inward as in the vertical case.
                                    g.DrawRectangle(kPen, kp1.X, kp1.Y + fl, kp2.X - kp1.X, kp4.Y - kp1.Y - dk)
                                    kBereich.Dispose()
                                End If

                            Case "Gezackte Linie"
                                kPen.DashStyle = DashStyle.Solid
                                Dim kGrZac As New GraphicsPath
                                If bsOben.Height >= 5 Then
                                    Dim fl1 As Integer = 3
                                    Dim fl2 As Integer = 6
                                    Dim fl3 As Integer = 9
                                    Dim fl4 As Integer = 12
                                    Dim abst As Integer = 25
                                    ' The zigzag edges sit 4 pixels inside the top and bottom
                                    ' pieces, with the same 25-pixel tooth pattern as in vertical
                                    ' mode, running along x.
                                    Dim kpoben As Integer = bsOben.Height - 4
                                    Dim kpunten As Integer = bsOben.Height + bdWi + 4
                                    Dim xz As Integer = 0
                                    Dim kBereich As SolidBrush
                                    ' Runs left to right along the upper edge, then right to left
                                    ' along the lower edge, so the closed path encloses the band.
                                    For xz = 0 To bsOben.Width Step 25
                                        kGrZac.AddLine(New Point(xz, kpoben), New Point(xz + fl1, kpoben))
                                        kGrZac.AddLine(New Point(xz + fl1, kpoben), New Point(xz + fl2, kpoben + 5))
                                        kGrZac.AddLine(New Point(xz + fl2, kpoben + 5), New Point(xz + fl3, kpoben - 5))
                                        kGrZac.AddLine(New Point(xz + fl3, kpoben - 5), New Point(xz + fl4, kpoben))
                                        kGrZac.AddLine(New Point(xz + fl4, kpoben), New Point(xz + abst, kpoben))
                                    Next
                                    For xz = bsOben.Width To 0 Step -25
                                        kGrZac.AddLine(New Point(xz, kpunten), New Point(xz - fl1, kpunten))
                                        kGrZac.AddLine(New Point(xz - fl1, kpunten), New Point(xz - fl2, kpunten + 5))
                                        kGrZac.AddLine(New Point(xz - fl2, kpunten + 5), New Point(xz - fl3, kpunten - 5))
                                        kGrZac.AddLine(New Point(xz - fl3, kpunten - 5), New Point(xz - fl4, kpunten))
                                        kGrZac.AddLine(New Point(xz - fl4, kpunten), New Point(xz - abst, kpunten))
                                    Next
                                    kGrZac.CloseFigure()
                                    kBereich = New SolidBrush(lbl_FarbeBereichBsp.BackColor)
                                    g.FillPath(kBereich, kGrZac)
                                    g.DrawPath(kPen, kGrZac)
                                    kBereich.Dispose()
                                End If
                                kGrZac.Dispose()

                            Case "Gewellte Linie"
                                kPen.DashStyle = DashStyle.Solid
                                Dim kGrWel As New GraphicsPath
                                If bsOben.Height >= 5 Then
                                    Dim fl1 As Integer = 8
                                    Dim fl2 As Integer = 16
                                    Dim fl3 As Integer = 24
                                    ' The wavy band uses the same 24-pixel Bezier periods, 3
                                    ' pixels into the top piece and 2 into the bottom piece. It is
                                    ' built left to right on top and right to left below.
                                    Dim kpoben As Integer = bsOben.Height - 3
                                    Dim kpunten As Integer = bsOben.Height + bdWi + 2
                                    Dim xz As Integer = 0
                                    Dim kBereich As SolidBrush
                                    For xz = 0 To bsOben.Width Step 24
                                        Dim oP1 As New Point(xz, kpoben)
                                        Dim oP2 As New Point(xz + fl1, kpoben + 3)
                                        Dim oP3 As New Point(xz + fl2, kpoben - 3)
                                        Dim oP4 As New Point(xz + fl3, kpoben)
                                        kGrWel.AddBezier(oP1, oP2, oP3, oP4)
                                    Next
                                    For xz = bsOben.Width To 0 Step -24
                                        Dim oP1 As New Point(xz, kpunten)
                                        Dim oP2 As New Point(xz - fl1, kpunten + 3)
                                        Dim oP3 As New Point(xz - fl2, kpunten - 3)
                                        Dim oP4 As New Point(xz - fl3, kpunten)
                                        kGrWel.AddBezier(oP1, oP2, oP3, oP4)
                                    Next
                                    kGrWel.CloseFigure()
                                    kBereich = New SolidBrush(lbl_FarbeBereichBsp.BackColor)
                                    g.FillPath(kBereich, kGrWel)
                                    g.DrawPath(kPen, kGrWel)
                                    kBereich.Dispose()
                                End If
                                kGrWel.Dispose()
                        End Select
                        kPen.Dispose()

                        'Das Bild für die Vorschau zuweisen
                        b = bmpOut
                        bSec.Width = bmpOut.Width
                        bSec.Height = bmpOut.Height
                        ' clean up
                        g.Dispose()

                    End If

                    bSec.X = 0
                    bSec.Y = 0
            End Select
            ' Swaps in the new preview and disposes the replaced image, but never bmpOri. bmpOri
            ' is the first image replaced, and every later render clones from it, so disposing it
            ' would break the next redraw.
            Dim altBild As Image = pic_Vorschau.Image
            pic_Vorschau.Image = b
            If altBild IsNot Nothing AndAlso altBild IsNot bmpOri Then altBild.Dispose()
        End If
    End Sub
End Class
