' Provides two helpers: shortening a path string so that it fits a pixel width, using the Windows
' shell function, and building a multi-line German text report about an image. CompactPath is
' shared and works through a device context and a font handle that it gets from a control and a
' font, then gives them back. grafikInfo_alsText reads the image's size, resolution and pixel
' format, calls grafikFormat_alsKuerzel for a file extension, and can add a status and a file name
' from a string table indexed by tab. The native declarations at the end serve CompactPath.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.IO


Public Class cls_std

    ''' <summary>Liefert eine Zeichenkette, welche einen Pfadnamen enthält, komprimiert zurück, so dass diese Zeichenkette in das Control passt</summary>
    ''' <param name="Path">Pfad, der komprimiert werden soll</param>
    ''' <param name="width">Später zu komprimierende Ausgabebreite</param>
    ''' <param name="ctrl">Control in das der String ausgegeben bzw. durch das die zu verwendende Stringlänge festgelegt wird</param>
    ''' <param name="usedFont">Zu verwendener Font</param>
    ''' <returns>Komprimierter Pfadname</returns>
    Public Shared Function CompactPath(ByVal path As String, ByVal width As Integer, ByVal ctrl As System.Windows.Forms.Control, ByVal usedFont As Font) As String
        ' The path goes into a StringBuilder because PathCompactPath shortens the text in place in
        ' the buffer it receives; 300 is only the starting capacity, and Insert enlarges it for
        ' longer paths.
        Dim p As New System.Text.StringBuilder(300)
        p.Insert(0, path)

        Dim fert As Boolean

        Try
            ' The control only supplies a Graphics for a device context; the text is measured with
            ' usedFont, and width is in pixels of that context.
            Dim g As Drawing.Graphics = ctrl.CreateGraphics
            Dim hDC As IntPtr
            Dim hFont As IntPtr

            'Handles ermitteln
            hDC = g.GetHdc
            ' ToHfont creates a new GDI font handle, which is why DeleteObject frees it later; the
            ' handle is passed with the device context to cls_API.SelectObject before measuring.
            hFont = usedFont.ToHfont
            cls_API.SelectObject(hDC, hFont)

            ' Parts of the path are replaced by an ellipsis until its drawn width fits width
            ' pixels; a path that already fits stays unchanged.
            fert = PathCompactPath(hDC, p, width)
            ' GetHdc locks the Graphics until ReleaseHdc, so the release comes before Dispose.
            g.ReleaseHdc(hDC)
            DeleteObject(hFont)

            g.Dispose()
        Catch ex As Exception
            'Fehler abfangen
        End Try

        ' Any exception, for example from a control that is Nothing, is swallowed, and the
        ' buffer's current text is returned in that case.
        Return p.ToString

    End Function
 
    ''' <summary>
    ''' When tabIndex is 0 or more, regInfo needs at least four rows in its first dimension and a
    ''' column at tabIndex.
    ''' </summary>
    Public Function grafikInfo_alsText(ByVal img As Drawing.Image, ByVal tabIndex As Integer, ByVal regInfo(,) As String) As String
        Dim txt As New System.Text.StringBuilder
        Dim status As String = ""
        Dim formatKurz As String
        Dim unbekannt As Boolean

        formatKurz = String.Empty

        If img Is Nothing Then
            txt.AppendLine("Keine Grafik oder Grafikinformationen vorhanden")
        Else
            With img
                Dim formn As Imaging.ImageFormat = .RawFormat
                ' The flag is cleared here because grafikFormat_alsKuerzel only ever sets it to
                ' True.
                unbekannt = False

                formatKurz = Me.grafikFormat_alsKuerzel(formn, unbekannt)

                If unbekannt = True Then formatKurz = "Unbekannt => .bmp"

                Dim resH As Single = .HorizontalResolution
                Dim resV As Single = .VerticalResolution
                ' Slot 0 stays unused; slots 1 to 8 hold the values named in the trailing
                ' comments.
                Dim info(8) As Single

                info(1) = .Width 'Pix
                info(2) = .Height 'Pix
                info(3) = resH  'DPI
                info(4) = resV 'DPI
                info(5) = .PhysicalDimension.Width 'mm
                info(6) = .PhysicalDimension.Height 'mm
                info(7) = Image.GetPixelFormatSize(.PixelFormat)
                ' Bits per pixel become a number of colors, e.g. 24 bits give 2^24 = 16,777,216.
                info(7) = (2 ^ info(7))
                ' Height divided by width, e.g. 600 / 800 = 0.75, shown as "0.75 : 1".
                info(8) = info(2) / info(1) 'Verhältnis

                'Grafikstatus (nur wenn ein Register existiert)
                If tabIndex >= 0 Then
                    Dim grafikStatus As String

                    'Textliche Übersetzung des Grafikstatus
                    grafikStatus = regInfo(1, tabIndex)
                    ' Row 1 holds a status code for each tab as a string; each known code maps to
                    ' a German description, and anything else gets the fallback text.
                    If grafikStatus = "0" Then
                        status = "Kein Status"
                    ElseIf grafikStatus = "4" Then
                        status = "Aus Zwischenablage eingefügt"
                    ElseIf grafikStatus = "6" Then
                        status = "Geändert - noch nicht gespeichert"
                    ElseIf grafikStatus = "1" Then
                        status = "Aus Datei geöffnet"
                    ElseIf grafikStatus = "2" Then
                        status = "Gespeichert"
                    ElseIf grafikStatus = "3" Then
                        status = "Aus Screenshot erstellt"
                    Else
                        status = "Kann nicht ermittelt werden"
                    End If
                    txt.AppendLine("Grafikstatus: " & status)

                    'Pfad-/Dateiinfo
                    If regInfo(3, tabIndex) = "" Then
                        ' Row 3 holds the file name; VB string comparison treats Nothing like an
                        ' empty string, so a missing name is also shown as a dash.
                        status = "-"
                    Else
                        status = regInfo(3, tabIndex)
                    End If
                    txt.AppendLine("Dateiname: " & status)
                End If


                txt.AppendLine("- Allgemeine Daten---------------------------")
                txt.AppendLine("Grafikformat: " & formatKurz)
                txt.AppendLine("Farbtiefe: " & info(7).ToString("#,##0"))

                ' A description is chosen only when the whole enum value matches exactly; any
                ' other value leaves status unchanged.
                Select Case .PixelFormat
                    Case PixelFormat.Alpha
                        status = "'Alphawerte (nicht multipliziert)'"
                    Case PixelFormat.Canonical
                        status = "32 Bit/Pixel (24 Bit Farbtiefe + 8 Bit Alphakanal"
                    Case PixelFormat.Undefined
                        status = "Kein Pixelformat angegeben"
                    Case PixelFormat.Extended
                        status = "[unbekannt]"
                    Case PixelFormat.Format16bppArgb1555
                        status = "16 Bit/Pixel (32.768 Farben)"
                    Case PixelFormat.Format16bppGrayScale
                        status = "16 Bit/Pixel (65.536 Graustufen)"
                    Case PixelFormat.Format16bppRgb555
                        status = "16 Bit/Pixel (5 Bit je RGB)"
                    Case PixelFormat.Format16bppRgb565
                        status = "16 Bit/Pixel (5 Bit RB/ 6 Bit G)"
                    Case PixelFormat.Format1bppIndexed
                        status = "1 Bit/Pixel (2 Farben)"
                    Case PixelFormat.Format24bppRgb
                        status = "24 Bit/Pixel (8 Bit je RGB)"
                    Case PixelFormat.Format32bppArgb
                        status = "32 Bit/Pixel (8 Bit je RGB + Alphakanal)"
                    Case PixelFormat.Format32bppPArgb
                        status = "32 Bit/Pixel (8 Bit je RGB + Alphakanal)"
                    Case PixelFormat.Format32bppRgb
                        status = "32 Bit/Pixel (8 Bit je RGB / Rest nicht verwendet)"
                    Case PixelFormat.Format48bppRgb
                        status = "48 Bit/Pixel (16 Bit je RGB)"
                    Case PixelFormat.Format4bppIndexed
                        status = "4 Bit/Pixel (indizierte Farben)"
                    Case PixelFormat.Format64bppArgb
                        status = "64 Bit/Pixel (16 Bit je RGB + Alphakanal)"
                    Case PixelFormat.Format64bppPArgb
                        status = "64 Bit/Pixel (16 Bit je RGB + Alphakanal)"
                    Case PixelFormat.Format8bppIndexed
                        status = "8 Bit/Pixel (256 Farben)"
                    Case PixelFormat.Gdi
                        status = "GDI-Farben"
                    Case PixelFormat.Indexed
                        status = "'Farbindiziert (Systemfarbtabelle)'"
                    Case PixelFormat.Max
                        status = "[Max.]"
                    Case PixelFormat.PAlpha
                        status = "'Alphawerte (multipliziert)'"
                    Case PixelFormat.Undefined
                        status = "[undefiniert]"
                End Select

                txt.AppendLine("Farbdatenformat: " & status)

                txt.AppendLine("- Originalgrafik ----------------------------")
                txt.AppendLine("Breite x Höhe [Pixel]: " & info(1).ToString("F0") & " x " & info(2).ToString("F0"))
                txt.AppendLine("Seitenverhältnis: " & info(8).ToString("F2") & " : 1 ")

                txt.AppendLine("- Auszugebende Grafik (z.B. Druck) ----------")
                txt.AppendLine("Vertikale Auflösung [DPI = Pixel/Inch]: " & .VerticalResolution.ToString)
                txt.AppendLine("Horizontale Auflösung [DPI = Pixel/Inch]: " & .HorizontalResolution.ToString)
                ' Print size is pixels × 25.4 / DPI, e.g. 800 pixels at 96 DPI give 800 × 25.4 /
                ' 96 = 211.67 mm.
                txt.AppendLine("Breite x Höhe [mm]: " & (info(1) * 25.4 / info(3)).ToString("F2") & " x " & (info(2) * 25.4 / info(4)).ToString("F2"))
            End With
        End If

        Return txt.ToString

    End Function

    ''' <summary>
    ''' Maps the format's GUID to a file extension; known GUIDs leave unbekannt untouched, so
    ''' callers must clear it before the call.
    ''' </summary>
    Public Function grafikFormat_alsKuerzel(ByVal iForm As Imaging.ImageFormat, ByRef unbekannt As Boolean) As String

        Dim info As String = String.Empty
        Dim formn As String = iForm.Guid.ToString
        ' The format's GUID is compared in its 36-character form; ToUpper makes the match
        ' independent of letter case.
        formn = formn.ToUpper

        Select Case formn
            Case "B96B3CAB-0728-11D3-9D7B-0000F81EF32E"
                info = ".bmp"
            Case "B96B3CAA-0728-11D3-9D7B-0000F81EF32E"
                info = ".bmp"
            Case "B96B3CAF-0728-11D3-9D7B-0000F81EF32E"
                info = ".png"
            Case "B96B3CB0-0728-11D3-9D7B-0000F81EF32E"
                info = ".gif"
            Case "B96B3CAE-0728-11D3-9D7B-0000F81EF32E"
                info = ".jpg"
            Case "B96B3CB1-0728-11D3-9D7B-0000F81EF32E"
                info = ".tif"
            ' With this fallback the result is never empty.
            Case Else
                info = ".bmp"
                unbekannt = True
        End Select

        Return info

    End Function

#Region " APIs "
    ''' <summary>
    ''' Shortens the text in pszPath in place to fit dx pixels, using the font selected into hDC,
    ''' and reports whether it succeeded.
    ''' </summary>
    <DllImport("shlwapi.dll", SetLastError:=True, CharSet:=CharSet.Auto)> Public Shared Function PathCompactPath(ByVal hDC As IntPtr, ByVal pszPath As System.Text.StringBuilder, ByVal dx As Integer) As Boolean
    End Function
    ''' <summary>
    ''' Frees a GDI object handle; here it frees the font handle from Font.ToHfont.
    ''' </summary>
    <DllImport("gdi32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> Public Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
    End Function
#End Region
End Class
