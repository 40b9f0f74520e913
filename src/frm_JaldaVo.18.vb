Option Explicit On 
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging   'für die ColorMatrix

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form


#Region "Private Funktionen"

#Region "Auswahlrahmen"

#Region "Auswahlrahmen Inhalt übernehmen"

    ''' <summary>
    ''' Cuts the strip marked between rbPos and mP out of bmpOri, vertically for VertHor "v" or
    ''' horizontally for "h". It joins the remaining parts into bmpNeu, with an optional band chosen
    ''' by Riss. Returns False with mldg set when the selection is too small or not smaller than the
    ''' image. Returns False with mldg unchanged when both parts are empty. Any text already in mldg
    ''' on entry also makes it return False.
    ''' </summary>
    Private Function auswahlrahmenInhaltUebernehmen(ByRef rec As Rectangle, _
                                              ByVal linienDicke As Integer, _
                                              ByVal VertHor As String, _
                                              ByVal Riss As String, _
                                              ByVal bmpOri As Bitmap, _
                                              ByRef bmpNeu As Bitmap, _
                                              ByRef mldg As String) As Boolean

        'der Auswahlrahmen wurde gezeichnet. Die Breite und die Höhe werden ermittelt und in zu/ 
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim w As Integer = 0
        Dim h As Integer = 0

        w = 0
        h = 0

        ' The frame may have been dragged in any direction between rbPos and mP. x and y become
        ' the upper left corner, and w and h the non-negative extents.
        If rbPos.X < mP.X Then
            x = rbPos.X
            w = mP.X - rbPos.X
        Else
            x = mP.X
            w = rbPos.X - mP.X
        End If

        If rbPos.Y < mP.Y Then
            y = rbPos.Y
            h = mP.Y - rbPos.Y
        Else
            y = mP.Y
            h = rbPos.Y - mP.Y
        End If

        'die Werte für x, y, w, und h beziehen sich auf die Dimensionsangaben, die in der neu generierten 
        'Bitmap erstellt werden. Da die Originalgrafik u. U. Vergrößert werden muss, werden die Werte um die/ 
        x = (x * 100) \ intZoom
        ' Like x, the values y, w and h are converted from zoomed display pixels to bitmap pixels
        ' by integer division, which truncates. At intZoom 200 a width of 15 becomes 7, and a 1 px
        ' selection becomes 0 and fails the check below. intZoom must not be 0.
        y = (y * 100) \ intZoom
        w = (w * 100) \ intZoom
        h = (h * 100) \ intZoom

        'wenn der Auswahlrahmen zu klein gezogen wurde, muss er nachgebessert werden.
        If w <= 0 Or h <= 0 Then
            ' Also reached when the selection is wider than 0 on screen but truncates to 0 in
            ' bitmap pixels, for example 1 px at intZoom 200.
            mldg = "Der Auswahlrahmen muss eine Mindesthöhe" & vl & _
                "bzw. Mindestbreite von 1 Pixel aufweisen." & vl2 & _
                "Korrigieren Sie bitte die entsprechenden" & vl & "Abmessungen."
            Return False
        End If

        'der Auswahlrahmen steht selbstverständlich nach außen über. Die Größe der Überhöhe kann vom den einzelnen Methoden 
        'abhängig gemacht werden. Hier wird durch Fix die tatsächliche Größe in Pixeln ermittelt und entsprechend x, y, w 
        'und h angepasst.

        'keine Linie-Bereich oder Linie-Bereich.
        Dim halbeLinienDicke As Integer
        Dim linienDickeGsmt As Integer
        ' Only the inside of the frame is taken: the start moves 1 px right and down past the
        ' frame line, and the size stays the same.
        If sett.RahmenAusschnittOhneLinien Then
            x += 1
            y += 1
            rec.X = x
            rec.Y = y
            rec.Width = w : w = rec.Width
            rec.Height = h : h = rec.Height

        Else
            ' halbeLinienDicke holds the whole frame line thickness converted to bitmap pixels,
            ' and linienDickeGsmt holds half of it, never less than 1. With linienDicke 6 at
            ' intZoom 150: 600 / 150 = 4, half is 2, so x and y move 1 px left and up, and w and h
            ' grow by 3.
            halbeLinienDicke = Fix((linienDicke * 100) / intZoom)
            linienDickeGsmt = Fix(halbeLinienDicke / 2)
            If linienDickeGsmt < 1 Then linienDickeGsmt = 1

            'Die Linie war nur halb auf den Rahmen gezeichnet worden. Deshalb muss in x-richtung um eine
            'halbe Linienbreite nach links und nach oben verschoben werden.
            'auf Breite und Höhe wird jeweils eine halbe Linienbreite dazugerechnet, damit der gesamte 
            'Rahmen und nicht nur ein halber Rahmen übernommen wird.
            x = x - linienDickeGsmt + 1
            y = y - linienDickeGsmt + 1
            w = w + (halbeLinienDicke - 1)
            h = h + (halbeLinienDicke - 1)

            ' The cut below uses x, y, w and h. Once a bitmap has been built, rec is replaced by
            ' the size of the result at 0, 0.
            rec.X = x - linienDickeGsmt + 1
            rec.Y = y - linienDickeGsmt + 1
            rec.Width = w + (halbeLinienDicke - 1)
            rec.Height = h + (halbeLinienDicke - 1)

        End If

        'jetzt wird sichergestellt, dass der Auswahlrahmen kleiner ist, bzw. gleich ist als die Breite/ 
        If VertHor = "v" Then
            If bmpOri.Width <= w Then
                mldg = "Die Breite des Auswahlrahmens muss kleiner als die" + vbCrLf + "Breite der Grafik sein."
            End If
        ElseIf VertHor = "h" Then
            If bmpOri.Height <= h Then
                mldg = "Die Höhe des Auswahlrahmens muss kleiner als die" + vbCrLf + "Höhe der Grafik sein."
            End If
        End If

        If mldg <> "" Then
            mldg &= vbCrLf & vbCrLf & "Korrigieren Sie bitte die Festlegungen"
            Return False

        Else
            'die Breite des Rissbereichs und der Linie wird festgestellt.
            linienDickeGsmt = Fix(sett.RissLinieDicke / 2)
            linienDicke = sett.RissLinieDicke

            Select Case VertHor

                Case "v"            '-----------------vertikale Methode-------------------------------------

                    'eine neue Bitmap erstellen. Die neue Bitmap muss entsprechend den vorgeschriebenen Dimensionen 
                    'erstellt werden.
                    Try
                        'Rechtecke für die Kopiervorgänge festlegen.
                        Dim rec1 As New Rectangle(0, 0, x, bmpOri.Height)
                        ' rec1 is the part left of the strip and rec2 the part right of it. For
                        ' image width 500, x 100 and w 50: rec1 covers 0 to 100, and rec2 starts
                        ' at 150 with width 350.
                        Dim rec2 As New Rectangle(x + w, 0, bmpOri.Width - x - w, bmpOri.Height)
                        ' The height tests only matter for an image of height 0, because both
                        ' parts take the full image height.
                        If rec1.Width <= 0 And rec2.Width <= 0 Then
                            Return False

                        ElseIf rec1.Height <= 0 And rec2.Height <= 0 Then
                            Return False
                        End If

                        ' x can be negative after the shift by half the line thickness, and x + w
                        ' can pass the right edge, giving negative widths. These are clamped so
                        ' that side counts as empty below.
                        If rec1.Width < 0 Then rec1.Width = 0
                        If rec1.Height < 0 Then rec1.Height = 0
                        If rec2.Width < 0 Then rec2.Width = 0
                        If rec2.Height < 0 Then rec2.Height = 0

                        ' With nothing left of the strip, the result is just the right part,
                        ' without band or tear line. Because rec1.Width is 0, it is drawn at the
                        ' origin.
                        If rec1.Width = 0 Then                          'wenn die Fläche links vom Rahmen 0 ist.

                            Dim bmpTeilneu2 As Bitmap
                            ' Bitmap.Clone throws OutOfMemoryException when the rectangle is not
                            ' inside the image. The Catch below then shows the message and the
                            ' function returns False.
                            bmpTeilneu2 = bmpOri.Clone(rec2, PixelFormat.Undefined)
                            Dim bmpNeu2 As New Bitmap(rec2.Width, bmpOri.Height)
                            Dim grNeu2 As Graphics = Graphics.FromImage(bmpNeu2)
                            grNeu2.DrawImage(bmpTeilneu2, New Rectangle(rec1.Width, 0, bmpTeilneu2.Width, bmpTeilneu2.Height))
                            grNeu2.Dispose()
                            bmpTeilneu2.Dispose()

                            bmpNeu = bmpNeu2
                            rec.Width = bmpNeu2.Width
                            rec.Height = bmpNeu2.Height

                        ElseIf rec2.Width = 0 Then                      'wenn die Fläche rechts vom Rahmen 0 ist.

                            ' With nothing right of the strip, the result is just the left part,
                            ' without band.
                            Dim bmpTeilneu1 As New Bitmap(rec1.Width, bmpOri.Height)
                            bmpTeilneu1 = bmpOri.Clone(rec1, PixelFormat.Undefined)

                            Dim bmpNeu1 As New Bitmap(rec1.Width, bmpOri.Height)
                            Dim grNeu1 As Graphics = Graphics.FromImage(bmpNeu1)
                            grNeu1.DrawImage(bmpTeilneu1, New Rectangle(0, 0, bmpTeilneu1.Width, bmpTeilneu1.Height))

                            bmpNeu = bmpNeu1
                            rec.Width = bmpNeu1.Width
                            rec.Height = bmpNeu1.Height

                        Else                    'sowohl links, als auch rechts vom Auswahlrahmen ist was vorhanden
                            'die zwei getrennten Bilddateien erstellen, entsprechend der Position der Auswahlrahmens
                            'hier als Bilddatei erstellen

                            Dim bmpTeilneu1 As New Bitmap(rec1.Width, bmpOri.Height)
                            Dim bmpTeilneu2 As New Bitmap(rec2.Width, bmpOri.Height)
                            bmpTeilneu1 = bmpOri.Clone(rec1, PixelFormat.Undefined)
                            bmpTeilneu2 = bmpOri.Clone(rec2, PixelFormat.Undefined)

                            Dim breiteNeu As Integer = 0
                            ' breiteNeu is the gap between the parts. Riss must match one of these
                            ' texts exactly, including the "&"; any other text leaves the gap at
                            ' 0.
                            Select Case Riss
                                Case "&Ohne Bereich und Linie"
                                    breiteNeu = 0
                                Case "&Keine Linie", _
                                     "&Durchgehende Linie", _
                                     "Ge&strichelte Linie", _
                                     "Ge&punktete Linie", _
                                     "St&richpunktierte Linie", _
                                     "Ge&zackte Linie", _
                                     "Ge&wellte Linie"

                                    breiteNeu = sett.RissBereichGroesse

                            End Select

                            ' The result width is left part, gap and right part: 100 + 350 + gap
                            ' 20 gives 470. A new Bitmap starts fully transparent, so the gap
                            ' stays transparent wherever nothing is filled.
                            Dim bmpNeu3 As New Bitmap(rec1.Width + rec2.Width + breiteNeu, bmpOri.Height)
                            Dim grNeu3 As Graphics = Graphics.FromImage(bmpNeu3)
                            ' The parts keep the resolution of bmpOri, so they are drawn into
                            ' rectangles of their pixel size to map pixels 1:1.
                            grNeu3.DrawImage(bmpTeilneu1, New Rectangle(0, 0, bmpTeilneu1.Width, bmpTeilneu1.Height))
                            grNeu3.DrawImage(bmpTeilneu2, New Rectangle(rec1.Width + breiteNeu, 0, bmpTeilneu2.Width, bmpTeilneu2.Height))

                            'jetzt die Leiste einzeichen. Dazu müssen die Koordinaten neu festgelegt werden.
                            Dim xGrLnVor As Integer = sett.RissLinieDicke   'Linie wird links vom Rahmen gezeichnet. Deshalb vorab den Wert merken
                            Dim rissPen As New Pen(sett.RissLinieFarbe, sett.RissLinieDicke)     'Kopie des fester Pen zu Sicherungszwecke

                            Select Case Riss
                                ' With "&Ohne Bereich und Linie" breiteNeu is 0, so this fill has
                                ' zero width and draws nothing.
                                Case "&Keine Linie", "&Ohne Bereich und Linie"
                                    Dim pktA As New Point(rec1.Width, 0 - xGrLnVor)
                                    Dim pktB As New Point(rec1.Width, rec1.Height)
                                    Dim pktC As New Point(rec1.Width + breiteNeu, rec1.Height)
                                    Dim pktD As New Point(rec1.Width + breiteNeu, 0 - xGrLnVor)
                                    Dim brush0 As New SolidBrush(sett.RissLinieFuell)
                                    'neues Rechteck der Bereichsbreite
                                    grNeu3.FillRectangle(brush0, pktA.X, pktA.Y, pktD.X - pktA.X, pktB.Y - pktA.Y)
                                    brush0.Dispose()

                                    'ansonsten, sofern keine Linie-Bereich, siehe oben, den Bereich füllen
                                Case "&Durchgehende Linie", "Ge&strichelte Linie", "Ge&punktete Linie", "St&richpunktierte Linie"

                                    'falls es eine durchgezogene Linie ist, kein DashStyle einstellen, da es sonst zu einer
                                    'gestrichelten Linie werden würde
                                    Select Case Riss
                                        Case "&Durchgehende Linie"
                                            rissPen.DashStyle = DashStyle.Solid

                                        Case "Ge&strichelte Linie"
                                            rissPen.DashStyle = DashStyle.Dash

                                        Case "Ge&punktete Linie"
                                            rissPen.DashStyle = DashStyle.Dot

                                        Case Else
                                            rissPen.DashStyle = DashStyle.DashDot

                                    End Select

                                    'der Bereich und die Linie werden nur dann gezeichnet, wenn der Auswahlrahmen mind. 6 PIxel 
                                    'hoch bzw. lang ist. Außerdem darf die Linie nicht zerstört werden. 
                                    If rec1.Height > 5 Then
                                        ' In this branch rec1.Height is the full image height, so
                                        ' band and outline are drawn only for images at least 6 px
                                        ' tall; otherwise the gap stays transparent.
                                        Dim pktA As New Point(rec1.Width, 0 - xGrLnVor)
                                        Dim pktB As New Point(rec1.Width, rec1.Height)
                                        Dim pktC As New Point(rec1.Width + breiteNeu, rec1.Height)
                                        Dim pktD As New Point(rec1.Width + breiteNeu, 0 - xGrLnVor)
                                        ' The outline is inset by half the pen width at the left
                                        ' and narrowed by the full width. With the pen centred on
                                        ' the path, both side strokes then lie inside the gap: gap
                                        ' 20 and pen 4 give a rectangle from 2 to 18, with strokes
                                        ' covering 0 to 4 and 16 to 20.
                                        Dim brush As New SolidBrush(sett.RissLinieFuell)
                                        'neues Rechteck der Bereichsbreite
                                        grNeu3.FillRectangle(brush, pktA.X, pktA.Y, pktD.X - pktA.X, pktB.Y - pktA.Y)
                                        brush.Dispose()
                                        'die Kontur wird mit ihrer vollen Breite gezeichnet. Die Linie wird innen und außen 
                                        'gezogen. Da die Koordinaten der Kontur die Kontur nach auße begrenzen, sind sie bereits 
                                        'entsprechend angepasst.
                                        grNeu3.DrawRectangle(rissPen, pktA.X + linienDickeGsmt, pktA.Y, pktD.X - pktA.X - linienDicke, pktB.Y - pktA.Y)
                                    End If

                                Case "Ge&zackte Linie"
                                    rissPen.DashStyle = DashStyle.Solid

                                    'neu, die gezackte Linie
                                    Dim gPath As New GraphicsPath()

                                    If rec1.Height > 5 Then

                                        Dim wert1 As Integer = 3
                                        Dim wert2 As Integer = 6
                                        Dim wert3 As Integer = 9
                                        Dim wert4 As Integer = 12
                                        Dim wert5 As Integer = 25
                                        ' The closed path runs down 4 px inside the left part and
                                        ' back up 4 px inside the right part, so the fill covers
                                        ' the gap plus a 4 px overlap on each side. Each 25 px
                                        ' step is straight for 3 px, zigzags 5 px to either side
                                        ' until offset 12, then runs straight to 25.
                                        Dim wertRechts As Integer = rec1.Width - 4
                                        Dim wertLinks As Integer = rec1.Width + breiteNeu + 4

                                        Dim scan0 As Integer = 0
                                        ' The loop includes rec1.Height itself, so the last step
                                        ' reaches up to 25 px below the bitmap and is clipped
                                        ' there. Consecutive AddLine calls join into one figure.
                                        For scan0 = 0 To rec1.Height Step 25
                                            gPath.AddLine(New Point(wertRechts, scan0), New Point(wertRechts, scan0 + wert1))
                                            gPath.AddLine(New Point(wertRechts, scan0 + wert1), New Point(wertRechts + 5, scan0 + wert2))
                                            gPath.AddLine(New Point(wertRechts + 5, scan0 + wert2), New Point(wertRechts - 5, scan0 + wert3))
                                            gPath.AddLine(New Point(wertRechts - 5, scan0 + wert3), New Point(wertRechts, scan0 + wert4))

                                            gPath.AddLine(New Point(wertRechts, scan0 + wert4), New Point(wertRechts, scan0 + wert5))

                                        Next scan0

                                        ' The return side starts at rec1.Height and steps upward,
                                        ' so its teeth line up with the other side only when the
                                        ' height is a multiple of 25. Running back in reverse lets
                                        ' CloseFigure join the last point to the start without
                                        ' crossing the band.
                                        For scan0 = rec1.Height To 0 Step -25
                                            gPath.AddLine(New Point(wertLinks, scan0), New Point(wertLinks, scan0 - wert1))
                                            gPath.AddLine(New Point(wertLinks, scan0 - wert1), New Point(wertLinks + 5, scan0 - wert2))
                                            gPath.AddLine(New Point(wertLinks + 5, scan0 - wert2), New Point(wertLinks - 5, scan0 - wert3))
                                            gPath.AddLine(New Point(wertLinks - 5, scan0 - wert3), New Point(wertLinks, scan0 - wert4))

                                            gPath.AddLine(New Point(wertLinks, scan0 - wert4), New Point(wertLinks, scan0 - wert5))

                                        Next scan0

                                        gPath.CloseFigure()

                                        Dim brush As New SolidBrush(sett.RissLinieFuell)
                                        grNeu3.FillPath(brush, gPath)
                                        brush.Dispose()
                                        grNeu3.DrawPath(rissPen, gPath)

                                    End If

                                    gPath.Dispose()

                                Case "Ge&wellte Linie"
                                    rissPen.DashStyle = DashStyle.Solid

                                    'neu, die gewellte Linie
                                    Dim gPath As New GraphicsPath()

                                    If rec1.Height > 5 Then

                                        Dim wert1 As Integer = 8
                                        Dim wert2 As Integer = 16
                                        Dim wert3 As Integer = 24
                                        ' Each 24 px step is one Bezier curve with control points
                                        ' 3 px to either side. The left side lies 3 px inside the
                                        ' left part and the right side 2 px inside the right part.
                                        Dim wertRechts As Integer = rec1.Width - 3
                                        Dim wertLinks As Integer = rec1.Width + breiteNeu + 2

                                        Dim scan0 As Integer = 0
                                        For scan0 = 0 To rec1.Height Step 24
                                            gPath.AddBezier(New Point(wertRechts, scan0), _
                                                            New Point(wertRechts + 3, scan0 + wert1), _
                                                            New Point(wertRechts - 3, scan0 + wert2), _
                                                            New Point(wertRechts, scan0 + wert3))
                                        Next scan0

                                        ' As with the zigzag, this side runs bottom to top so the
                                        ' closed figure encloses the band. Its waves align with
                                        ' the other side only when the height is a multiple of 24.
                                        For scan0 = rec1.Height To 0 Step -24
                                            gPath.AddBezier(New Point(wertLinks, scan0), _
                                                            New Point(wertLinks + 3, scan0 - wert1), _
                                                            New Point(wertLinks - 3, scan0 - wert2), _
                                                            New Point(wertLinks, scan0 - wert3))

                                        Next scan0

                                        gPath.CloseFigure()

                                        Dim brush As New SolidBrush(sett.RissLinieFuell)
                                        grNeu3.FillPath(brush, gPath)
                                        brush.Dispose()
                                        grNeu3.DrawPath(rissPen, gPath)

                                    End If

                                    gPath.Dispose()

                            End Select

                            rissPen.Dispose()
                            bmpNeu = bmpNeu3
                            rec.Width = bmpNeu3.Width
                            rec.Height = bmpNeu3.Height
                            ' Only the Graphics is released here; bmpNeu3 itself is handed out
                            ' through bmpNeu.
                            grNeu3.Dispose()

                        End If      'sowohl links, als auch rechts vom Auswahlrahmen ist was vorhanden

                        ' After a successful cut, rec describes the whole result bitmap starting
                        ' at the origin.
                        rec.X = 0
                        rec.Y = 0

                    Catch ex As Exception
                        MsgBox("Problem beim Erstellen des vertikalen Schnitts" & vl2 & "Versuchen Sie bitte das Problem anhand der Original-Fehlermeldung zu lösen" & vl & ex.Message, MsgBoxStyle.Exclamation, "Problem")
                        Return False
                    End Try

                Case "h"            '-----------------horizontale Methode--------------------------------------

                    'eine neue Bitmap erstellen. Die neue Bitmap muss entsprechend den vorgeschriebenen Dimensionen 
                    'erstellt werden.
                    Try
                        'aus dem Bild oberhalb des Auswahlrahmens und dem Bild unterhalb des Auswahlrahmens wird ein/ 
                        'neues Bild erstellt, bestehend aus den zwei Teilbildern zzgl. des Bildes vom Auswahlrahmen.
                        'Rechtecke für die Kopiervorgänge festlegen.
                        Dim rec1 As New Rectangle(0, 0, bmpOri.Width, y)
                        ' rec1 is the part above the strip and rec2 the part below it. For image
                        ' height 400, y 120 and h 30: rec1 covers 0 to 120, and rec2 starts at 150
                        ' with height 250.
                        Dim rec2 As New Rectangle(0, y + h, bmpOri.Width, bmpOri.Height - y - h)

                        ' Unlike the vertical branch, only exactly 0 counts as empty here. A
                        ' negative height passes and is clamped to 0 below.
                        If rec1.Height = 0 And rec2.Height = 0 Then
                            Return False
                        ElseIf rec1.Width = 0 And rec2.Width = 0 Then
                            Return False
                        End If

                        If rec1.Width < 0 Then rec1.Width = 0
                        If rec1.Height < 0 Then rec1.Height = 0
                        If rec2.Width < 0 Then rec2.Width = 0
                        If rec2.Height < 0 Then rec2.Height = 0

                        ' With nothing above the strip, the result is just the lower part, without
                        ' band.
                        If rec1.Height = 0 Then                         'wenn die Fläche oberhalb vom Rahmen 0 ist.

                            Dim bmpTeilneu2 As New Bitmap(bmpOri.Width, rec2.Height)
                            bmpTeilneu2 = bmpOri.Clone(rec2, PixelFormat.Undefined)

                            Dim bmpNeu2 As New Bitmap(bmpOri.Width, rec2.Height)
                            Dim grNeu2 As Graphics = Graphics.FromImage(bmpNeu2)
                            grNeu2.DrawImage(bmpTeilneu2, New Rectangle(0, rec1.Height, bmpTeilneu2.Width, bmpTeilneu2.Height))
                            grNeu2.Dispose()
                            bmpTeilneu2.Dispose()

                            bmpNeu = bmpNeu2
                            rec.Width = bmpNeu2.Width
                            rec.Height = bmpNeu2.Height

                        ElseIf rec2.Height = 0 Then                 'wenn die Fläche unterhalb vom Rahmen 0 ist.

                            Dim bmpTeilneu1 As New Bitmap(bmpOri.Width, rec1.Height)
                            bmpTeilneu1 = bmpOri.Clone(rec1, PixelFormat.Undefined)

                            Dim bmpNeu1 As New Bitmap(bmpOri.Width, rec1.Height)
                            Dim grNeu1 As Graphics = Graphics.FromImage(bmpNeu1)
                            grNeu1.DrawImage(bmpTeilneu1, New Rectangle(0, 0, bmpTeilneu1.Width, bmpTeilneu1.Height))

                            bmpNeu = bmpNeu1
                            rec.Width = bmpNeu1.Width
                            rec.Height = bmpNeu1.Height


                        Else            'sowohl oberhalb, als auch unterhalb vom Auswahlrahmen ist was vorhanden

                            Dim bmpTeilneu1 As New Bitmap(bmpOri.Width, rec1.Height)
                            Dim bmpTeilneu2 As New Bitmap(bmpOri.Width, rec2.Height)
                            bmpTeilneu1 = bmpOri.Clone(rec1, PixelFormat.Undefined)
                            bmpTeilneu2 = bmpOri.Clone(rec2, PixelFormat.Undefined)

                            Dim breiteNeu As Integer = 0
                            Select Case Riss
                                Case "&Ohne Bereich und Linie"
                                    breiteNeu = 0

                                Case "&Keine Linie", _
                                     "&Durchgehende Linie", _
                                     "Ge&strichelte Linie", _
                                     "Ge&punktete Linie", _
                                     "St&richpunktierte Linie", _
                                     "Ge&zackte Linie", _
                                     "Ge&wellte Linie"

                                    breiteNeu = sett.RissBereichGroesse

                            End Select

                            ' The result height is upper part, gap and lower part: 120 + 250 + gap
                            ' 20 gives 390.
                            Dim bmpNeu3 As New Bitmap(bmpOri.Width, rec1.Height + rec2.Height + breiteNeu)
                            Dim grNeu3 As Graphics = Graphics.FromImage(bmpNeu3)
                            grNeu3.DrawImage(bmpTeilneu1, New Rectangle(0, 0, bmpTeilneu1.Width, bmpTeilneu1.Height))
                            grNeu3.DrawImage(bmpTeilneu2, New Rectangle(0, rec1.Height + breiteNeu, bmpTeilneu2.Width, bmpTeilneu2.Height))

                            'jetzt die Leiste einzeichen. Dazu müssen die Koordinaten neu festgelegt werden.
                            Dim yGrLnVor As Integer = sett.RissLinieDicke   'Linie wird oberhalb vom Rahmen gezeichnet; Wert vorab organisieren
                            Dim rissPen As New Pen(sett.RissLinieFarbe, yGrLnVor)     'Kopie des fester Pen zu Sicherungszwecke

                            Select Case Riss
                                Case "&Keine Linie", "&Ohne Bereich und Linie"
                                    ' The fill runs yGrLnVor past the left and right edges, so the
                                    ' band spans the full width.
                                    Dim pktA As New Point(0 - yGrLnVor, rec1.Height)    'gleitend, deshalb nicht linienDickeGsmt
                                    Dim pktB As New Point(rec1.Width + yGrLnVor, rec1.Height)
                                    Dim pktC As New Point(rec1.Width + yGrLnVor, rec1.Height + breiteNeu)
                                    Dim pktD As New Point(0 - yGrLnVor, rec1.Height + breiteNeu)
                                    Dim brush0 As New SolidBrush(sett.RissLinieFuell)
                                    'neues Rechteck der Bereichsbreite
                                    grNeu3.FillRectangle(brush0, pktA.X, pktA.Y, pktB.X - pktA.X, pktD.Y - pktA.Y)
                                    brush0.Dispose()

                                Case "&Durchgehende Linie", "Ge&strichelte Linie", "Ge&punktete Linie", "St&richpunktierte Linie"

                                    'falls es eine durchgezogene Linie ist, kein DashStyle einstellen, da es sonst zu einer
                                    'gestrichelten Linie werden würde
                                    Select Case Riss
                                        Case "&Durchgehende Linie"
                                            rissPen.DashStyle = DashStyle.Solid

                                        Case "Ge&strichelte Linie"
                                            rissPen.DashStyle = DashStyle.Dash

                                        Case "Ge&punktete Linie"
                                            rissPen.DashStyle = DashStyle.Dot

                                        Case Else
                                            rissPen.DashStyle = DashStyle.DashDot

                                    End Select

                                    'der Bereich und die Linie werden nur dann gezeichnet, wenn die Bildhöhe mind. 6 PIxel 
                                    'hoch bzw. lang ist. Außerdem darf die Linie nicht zerstört werden. 
                                    If rec1.Height > 5 Then
                                        ' Here rec1.Height is the height of the part above the
                                        ' strip, not of the image. The band and outline are
                                        ' skipped when fewer than 6 px lie above it, and the gap
                                        ' then stays transparent.
                                        Dim pktA As New Point(0 - yGrLnVor, rec1.Height)    'Kontur außen. Deshalb nicht linienDickeGsmt
                                        Dim pktB As New Point(rec1.Width + yGrLnVor, rec1.Height)
                                        Dim pktC As New Point(rec1.Width + yGrLnVor, rec1.Height + breiteNeu)
                                        Dim pktD As New Point(0 - yGrLnVor, rec1.Height + breiteNeu)
                                        ' The side strokes lie outside the bitmap. Top and bottom
                                        ' are inset by half the pen width so they lie inside the
                                        ' gap: gap 20 and pen 4 give strokes from 2 to 18 below
                                        ' the upper part.
                                        Dim brush As New SolidBrush(sett.RissLinieFuell)
                                        'neues Rechteck der Bereichsbreite
                                        grNeu3.FillRectangle(brush, pktA.X, pktA.Y, pktB.X - pktA.X, pktD.Y - pktA.Y)
                                        brush.Dispose()
                                        'die Kontur wird mit ihrer vollen Breite gezeichnet. Die Linie wird innen und außen 
                                        'gezogen. Da die Koordinaten der Kontur die Kontur nach auße begrenzen, sind sie bereits 
                                        'entsprechend angepasst.
                                        grNeu3.DrawRectangle(rissPen, pktA.X, pktA.Y + linienDickeGsmt, pktB.X - pktA.X, pktD.Y - pktA.Y - linienDicke)
                                    End If

                                Case "Ge&zackte Linie"
                                    rissPen.DashStyle = DashStyle.Solid

                                    'neu, die gezackte Linie
                                    Dim gPath As New GraphicsPath()

                                    If rec1.Height > 5 Then
                                        Dim wert1 As Integer = 3
                                        Dim wert2 As Integer = 6
                                        Dim wert3 As Integer = 9
                                        Dim wert4 As Integer = 12
                                        Dim wert5 As Integer = 25
                                        ' wertUnten lies 4 px inside the upper part and wertOben 4
                                        ' px inside the lower part. The teeth run along the width
                                        ' in 25 px steps, first left to right, then back right to
                                        ' left, as in the vertical zigzag.
                                        Dim wertUnten As Integer = rec1.Height - 4
                                        Dim wertOben As Integer = rec1.Height + breiteNeu + 4

                                        Dim scan0 As Integer = 0

                                        For scan0 = 0 To rec1.Width Step 25
                                            gPath.AddLine(New Point(scan0, wertUnten), New Point(scan0 + wert1, wertUnten))
                                            gPath.AddLine(New Point(scan0 + wert1, wertUnten), New Point(scan0 + wert2, wertUnten + 5))
                                            gPath.AddLine(New Point(scan0 + wert2, wertUnten + 5), New Point(scan0 + wert3, wertUnten - 5))
                                            gPath.AddLine(New Point(scan0 + wert3, wertUnten - 5), New Point(scan0 + wert4, wertUnten))

                                            gPath.AddLine(New Point(scan0 + wert4, wertUnten), New Point(scan0 + wert5, wertUnten))

                                        Next scan0

                                        For scan0 = rec1.Width To 0 Step -25
                                            gPath.AddLine(New Point(scan0, wertOben), New Point(scan0 - wert1, wertOben))
                                            gPath.AddLine(New Point(scan0 - wert1, wertOben), New Point(scan0 - wert2, wertOben + 5))
                                            gPath.AddLine(New Point(scan0 - wert2, wertOben + 5), New Point(scan0 - wert3, wertOben - 5))
                                            gPath.AddLine(New Point(scan0 - wert3, wertOben - 5), New Point(scan0 - wert4, wertOben))

                                            gPath.AddLine(New Point(scan0 - wert4, wertOben), New Point(scan0 - wert5, wertOben))

                                        Next scan0

                                        gPath.CloseFigure()

                                        Dim brush As New SolidBrush(sett.RissLinieFuell)
                                        grNeu3.FillPath(brush, gPath)
                                        brush.Dispose()
                                        grNeu3.DrawPath(rissPen, gPath)

                                    End If

                                    gPath.Dispose()

                                Case "Ge&wellte Linie"
                                    rissPen.DashStyle = DashStyle.Solid

                                    'neu, die gewellte Linie
                                    Dim gPath As New GraphicsPath()

                                    If rec1.Height > 5 Then

                                        Dim wert1 As Integer = 8
                                        Dim wert2 As Integer = 16
                                        Dim wert3 As Integer = 24
                                        ' wertUnten lies 3 px inside the upper part and wertOben 2
                                        ' px inside the lower part, with one Bezier curve per 24
                                        ' px along the width.
                                        Dim wertUnten As Integer = rec1.Height - 3
                                        Dim wertOben As Integer = rec1.Height + breiteNeu + 2

                                        Dim scan0 As Integer = 0

                                        For scan0 = 0 To rec1.Width Step 24
                                            gPath.AddBezier(New Point(scan0, wertUnten), _
                                                            New Point(scan0 + wert1, wertUnten + 3), _
                                                            New Point(scan0 + wert2, wertUnten - 3), _
                                                            New Point(scan0 + wert3, wertUnten))
                                        Next scan0

                                        For scan0 = rec1.Width To 0 Step -24
                                            gPath.AddBezier(New Point(scan0, wertOben), _
                                                            New Point(scan0 - wert1, wertOben + 3), _
                                                            New Point(scan0 - wert2, wertOben - 3), _
                                                            New Point(scan0 - wert3, wertOben))
                                        Next scan0

                                        gPath.CloseFigure()

                                        Dim brush As New SolidBrush(sett.RissLinieFuell)
                                        grNeu3.FillPath(brush, gPath)
                                        brush.Dispose()
                                        grNeu3.DrawPath(rissPen, gPath)

                                    End If

                                    gPath.Dispose()

                            End Select

                            rissPen.Dispose()
                            bmpNeu = bmpNeu3
                            rec.Width = bmpNeu3.Width
                            rec.Height = bmpNeu3.Height
                            grNeu3.Dispose()

                        End If      'sowohl oberhalb, als auch unterhalb vom Auswahlrahmen ist was vorhanden

                        rec.X = 0
                        rec.Y = 0


                    Catch ex As Exception
                        MsgBox("Problem beim Erstellen des horizontalen Schnitts" & vl2 & "Versuchen Sie bitte das Problem anhand der Original-Fehlermeldung zu lösen" & vl & ex.Message, MsgBoxStyle.Exclamation, "Problem")
                        Return False
                    End Try

            End Select
        End If

        ' This clamp only matters on paths that leave rec holding the shifted selection, which can
        ' start left of or above the image.
        If rec.X < 0 Then rec.X = 0
        If rec.Y < 0 Then rec.Y = 0

        'Darauf achten, dass eine leere BItmapdatei sich nicht als Ausschnittsbild etabliert.
        If rec.Height <= 0 Or rec.Width <= 0 Then
            ' This final guard stops a result without area from being accepted. It reports the
            ' same text as the size check at the start.
            mldg = "Der Auswahlrahmen muss eine Mindesthöhe" & vl & _
                "bzw. Mindestbreite von 1 Pixel aufweisen." & vl2 & _
                "Korrigieren Sie bitte die entsprechenden" & vl & "Abmessungen."
            Return False
        End If

        Return True

    End Function

#End Region

#End Region

#End Region


End Class
