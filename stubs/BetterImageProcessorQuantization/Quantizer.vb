' Stand-in for the outside library BetterImageProcessorQuantization.dll, which no registry serves.
' Only the members that JaldaVo calls: Quantizer.Quantize(Image) and OctreeQuantizer(maxColors, maxColorBits).
' It reduces the colours of an image with an octree to an 8-bit indexed bitmap.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace BetterImageProcessorQuantization

    Public MustInherit Class Quantizer

        ''' <summary>Gibt eine 8-Bit-Bitmap mit Palette zurück, deren Farben aus dem Bild gewonnen sind.</summary>
        Public Function Quantize(source As Image) As Bitmap
            Dim w As Integer = source.Width, h As Integer = source.Height
            Dim argb(w * h - 1) As Integer
            Using copy As New Bitmap(w, h, PixelFormat.Format32bppArgb)
                Using g As Graphics = Graphics.FromImage(copy)
                    g.DrawImage(source, 0, 0, w, h)
                End Using
                Dim data As BitmapData = copy.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
                For y As Integer = 0 To h - 1
                    Marshal.Copy(IntPtr.Add(data.Scan0, y * data.Stride), argb, y * w, w)
                Next
                copy.UnlockBits(data)
            End Using

            For Each c As Integer In argb
                AddColor(Color.FromArgb(c))
            Next
            Dim colors As List(Of Color) = GetPalette()

            Dim result As New Bitmap(w, h, PixelFormat.Format8bppIndexed)
            Dim pal As ColorPalette = result.Palette
            For i As Integer = 0 To pal.Entries.Length - 1
                pal.Entries(i) = If(i < colors.Count, colors(i), Color.Black)
            Next
            result.Palette = pal

            Dim target As BitmapData = result.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format8bppIndexed)
            Dim row(w - 1) As Byte
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    row(x) = CByte(GetIndex(Color.FromArgb(argb(y * w + x))))
                Next
                Marshal.Copy(row, 0, IntPtr.Add(target.Scan0, y * target.Stride), w)
            Next
            result.UnlockBits(target)
            Return result
        End Function

        Protected MustOverride Sub AddColor(c As Color)
        Protected MustOverride Function GetPalette() As List(Of Color)
        Protected MustOverride Function GetIndex(c As Color) As Integer
    End Class

    Public Class OctreeQuantizer
        Inherits Quantizer

        Private Class Knoten
            Public Kinder(7) As Knoten
            Public IstBlatt As Boolean
            Public Anzahl As Long, Rot As Long, Gruen As Long, Blau As Long
            Public PalIndex As Integer
            Public Naechster As Knoten
        End Class

        Private ReadOnly _maxColors As Integer, _maxBits As Integer
        Private ReadOnly _reduzierbar() As Knoten
        Private _wurzel As New Knoten
        Private _blaetter As Integer

        Public Sub New(maxColors As Integer, maxColorBits As Integer)
            _maxColors = Math.Max(1, Math.Min(maxColors, 256))
            _maxBits = Math.Max(1, Math.Min(maxColorBits, 8))
            ReDim _reduzierbar(_maxBits - 1)
        End Sub

        Private Shared Function Zweig(c As Color, ebene As Integer) As Integer
            Dim s As Integer = 7 - ebene
            Return (((c.R >> s) And 1) << 2) Or (((c.G >> s) And 1) << 1) Or ((c.B >> s) And 1)
        End Function

        Protected Overrides Sub AddColor(c As Color)
            Dim k As Knoten = _wurzel
            For ebene As Integer = 0 To _maxBits
                If k.IstBlatt OrElse ebene = _maxBits Then
                    k.IstBlatt = True
                    k.Anzahl += 1 : k.Rot += c.R : k.Gruen += c.G : k.Blau += c.B
                    Exit For
                End If
                Dim i As Integer = Zweig(c, ebene)
                If k.Kinder(i) Is Nothing Then
                    Dim neu As New Knoten
                    If ebene + 1 = _maxBits Then
                        neu.IstBlatt = True : _blaetter += 1
                    Else
                        neu.Naechster = _reduzierbar(ebene + 1) : _reduzierbar(ebene + 1) = neu
                    End If
                    k.Kinder(i) = neu
                End If
                k = k.Kinder(i)
            Next
            While _blaetter > _maxColors
                Reduzieren()
            End While
        End Sub

        ' Fasst die Kinder eines Knotens der tiefsten belegten Ebene zu einem Blatt zusammen.
        Private Sub Reduzieren()
            Dim ebene As Integer = _maxBits - 1
            While ebene > 0 AndAlso _reduzierbar(ebene) Is Nothing
                ebene -= 1
            End While
            Dim k As Knoten = If(ebene = 0, _wurzel, _reduzierbar(ebene))
            If ebene > 0 Then _reduzierbar(ebene) = k.Naechster
            Dim entfernt As Integer = 0
            For i As Integer = 0 To 7
                Dim kind As Knoten = k.Kinder(i)
                If kind Is Nothing Then Continue For
                k.Anzahl += kind.Anzahl : k.Rot += kind.Rot : k.Gruen += kind.Gruen : k.Blau += kind.Blau
                k.Kinder(i) = Nothing
                entfernt += 1
            Next
            k.IstBlatt = True
            _blaetter -= entfernt - 1
        End Sub

        Protected Overrides Function GetPalette() As List(Of Color)
            Dim liste As New List(Of Color)
            Sammeln(_wurzel, liste)
            Return liste
        End Function

        Private Sub Sammeln(k As Knoten, liste As List(Of Color))
            If k.IstBlatt Then
                k.PalIndex = liste.Count
                liste.Add(Color.FromArgb(CInt(k.Rot \ k.Anzahl), CInt(k.Gruen \ k.Anzahl), CInt(k.Blau \ k.Anzahl)))
                Return
            End If
            For Each kind As Knoten In k.Kinder
                If kind IsNot Nothing Then Sammeln(kind, liste)
            Next
        End Sub

        Protected Overrides Function GetIndex(c As Color) As Integer
            Dim k As Knoten = _wurzel
            Dim ebene As Integer = 0
            While Not k.IstBlatt
                k = k.Kinder(Zweig(c, ebene))
                ebene += 1
            End While
            Return k.PalIndex
        End Function
    End Class
End Namespace
