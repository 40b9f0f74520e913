' Keeps the state of a rubber-band selection box and draws a grid, a crosshair, the box itself and
' the box's eight grab handles onto a caller-supplied Graphics. RubberBox_Zeichnen normalises the
' two drag points into top-left and bottom-right and stores them in _pt1 and _pt2. When Status is
' 2, it also rebuilds the handle rectangles in _rbAnf and the edge strips in _rbMark.
' RubberBox_unterMaus and RubberBox_Markieren read those rectangles, so a drawing pass with Status
' 2 must come first, or they work on empty rectangles at 0,0. RubberBox_Loeschen resets the box.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class Cls_Obj
  Enum ObjektArt As Byte
    NONE = 0
    RUBBERBOX = 1
    RECHTECK = 2
  End Enum
  ''' <summary>
  ''' Werte von Status: RUBBEREND = Auswahlrahmen fertig aufgezogen.
  ''' </summary>
  Enum PicMode As Byte
    RUBBEREND = 2
  End Enum
  Private ReadOnly _objArt As ObjektArt
  Private ReadOnly _gr As System.Drawing.Graphics
  Private _sichtbar As Boolean

  Private _status As Byte
  Public Property Sichtbar As Boolean
    Get
      Return _sichtbar
    End Get
    Set(value As Boolean)
      _sichtbar = value
    End Set
  End Property
  ''' <summary>
  ''' RubberBox_Zeichnen computes the handle and edge rectangles only when Status is 2.
  ''' </summary>
  Public Property Status As Byte
    '0 = Kein Objekt/neu beginnen
    '1 = Liegt verdeckend unter dem Mauszeiger (nichts entfernen)
    '2 = Liegt in Linie eines anderen verdeckend unter dem Mauszeiger (nichts entfernen)
    '4 = Wird gezeichnet
    Get
      Return _status
    End Get
    Set(value As Byte)
      If value = 0 Then value = 0
      Me._status = value
    End Set
  End Property
  Private _maus As Byte

  Public Property Maus As Byte
    Get
      Return _maus
    End Get
    Set(value As Byte)
      If value = 0 Then value = 0
      Me._maus = value
    End Set
  End Property
  Private _id As Byte
  ''' <summary>
  ''' RubberBox_Zeichnen sets this to 1 and RubberBox_Loeschen sets it to 0, so it is 1 while a box
  ''' has been drawn.
  ''' </summary>
  Public Property ID As Byte
    Get
      Return _id
    End Get
    Set(value As Byte)
      _id = value
    End Set
  End Property
  Private _z As Integer
  Public Property Z_Index As Byte
    Get
      Return _z
    End Get
    Set(value As Byte)
      _z = value
    End Set
  End Property
  ''' <summary>
  ''' After RubberBox_Zeichnen, Punkt1 is always the top-left and Punkt2 the bottom-right corner,
  ''' whatever the drag direction; RubberBox_unterMaus relies on that order.
  ''' </summary>
  Private _pt1 As Point
  Public Property Punkt1 As Point
    Get
      Return _pt1
    End Get
    Set(value As Point)
      _pt1 = value
    End Set
  End Property
  Private _pt2 As Point
  Public Property Punkt2 As Point
    Get
      Return _pt2
    End Get
    Set(value As Point)
      _pt2 = value
    End Set
  End Property
  Private _pt3 As Point
  Public Property Punkt3 As Point
    Get
      Return _pt3
    End Get
    Set(value As Point)
      _pt3 = value
    End Set
  End Property
  Private _pt4 As Point
  Public Property Punkt4 As Point
    Get
      Return _pt4
    End Get
    Set(value As Point)
      _pt4 = value
    End Set
  End Property
  Private _dickeRhm As Integer
  Public Property DickeRhm As Integer
    Get
      Return _dickeRhm
    End Get
    Set(value As Integer)
      ' Values below 1 are clamped, so 0 or -3 become a 1-pixel frame.
      If value < 1 Then value = 1

      _dickeRhm = value
    End Set
  End Property
  Private _farbeRhm As Color
  Public Property FarbeRhm As Color
    Get
      Return _farbeRhm
    End Get
    Set(value As Color)
      ' Nothing for a Color is Color.Empty, so only an unset colour is replaced; any named or ARGB
      ' colour is kept.
      If value = Nothing Then value = Color.Red
      _farbeRhm = value
    End Set
  End Property
  Private _farbeGitter As Color
  Public Property FarbeGitter As Color
    Get
      Return _farbeGitter
    End Get
    Set(value As Color)
      If value = Nothing Then value = Color.Gray
      _farbeGitter = value
    End Set
  End Property
  Private _linienArt As DashStyle
  Public Property LinienArt As DashStyle
    Get
      Return _linienArt
    End Get
    Set(value As DashStyle)
      If value = 0 Then value = DashStyle.Solid
      _linienArt = value
    End Set
  End Property
  ''' <summary>
  ''' Half the side length of each handle square; starts at 5 and is replaced by Dicke + 2 on every
  ''' drawing pass with Status 2.
  ''' </summary>
  Dim _rbDiff As Integer = 5
  ''' <summary>
  ''' Edge strips 2 * _rbDiff thick, centred on the frame lines: 0 top, 1 bottom, 2 left, 3 right.
  ''' </summary>
  ReadOnly _rbMark(3) As Rectangle
  ''' <summary>
  ''' Handle squares in this order: 0 top-left, 1 top-centre, 2 top-right, 3 left-centre, 4
  ''' right-centre, 5 bottom-left, 6 bottom-centre, 7 bottom-right.
  ''' </summary>
  ReadOnly _rbAnf(7) As Rectangle
  ''' <summary>
  ''' Indexed by the hit code of RubberBox_unterMaus: handle j uses entry j + 1, and 9 (inside the
  ''' box) uses SizeAll.
  ''' </summary>
  ReadOnly _rbCur(9) As Cursor
  Sub New()
    _rbCur(0) = Cursors.Default             '1
    _rbCur(1) = Cursors.SizeNWSE            '2 oben links
    _rbCur(2) = Cursors.SizeNS              '3 oben mitte
    _rbCur(3) = Cursors.SizeNESW            '4 oben rechts
    _rbCur(4) = Cursors.SizeWE              '5 rechts mitte
    _rbCur(5) = Cursors.SizeWE              '6 links mitte
    _rbCur(6) = Cursors.SizeNESW            '7 unten links
    _rbCur(7) = Cursors.SizeNS              '8 unten mitte
    _rbCur(8) = Cursors.SizeNWSE            '9 unten rechts
    _rbCur(9) = Cursors.SizeAll
  End Sub
  Public Sub Gitter_Zeichnen(ByRef gr As Graphics, Breite As Integer, Hoehe As Integer, Farbe As Color, zoom As Integer)
    If Farbe = Nothing Then Farbe = Color.Red
    Dim stift As New System.Drawing.Pen(Farbe, 1)
    Dim LinienArt As DashStyle = DashStyle.Solid
    stift.DashStyle = LinienArt
    Dim shift As Single = 0
    Dim shiftZoom As Single = zoom / 100

    ' The line spacing is zoom / 100 pixels. Zoom 800 with Breite 40 draws vertical lines at 0, 8,
    ' 16, 24, 32 and 40.
    For shift = 0 To Breite Step shiftZoom
      gr.DrawLine(stift, shift, 0, shift, Hoehe)
    Next
    For shift = 0 To Hoehe Step shiftZoom
      gr.DrawLine(stift, 0, shift, Breite, shift)
    Next
    stift.Dispose()
  End Sub
  Public Sub Fadenkreuz_Zeichnen(ByRef gr As Graphics, ptL As Point, ptR As Point, ptO As Point, ptU As Point,
                               Dicke As Integer, Farbe As Color, linArt As DashStyle, fk_art As String)
    If Dicke = 0 Then Dicke = 1
    If Farbe = Nothing Then Farbe = Color.Red
    ' DashStyle.Solid is 0, so passing Solid here also produces a dashed crosshair.
    If linArt = 0 Then linArt = DashStyle.Dash
    Using myPen As New System.Drawing.Pen(Farbe, Dicke)
    myPen.DashStyle = linArt
    Dim w As Integer = ptR.X - ptL.X
    Dim h As Integer = ptU.Y - ptO.Y
    ' The points must run left to right and top to bottom, otherwise nothing is drawn. fk_art "h"
    ' draws only the horizontal line, "v" only the vertical line, and any other value draws both.
    If w <= 0 Or h <= 0 Then Exit Sub
    If fk_art = "h" Then gr.DrawLine(myPen, ptL, ptR) : Exit Sub
    If fk_art = "v" Then gr.DrawLine(myPen, ptO, ptU) : Exit Sub
    gr.DrawLine(myPen, ptL, ptR)
    gr.DrawLine(myPen, ptO, ptU)
    End Using
  End Sub
  Public Sub RubberBox_Zeichnen(ByRef gr As Graphics, pt1 As Point, pt2 As Point,
                              Dicke As Integer, Farbe As Color, linArt As DashStyle, ByRef stbInfo As String,
                              zoom As Integer, darstellung As Byte,
                              rhmOhneLinien As Boolean)
    If Dicke = 0 Then Dicke = 1
    If Farbe = Nothing Then Farbe = Color.Red
    If linArt = 0 Then linArt = DashStyle.Solid
    _id = 1
    Using myPen As New System.Drawing.Pen(Farbe, Dicke)
    myPen.DashStyle = linArt
    Dim xP1 As Integer
    Dim yP1 As Integer
    Dim w As Integer
    Dim h As Integer
    ' Orders the corners. pt1 = (50,40) and pt2 = (10,70) give xP1 = 10, w = 40, yP1 = 40, h = 30.
    If pt2.X > pt1.X Then
      xP1 = pt1.X
      w = pt2.X - xP1
    Else
      xP1 = pt2.X
      w = pt1.X - xP1
    End If
    If pt2.Y > pt1.Y Then
      yP1 = pt1.Y
      h = pt2.Y - yP1
    Else
      yP1 = pt2.Y
      h = pt1.Y - yP1
    End If
    ' Zero width or height leaves before _pt1 and _pt2 are stored, so the previous box stays in
    ' effect.
    If w <= 0 Or h <= 0 Then Exit Sub
    _pt1 = New Point(xP1, yP1)
    _pt2 = New Point(xP1 + w, yP1 + h)
    Dim cbr As New Rectangle(_pt1.X, _pt1.Y, w, h)
    ' Style 0 draws only the outline; any other value also fills the box with Farbe at alpha 25,
    ' about 10 percent opacity.
    Select Case darstellung
      Case 0
        gr.DrawRectangle(myPen, cbr)
      Case Else
        Dim newAlpha As Integer = 25
        Dim newColor As Color = Color.FromArgb(newAlpha, Farbe)
        Dim myBrush As New System.Drawing.SolidBrush(newColor)
        gr.DrawRectangle(myPen, cbr)
        gr.FillRectangle(myBrush, cbr)
        myBrush.Dispose()
    End Select

    If Status = 2 Then
      _rbDiff = Dicke + 2
      Dim anoah As Integer = _rbDiff + _rbDiff
      _rbMark(0) = New Rectangle(xP1 - _rbDiff, yP1 - _rbDiff, w + anoah, anoah)
      _rbMark(1) = New Rectangle(xP1 - _rbDiff, yP1 + h - _rbDiff, w + anoah, anoah)
      _rbMark(2) = New Rectangle(xP1 - _rbDiff, yP1 - _rbDiff, anoah, h + anoah)
      _rbMark(3) = New Rectangle(xP1 + w - _rbDiff, yP1 - _rbDiff, anoah, h + anoah)
      _rbAnf(0) = New Rectangle(xP1 - _rbDiff, yP1 - _rbDiff, anoah, anoah)
      ' w / 2 is a Double and is rounded when converted back to Integer. With xP1 = 10, w = 41 and
      ' _rbDiff = 3, the result is 27.5, which rounds to 28.
      _rbAnf(1) = New Rectangle(xP1 + (w / 2) - _rbDiff, yP1 - _rbDiff, anoah, anoah)
      _rbAnf(2) = New Rectangle(xP1 + w - _rbDiff, yP1 - _rbDiff, anoah, anoah)
      _rbAnf(3) = New Rectangle(xP1 - _rbDiff, yP1 + (h / 2) - _rbDiff, anoah, anoah)
      _rbAnf(4) = New Rectangle(xP1 + w - _rbDiff, yP1 + (h / 2) - _rbDiff, anoah, anoah)
      _rbAnf(5) = New Rectangle(xP1 - _rbDiff, yP1 + h - _rbDiff, anoah, anoah)
      _rbAnf(6) = New Rectangle(xP1 + (w / 2) - _rbDiff, yP1 + h - _rbDiff, anoah, anoah)
      _rbAnf(7) = New Rectangle(xP1 + w - _rbDiff, yP1 + h - _rbDiff, anoah, anoah)
    End If
    If rhmOhneLinien = True Then
      w = w - 2
      h = h - 2
    End If
    ' Converts the size back to unzoomed units with integer division. w = 40 at zoom 400 reports
    ' 10; a zoom of 0 raises a DivideByZeroException.
    stbInfo = "BxH [" & ((w * 100) \ zoom).ToString & "x" & _
    ((h * 100) \ zoom).ToString & "]"
    End Using
  End Sub
  ''' <summary>
  ''' Resets the points to 0,0 and restores the defaults. The handle squares in _rbAnf keep their
  ''' old positions until the next drawing pass with Status 2.
  ''' </summary>
  Public Sub RubberBox_Loeschen()
    _pt1 = Nothing
    _pt2 = Nothing
    _dickeRhm = 1
    _farbeRhm = Color.Red
    _linienArt = DashStyle.Solid
    _id = 0
    _sichtbar = False
    _rbMark(0) = Nothing
  End Sub
  Public Function RubberBox_unterMaus(x As Integer, y As Integer, rec As Rectangle) As Integer
    Dim j As Integer = 0
    ' Handles are tested in index order, so where small handles overlap, the lower index wins. The
    ' method returns 1 to 8 and sets the matching cursor.
    For j = 0 To 7
      If _rbAnf(j).Contains(x, y) Then
        Cursor.Current = _rbCur(j + 1)
        Return j + 1
      End If
    Next
    Dim pt As New Point(x, y)
    ' Strict comparisons exclude the frame line itself, so only points strictly inside return 9;
    ' everything else resets the cursor and returns -1.
    If (x > _pt1.X And x < _pt2.X) AndAlso (y > _pt1.Y And y < _pt2.Y) Then
      Dim rbMidd As New Rectangle(_pt1.X, _pt1.Y, _pt2.X - _pt1.X, _pt2.Y - _pt1.Y)
      If rbMidd.Contains(x, y) Then
        Cursor.Current = _rbCur(9)
        Return 9
      End If
    End If
    Cursor.Current = Cursors.Default
    Return -1
  End Function
  Public Function RubberBox_Markieren(ByRef gr As Graphics, darstellung As Byte, col As Color) As Boolean
    ' Style 0 outlines the eight handles with a 1-pixel pen; any other style fills them with col
    ' at alpha 10.
    Select Case darstellung
      Case 0
        Dim stift As New Pen(col, 1)
        For i As Integer = 0 To 7
          gr.DrawRectangle(stift, _rbAnf(i))
        Next
        stift.Dispose()
      Case Else
        Dim newColor = Color.FromArgb(10, col)
        Dim myBrush As New SolidBrush(newColor)
        For i As Integer = 0 To 7
          gr.FillRectangle(myBrush, _rbAnf(i))
        Next
        myBrush.Dispose()
    End Select
  End Function
End Class
