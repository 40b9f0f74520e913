Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

''' <summary>
''' Helper class. Only the two API imports and CompactPath are Shared, so the other methods need an
''' instance.
''' </summary>
Public Class Cls_std

  ''' <summary>
  ''' Shortens pszPath in place so that it fits dx pixels in the font selected into hDC.
  ''' </summary>
  <DllImport("shlwapi.dll", CharSet:=CharSet.Auto, SetLastError:=True, EntryPoint:="PathCompactPath")> _
  Public Shared Function PathCompactPath(ByVal hDC As IntPtr, ByVal pszPath As System.Text.StringBuilder, ByVal dx As Integer) As Boolean
  End Function

  ''' <summary>
  ''' Frees the font handle made by Font.ToHfont, which the garbage collector does not release.
  ''' </summary>
  <DllImport("gdi32.dll", CharSet:=CharSet.Auto, SetLastError:=True, EntryPoint:="DeleteObject")> _
  Public Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
  End Function

  ''' <summary>
  ''' Returns False when either point is (0,0) or when both share an X or a Y. Otherwise it returns
  ''' True with pt1 set to top left and pt2 to bottom right.
  ''' </summary>
  Function Rechteckpunkte_vereinheitlichen_2Punkte(ByRef pt1 As System.Drawing.Point, ByRef pt2 As System.Drawing.Point) As Boolean
    'Aufgabe: Prüfen, ob 2 Punkte (pt1, pt2) als Fensterdiagonale verwendet werden kann.
    'Rückgabe 'true' wenn Fall vorliegt. Ansonsten 'false'.
    'Zusatzaufgabe bei obigem erfüllten Fall: Punkte so sortieren, dass pt1 oben links und
    'pt2 unten rechts.
    'Anwendung: Rückgabe = Rechteckpunkte_vereinheitlichen_2Punkte(pt1, pt2)

    Dim weiter As Boolean
    weiter = True

    '1.1 Code vereinfachen
    Dim minPt1, minPt2 As New Drawing.Point
    Dim maxPt1, maxPt2 As New Drawing.Point

    '1.2 Programmstart
    If pt1 = Nothing Then Return False
    If pt2 = Nothing Then Return False

    ' An equal X or Y would span a rectangle of zero width or height.
    If pt1.X = pt2.X Then Return False
    If pt1.Y = pt2.Y Then Return False
    If pt1 = pt2 Then Return False

    ' X and Y are known to differ here, so exactly one of the four corner arrangements below
    ' matches.
    If pt1.X <= pt2.X And pt1.Y <= pt2.Y Then
      '2.1 
      minPt1 = pt1
      maxPt2 = pt2
    ElseIf pt1.X >= pt2.X And pt1.Y >= pt2.Y Then
      minPt1 = pt2
      maxPt2 = pt1

      pt1 = minPt1
      pt2 = maxPt2
      '2.3
    ElseIf pt1.X <= pt2.X And pt1.Y >= pt2.Y Then
      maxPt1 = pt1
      minPt2 = pt2

      pt1 = New System.Drawing.Point(maxPt1.X, minPt2.Y)
      pt2 = New System.Drawing.Point(minPt2.X, maxPt1.Y)
      '2.4
    ElseIf pt1.X >= pt2.X And pt1.Y <= pt2.Y Then
      maxPt1 = pt2
      minPt2 = pt1

      pt1 = New System.Drawing.Point(maxPt1.X, minPt2.Y)
      pt2 = New System.Drawing.Point(minPt2.X, maxPt1.Y)
    Else
      weiter = False
    End If

    Return weiter
  End Function

  ''' <summary>
  ''' A null img gives a one-line message. For tabIndex 0 or more, regInfo needs row 1 (status
  ''' code), row 3 (file name) and that column. A negative tabIndex leaves both out.
  ''' </summary>
  Function GrafikInfo_alsText(img As System.Drawing.Image, tabIndex As Integer, regInfo As String(,)) As String
    'Äufgabe : Grafikinfo als String zurückliefern
    '          Gibt an: Größe, Format, Auflösung etc.
    'Rückgabe: Grafikinfo als String (Absätze mit vbCrLf)

    Dim Ausgabe As New System.Text.StringBuilder
    Dim szKurz As String = ""
    Dim grafikFormat As String = String.Empty

    If img Is Nothing Then
      'ggf. Text wie bei RegTab. vorgeben
      Ausgabe.AppendLine("Keine Grafik oder Grafikinformationen vorhanden")
    Else
      With img
        'Grafikformat ermitteln
        'msdn.microsoft.com/de-de/library/4a1d93f8(v=vs.110).aspx
        Dim iForm As System.Drawing.Imaging.ImageFormat = .RawFormat
        ' Must start False, because GrafikFormat_alsKuerzel only ever sets it to True.
        Dim beobachter As Boolean = False

        grafikFormat = GrafikFormat_alsKuerzel(iForm, beobachter)
        If beobachter = True Then
          grafikFormat = "Unbekannt => .bmp"
        End If

        Dim mmX As Single = .HorizontalResolution '1 Inch = 25,4 Millimeter
        Dim mmY As Single = .VerticalResolution
        ' Unter Mono hat eine neue Bitmap die Auflösung 0; Windows gibt ihr die des Bildschirms (96)
        If mmX = 0 Then mmX = 96
        If mmY = 0 Then mmY = 96
        ' Index 0 is unused, and the values sit in 1 to 8.
        Dim O(8) As Single
        O(1) = .Width    'Breite Original-Grafik in Pixel (Grafik)
        O(2) = .Height
        O(3) = mmX
        O(4) = mmY
        O(5) = .PhysicalDimension.Width  'Breite Grafik (wie angelegt) in mm
        O(6) = .PhysicalDimension.Height 'Höhe Grafik (wie angelegt) in mm
        O(7) = Image.GetPixelFormatSize(.PixelFormat)               'Farbtiefe in Bit (2er-Potenz)
        ' Bits become a colour count, so 24 bits gives 2^24 = 16,777,216.
        O(7) = 2 ^ O(7)                                             'Farbtiefe = Anzahl der Farben
        ' Height divided by width: 800 x 600 gives 0.75, shown as "0.75 : 1".
        O(8) = O(2) / O(1)                                        '1 : Seitenverhältnis  (Länge:1)
        '.PropertyItems? => Geht nicht bei GIF, mglw. bei BMP

        If tabIndex >= 0 Then
          'Status
          Select Case regInfo(1, tabIndex)
            Case "0"
              szKurz = "Kein Status"
            Case "4"
              szKurz = "Aus Zwischenablage eingefügt"
            Case "6"
              szKurz = "Geändert - noch nicht gespeichert"
            Case "1"
              szKurz = "Aus Datei geöffnet"
            Case "2"
              szKurz = "Gespeichert"
            Case "3"
              szKurz = "Aus Screenshot erstellt"
            Case Else
              szKurz = "Kann nicht ermittelt werden"
          End Select

          Ausgabe.AppendLine("Grafikstatus: " & szKurz)

          'Dateiname / Pfad (ggf. gekürzt) übernehmen
          If regInfo(3, tabIndex) = "" Then
            szKurz = "-"
          Else
            szKurz = regInfo(3, tabIndex)
          End If
          Ausgabe.AppendLine("Dateiname: " & szKurz)
        End If

        'Allgemeines: Format, Farbtiefe
        Ausgabe.AppendLine("- Allgemeine Daten---------------------------")
        Ausgabe.AppendLine("Grafikformat: " & grafikFormat)
        ' The number formats follow the current culture, so separators differ by locale.
        Ausgabe.AppendLine("Farbtiefe: " & O(7).ToString("#,##0"))
        'msdn.microsoft.com/de-de/library/aw68e344.aspx
        Select Case .PixelFormat
          Case PixelFormat.Alpha
            szKurz = "'Alphawerte (nicht multipliziert)'"
          Case PixelFormat.Canonical
            szKurz = "32 Bit/Pixel (24 Bit Farbtiefe + 8 Bit Alphakanal"
          Case PixelFormat.Undefined : szKurz = "Kein Pixelformat angegeben"
          Case PixelFormat.Extended : szKurz = "[unbekannt]"
          Case PixelFormat.Format16bppArgb1555 : szKurz = "16 Bit/Pixel (32.768 Farben)"
          Case PixelFormat.Format16bppGrayScale : szKurz = "16 Bit/Pixel (65.536 Graustufen)"
          Case PixelFormat.Format16bppRgb555 : szKurz = "16 Bit/Pixel (5 Bit je RGB)"
          Case PixelFormat.Format16bppRgb565 : szKurz = "16 Bit/Pixel (5 Bit RB/ 6 Bit G)"
          Case PixelFormat.Format1bppIndexed : szKurz = "1 Bit/Pixel (2 Farben)"
          Case PixelFormat.Format24bppRgb : szKurz = "24 Bit/Pixel (8 Bit je RGB)"
          Case PixelFormat.Format32bppArgb : szKurz = "32 Bit/Pixel (8 Bit je RGB + Alphakanal)"
          Case PixelFormat.Format32bppPArgb : szKurz = "32 Bit/Pixel (8 Bit je RGB + Alphakanal)"
          Case PixelFormat.Format32bppRgb : szKurz = "32 Bit/Pixel (8 Bit je RGB / Rest nicht verwendet)"
          Case PixelFormat.Format48bppRgb : szKurz = "48 Bit/Pixel (16 Bit je RGB)"
          Case PixelFormat.Format4bppIndexed : szKurz = "4 Bit/Pixel (indizierte Farben)"
          Case PixelFormat.Format64bppArgb : szKurz = "64 Bit/Pixel (16 Bit je RGB + Alphakanal)"
          Case PixelFormat.Format64bppPArgb : szKurz = "64 Bit/Pixel (16 Bit je RGB + Alphakanal)"
          Case PixelFormat.Format8bppIndexed : szKurz = "8 Bit/Pixel (256 Farben)"
          Case PixelFormat.Gdi : szKurz = "GDI-Farben"
          Case PixelFormat.Indexed : szKurz = "'Farbindiziert (Systemfarbtabelle)'"
          Case PixelFormat.Max : szKurz = "[Max.]"
          Case PixelFormat.PAlpha : szKurz = "'Alphawerte (multipliziert)'"
        End Select

        Ausgabe.AppendLine("Farbdatenformat: " & szKurz)

        'Originalgrafik
        Ausgabe.AppendLine("- Originalgrafik ----------------------------")
        Ausgabe.AppendLine("Breite x Höhe [Pixel]: " & O(1).ToString("F0") & " x " & O(2).ToString("F0"))
        Ausgabe.AppendLine("Seitenverhältnis: " & O(8).ToString("F2") & " : 1 ")

        'Auszugebende Originalgrafik (z.B. Druck)
        Ausgabe.AppendLine("- Auszugebende Grafik (z.B. Druck) ----------")
        Ausgabe.AppendLine("Vertikale Auflösung [DPI = Pixel/Inch]: " & .VerticalResolution.ToString)
        Ausgabe.AppendLine("Horizontale Auflösung [DPI = Pixel/Inch]: " & .HorizontalResolution.ToString)
        ' Pixels to millimetres: 800 px at 96 DPI is 800 * 25.4 / 96 = 211.67 mm.
        Ausgabe.AppendLine("Breite x Höhe [mm]: " & (O(1) * 25.4 / O(3)).ToString("F2") & " x " & (O(2) * 25.4 / O(4)).ToString("F2"))
      End With
    End If

    Return Ausgabe.ToString
  End Function

  ''' <summary>
  ''' Always returns one of the five extensions. An unknown format gives .bmp and sets unbekannt to
  ''' True, and it is never reset to False.
  ''' </summary>
  Function GrafikFormat_alsKuerzel(iForm As System.Drawing.Imaging.ImageFormat, ByRef unbekannt As Boolean) As String
    'Aufgabe : Prüft das überg. Grafikformat und gibt eines der unterstützten Formatkürzel zurück: .jpg .gif .tif .bmp .png
    'Rückgabe: Formatkürzel: .jpg .gif .tif .bmp .png (String)
    'msdn.microsoft.com/de-de/library/4a1d93f8(v=vs.110).aspx
    Dim wieder As String = String.Empty
    Dim iName As String = iForm.Guid.ToString

    ' The format GUID as a 36-character text. Upper case matches the GUIDs below.
    iName = iName.ToUpper
    Select Case iName
      Case "B96B3CAB-0728-11D3-9D7B-0000F81EF32E" : wieder = ".bmp"  '"MemoryBMP"
      Case "B96B3CAA-0728-11D3-9D7B-0000F81EF32E" : wieder = ".bmp"  '"Bmp"
      Case "B96B3CAF-0728-11D3-9D7B-0000F81EF32E" : wieder = ".png"  '"Png"
      Case "B96B3CB0-0728-11D3-9D7B-0000F81EF32E" : wieder = ".gif"  '"Gif"
      Case "B96B3CAE-0728-11D3-9D7B-0000F81EF32E" : wieder = ".jpg"  '"Jpeg"
      Case "B96B3CB1-0728-11D3-9D7B-0000F81EF32E" : wieder = ".tif"  '"Tiff"
      Case Else : wieder = ".bmp" : unbekannt = True
    End Select

    Return wieder
  End Function

  ''' <summary>
  ''' width is in pixels. Any exception is swallowed, and the path is returned as far as it had been
  ''' shortened.
  ''' </summary>
  Shared Function CompactPath(ByVal path As String, ByVal width As Integer, ByVal ctrl As Windows.Forms.Control, ByVal usedFont As Font) As String
    'Aufgabe : Kürzt die Pfadangabe, wenn die Textbox kleiner ist als die Pfadangabe - mit '...'
    '          rechts der Pfadangabe
    'Rückgabe: CompactPath (String)
    'Aufruf  : fld_Herkunft.Text = Cls_std.CompactPath(regInfo(3,0), fld_Herkunft.Width, fld_Herkunft, fld_Herkunft.Font)
    Dim _text As New System.Text.StringBuilder(300)
    _text.Insert(0, path)

    Try
      Dim g As Graphics = ctrl.CreateGraphics()
      Dim hdc As IntPtr = g.GetHdc()
      Dim fontz As IntPtr = usedFont.ToHfont()
      ' PathCompactPath measures with the font selected into hdc, so the control font must go in
      ' first.
      Cls_API.SelectObject(hdc, fontz)
      PathCompactPath(hdc, _text, width)
      ' hdc goes back to g before g is disposed. The ToHfont handle needs its own DeleteObject.
      g.ReleaseHdc(hdc)
      DeleteObject(fontz)
      g.Dispose()
    Catch ex As Exception
    End Try

    Return _text.ToString
  End Function

End Class
