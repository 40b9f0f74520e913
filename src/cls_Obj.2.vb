' Keeps the state of a rubber box running from Punkt1 (top left) to Punkt2 (bottom right), and
' draws helper graphics on a Graphics passed in. The eight handle rectangles in _rbAnf and the ten
' cursors in _rbCur share one index scheme. Hit-testing returns 1 to 8 for a handle, 9 for the
' inside of the box and -1 otherwise, and sets the mouse cursor to match. Pens and brushes are
' created for each call and disposed before returning.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class cls_Obj

    Enum ObjektArt As Byte
        NONE = 0
        RUBBERBOX = 1
        RECHTECK = 2
    End Enum

    Private _objArt As ObjektArt    ' Objektart
    Private _gr As Graphics         ' gemeinsames Graphic-Fenster
    Private _sichtbar As Boolean    ' sichtbar = TRUE/FALSE

    Private _status As Byte         ' Status (nicht markiert, markiert, in Markierung)
    Private _maus As Byte           ' Mauskennung für eine spezielle Markierung
    Private _id As Byte             ' eine spezielle Markierung (verschiedene Markierungen)
    Private _z As Integer           ' Tiefe, ich benötige diese nicht, wird hier aber trotzdem gezeigt (für erweiterungen Tiefe ea.)
    Private _pt1 As Point           ' Linke Obere Ecke des Objektes (oder die Startposition des Objektes)
    Private _pt2 As Point           ' Rechte Untere Ecke des Objektes (oder die Endposition des Objektes)
    Private _pt3 As Point
    Private _pt4 As Point
    Private _dickeRhm As Integer           ' ist eine zusätzliche Eigenschaft
    Private _farbeRhm As Color           ' ist eine zusätzliche Eigenschaft
    Private _farbeGitter As Color
    Private _linienArt As DashStyle
    Private _rbDiff As Integer = 5

    Private _rbMark(3) As Rectangle 'Rectangle-Objekt mit 4 Zellen (0..3)
    ''' <summary>
    ''' The eight handle rectangles, indexed 0 to 7. A hit on handle i is reported as i + 1, so the
    ''' result indexes _rbCur directly.
    ''' </summary>
    Private _rbAnf(7) As Rectangle
    Private _rbCur(9) As Cursor   'Cursor-Objekt mit 10 Zellen (0..9)

    Public Property Sichtbar As Boolean
        Get
            Return _sichtbar
        End Get
        Set(value As Boolean)
            _sichtbar = value
        End Set
    End Property

    Public Property Status As Byte
        Get
            Return _status
        End Get
        Set(value As Byte)
            If value = 0 Then value = 0
            _status = value
        End Set
    End Property

    Public Property Maus As Byte
        Get
            Return _maus
        End Get
        Set(value As Byte)
            If value = 0 Then value = 0
            _maus = value
        End Set
    End Property

    Public Property ID As Byte
        Get
            Return _id
        End Get
        Set(value As Byte)
            _id = value
        End Set
    End Property

    Public Property Z_Index As Byte
        Get
            Return CByte(_z)
        End Get
        Set(value As Byte)
            _z = value
        End Set
    End Property

    Public Property Punkt1 As Point
        Get
            Return _pt1
        End Get
        Set(value As Point)
            _pt1 = value
        End Set
    End Property

    Public Property Punkt2 As Point
        Get
            Return _pt2
        End Get
        Set(value As Point)
            _pt2 = value
        End Set
    End Property

    Public Property Punkt3 As Point
        Get
            Return _pt3
        End Get
        Set(value As Point)
            _pt3 = value
        End Set
    End Property

    Public Property Punkt4 As Point
        Get
            Return _pt4
        End Get
        Set(value As Point)
            _pt4 = value
        End Set
    End Property

    Public Property DickeRhm As Integer
        Get
            Return _dickeRhm
        End Get
        Set(value As Integer)
            ' Values below 1 become 1: 0 or -3 is stored as 1, while 4 stays 4.
            If value < 1 Then value = 1
            _dickeRhm = value
        End Set
    End Property

    Public Property FarbeRhm As Color
        Get
            Return _farbeRhm
        End Get
        Set(value As Color)
            ' Comparing a Color with Nothing tests for Color.Empty, the default value, so only an
            ' unset colour becomes red. Black or Transparent are kept.
            If value = Nothing Then value = Color.Red
            _farbeRhm = value
        End Set
    End Property

    Public Property FarbeGitter As Color
        Get
            Return _farbeGitter
        End Get
        Set(value As Color)
            If value = Nothing Then value = Color.Gray
            _farbeGitter = value
        End Set
    End Property

    Public Property LinienArt As DashStyle
        Get
            Return _linienArt
        End Get
        Set(value As DashStyle)
            If value = Drawing2D.DashStyle.Solid Then value = Drawing2D.DashStyle.Solid
            _linienArt = value
        End Set
    End Property

    ''' <summary>
    ''' Draws vertical lines every gap pixels from 0 to Breite and horizontal lines from 0 to Hoehe,
    ''' with gap = zoom / 100. Zoom 500 gives lines at 0, 5, 10 and so on, and zoom 50 gives one
    ''' every half pixel. zoom must be positive: with 0 the step is 0 and the loops never advance.
    ''' </summary>
    Public Sub Gitter_Zeichnen(ByRef gr As Graphics, Breite As Integer, Hoehe As Integer, Farbe As Color, zoom As Integer)
        If Farbe = Nothing Then Farbe = Color.Red
        Dim penRhm As Pen = New Pen(Farbe, 1)
        Dim drw As DashStyle = DashStyle.Solid
        penRhm.DashStyle = drw

        Dim i As Single = 0
        Dim gap As Single = zoom / 100

        For i = 0 To Breite Step gap
            gr.DrawLine(penRhm, i, 0, i, Hoehe)
        Next

        For i = 0 To Hoehe Step gap
            gr.DrawLine(penRhm, 0, i, Breite, i)
        Next
        penRhm.Dispose()

    End Sub

    Public Sub Fadenkreuz_Zeichnen(ByRef gr As Graphics, ptL As Point, ptR As Point, ptO As Point, ptU As Point,
                     Dicke As Integer, Farbe As Color, linArt As DashStyle, fk_art As String)

        ' Comparing Dicke with Nothing tests for 0, so a width of 0 becomes 1. Solid is turned
        ' into Dash, so after these lines linArt is never Solid.
        If Dicke = Nothing Then Dicke = 1
        If Farbe = Nothing Then Farbe = Color.Red
        If linArt = Drawing2D.DashStyle.Solid Then linArt = Drawing2D.DashStyle.Dash
        Dim b, h As Integer
        Dim penRhm As Pen = New Pen(Farbe, Dicke)

        penRhm.DashStyle = linArt

        b = ptR.X - ptL.X
        h = ptU.Y - ptO.Y
        ' Nothing is drawn when ptR is not right of ptL, or ptU is not below ptO. For ptL and ptR
        ' both at (10,50), the width is 0 and the method returns after freeing the pen.
        If b <= 0 Or h <= 0 Then
            penRhm.Dispose()
            Exit Sub
        End If

        ' fk_art selects the lines: h draws only ptL to ptR, v draws only ptO to ptU, and any
        ' other value, including Nothing, draws both.
        If fk_art = "h" Then
            gr.DrawLine(penRhm, ptL, ptR)
        ElseIf fk_art = "v" Then
            gr.DrawLine(penRhm, ptO, ptU)
        Else
            gr.DrawLine(penRhm, ptL, ptR)
            gr.DrawLine(penRhm, ptO, ptU)
        End If
        penRhm.Dispose()


    End Sub

#Region "RUBBER-Box -----------------------------------------------------------"

    '##########################################################################################################################
    '#                                                                                                           RUBBER-BOX   #
    '##########################################################################################################################

    Public Sub New()
        ' Index 0 is the plain cursor and 9 the move cursor for the inside. Indices 1 to 8 are
        ' resize cursors for handles 0 to 7, whose directions suit handles ordered row by row: top
        ' left, top, top right, left, right, bottom left, bottom, bottom right.
        _rbCur(0) = Cursors.Default
        _rbCur(1) = Cursors.SizeNWSE
        _rbCur(2) = Cursors.SizeNS
        _rbCur(3) = Cursors.SizeNESW
        _rbCur(4) = Cursors.SizeWE
        _rbCur(5) = Cursors.SizeWE
        _rbCur(6) = Cursors.SizeNESW
        _rbCur(7) = Cursors.SizeNS
        _rbCur(8) = Cursors.SizeNWSE
        _rbCur(9) = Cursors.SizeAll
    End Sub

    ''' <summary>
    ''' Resets the box to defaults: both corners at (0,0), a 1-pixel red solid frame, ID 0, and
    ''' hidden. With both corners at (0,0), the inside test in RubberBox_unterMaus cannot match any
    ''' point.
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

        '------------------------------------------------------------------
        ' suchen ob die Maus über einer Markierungsbox liegt
        '------------------------------------------------------------------
        Dim i As Integer = 0
        ' Handles are tested first, so where a handle overlaps the inside of the box, the handle
        ' wins. The first matching handle in index order is returned.
        For i = 0 To 7
            If _rbAnf(i).Contains(x, y) Then
                Cursor.Current = _rbCur(i + 1)   'Mauszeiger verändern
                Return i + 1
            End If
        Next

        '------------------------------------------------------------------
        ' suchen ob die Maus über dem Rahmen liegt
        '------------------------------------------------------------------
        Dim pt As Point = New Point(x, y)
        ' Strict comparisons leave out the frame line itself. With Punkt1 at (10,10) and Punkt2 at
        ' (50,40), the point (10,20) is not inside but (11,20) returns 9. If Punkt2 lies left of
        ' or above Punkt1, no point is inside.
        If x > _pt1.X And x < _pt2.X Then   ' ist die Maus zwischen X1 und X2
            If y > _pt1.Y And y < _pt2.Y Then   'ist die Maus zwischen Y1 und Y2
                Dim r As Rectangle = New Rectangle(_pt1.X, _pt1.Y, _pt2.X - _pt1.X, _pt2.Y - _pt1.Y)
                If r.Contains(x, y) Then
                    Cursor.Current = _rbCur(9)  'Mauszeiger verändern
                    Return 9
                End If
            End If
        End If

        ' A miss also resets the cursor to the default, so a resize or move cursor set by an
        ' earlier hit does not remain.
        Cursor.Current = Cursors.Default
        Return -1     'Maus nicht über der Rubberbox

    End Function

    Public Function RubberBox_Markieren(ByRef gr As Graphics, darstellung As Byte, col As Color) As Boolean

        ' darstellung 0 outlines each handle with a 1-pixel pen. Any other value fills the handles
        ' with col at alpha 10 of 255, a faint tint that grows stronger if drawn again without
        ' clearing.
        Select Case darstellung

            Case 0

                Dim penRhm As Pen = New Pen(col, 1)
                Dim i As Integer
                For i = 0 To 7
                    gr.DrawRectangle(penRhm, _rbAnf(i))
                Next
                penRhm.Dispose()

            Case Else

                Dim x As Integer
                Dim c As Color = Color.FromArgb(10, col)
                Dim b As SolidBrush = New SolidBrush(c)


                For x = 0 To 7
                    gr.FillRectangle(b, _rbAnf(x))
                Next

                b.Dispose()

        End Select

    End Function



#End Region

End Class
