Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Public Class frm_Screen

    Private _sett As JaldaVo.cls_settings        'als Übergabeparameter für:
    'Screen-Format (RGB/Grau/Sepia), Rahmen-Art (Transp/Farbe),   Transparenz / Linienart / Farben

    Private _rec As System.Drawing.Rectangle        'Ausschnitt
    Private _bmp As System.Drawing.Bitmap
    Private _fGr As Byte = 1                                        'Fenstergröße: Werte 1 .. 2
    Private _wPic As Integer = 0                                  'größe der Picturebox
    Private _hPic As Integer = 0

    Private objRb As New cls_Obj      'Rahmen-Objekt
    Private rbPosLO As Point        'Rahmen-Koordinaten: linke Obere Ecke
    Private rbPosRU As Point        'Rahmen-Koordinaten: rechte Untere Ecke
    ''' <summary>
    ''' The first click sets rbPosLO. Paint then keeps rbPosRU at the cursor until the second
    ''' click.
    ''' </summary>
    Private rbStatus As Byte = 0    'Status vom Rahmenaufzug: 0=neu, 1=erste Punkt, 2=Rahmen gesetzt

    Private mPFK As Point                       'Mauszeiger-Koordinaten
    Private boolAnzeigeInfo As Boolean      'Anzeigen von Mauscursor-Info
    Private _zoom As Integer = 5                'Zoom-Faktor der Vergrößerung (1..10)
    Private intBr As Integer = 250          'Breite für Zoom-Ausschnitt
    Private intHo As Integer = 300          'Höhe
    Private boolGroesseGeandert As Boolean = False  '    Dialog-Größe wurde geändert -> Position prüfen!
    Private bereichHoehe, bereichBreite As Integer      '    Höhe und Breite der Info + Bild
    Private intMinX, intMaxX, intMinY, intMaxY As Integer   'Min + Max Koordinaten für die Info-Box (unteren rechten Bildschirmrand)
    Private intZus As Integer = 50                      '    Zusätzlicher Abstand (zu BildschirmRand)
    Private tm_Akt As New System.Windows.Forms.Timer          'Aktualisieren-Timer
    Private ptInfo As Point                     'gesicherte Position für Info-Bereich

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie die Initialisierung nach dem Aufruf von InitializeComponent() hinzu.
        AddHandler Me.Load, AddressOf frm_Screen_Load
    End Sub
    ''' <summary>
    ''' sett must not be Nothing, because Paint and the second click read it.
    ''' </summary>
    Public Sub New(ByRef bmp As System.Drawing.Bitmap, ByVal sett As JaldaVo.cls_settings)
        MyClass.New()
        _bmp = bmp
        _sett = sett
    End Sub

    ''' <summary>
    ''' After OK, this holds the chosen rectangle in screen coordinates.
    ''' </summary>
    Public Property Ausschnitt() As System.Drawing.Rectangle   'Ausschnitt (Rechteck)
        Get
            Return _rec
        End Get
        Set(ByVal Value As System.Drawing.Rectangle)
            _rec = Value
        End Set
    End Property

    Private Sub frm_Screen_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        'Fenstergröße der Info-Box aus Tag übernehmen ("1" oder "2", sonst 1)
        If Me.Tag IsNot Nothing AndAlso (Me.Tag.ToString = "1" Or Me.Tag.ToString = "2") Then _fGr = CByte(Me.Tag)
        'Formular mit dem Screenshot über die Bildschirme legen (Bitmap beginnt bei 0,0)
        Me.StartPosition = FormStartPosition.Manual
        Me.Bounds = New System.Drawing.Rectangle(0, 0, _bmp.Width, _bmp.Height)
        Me.TopMost = True
        pic_Scr.Image = _bmp
        _wPic = _bmp.Width : _hPic = _bmp.Height
        fensterGroesse(_fGr)
        'Aktualisieren-Timer starten, beim Schließen anhalten
        tm_Akt.Interval = _sett.AktualisierungsRate
        AddHandler tm_Akt.Tick, AddressOf tm_Akt_Tick
        tm_Akt.Start()
    End Sub

    Private Sub frm_Screen_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        tm_Akt.Stop()
    End Sub

    Private Sub fensterGroesse(ByVal ind As Byte)
        'Fenster-Größe
        Select Case ind
            Case 2
                intHo = 300
            Case 1
                intHo = 200
        End Select

        If intBr <= 0 Or intHo <= 0 Then
            boolAnzeigeInfo = False
        Else
            boolAnzeigeInfo = True
            ' The corner zones are the box size plus intZus, measured only against the primary
            ' screen.
            bereichHoehe = intHo + intZus : bereichBreite = intBr + intZus
            intMinX = bereichBreite
            intMaxX = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Right - bereichBreite
            intMinY = bereichHoehe
            intMaxY = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Bottom - bereichHoehe
        End If
        boolGroesseGeandert = True 'Fenstergröße wurde geändert -> Position aller neu festlegen
    End Sub

    Private Sub frm_Screen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Tastenkürzel
        If e.KeyCode = Keys.Add Or e.KeyCode = Keys.Oemplus Then
            ' The zoom stays between 1 and 10. At 1, the patch is the same size as the view
            ' and nothing is magnified.
            If _zoom < 10 Then
                _zoom = _zoom + 1
            End If
            anzeigeAktualisieren()              'Anzeige neu erstellen
        ElseIf e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus Then
            If _zoom > 1 Then
                _zoom = _zoom - 1
            End If
            anzeigeAktualisieren()              'Anzeige neu erstellen

        ElseIf e.KeyCode = Keys.F5 Then
            anzeigeAktualisieren()              'Anzeige neu erstellen
        ElseIf e.KeyCode = Keys.D1 Or e.KeyCode = Keys.NumPad1 Then
            _fGr = 1
            fensterGroesse(1)      'Fenstergröße 1
        ElseIf e.KeyCode = Keys.D2 Or e.KeyCode = Keys.NumPad2 Then
            _fGr = 2
            fensterGroesse(2)      'Fenstergröße 2

        ElseIf e.KeyCode = Keys.Escape Then
            ' Setting DialogResult closes the modal dialog. _rec keeps its previous value.
            Me.DialogResult = DialogResult.Cancel   'Keine Einstellungen übernehmen!
        End If
    End Sub

    Private Sub pic_Scr_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_Scr.MouseDown
        'Rahmen zeichnen:
        If rbStatus = 0 Then            'neu -> Linken oberer Eckpunkt setzen
            rbStatus = 1
            rbPosLO = pic_Scr.PointToScreen(New Point(e.X, e.Y))
        ElseIf rbStatus = 1 Then        'Rahmen als Rechteck festlegen
            rbStatus = 2

            Dim pktRU As New Point(0, 0)
            pktRU = pic_Scr.PointToScreen(rbPosRU)
            Dim intX_1, intX_2 As Integer       'X + X_Breite
            intX_1 = rbPosLO.X : intX_2 = rbPosRU.X
            If intX_1 > intX_2 Then     'x-Werte tauschen
                Dim tmp As Integer = intX_1 : intX_1 = intX_2 : intX_2 = tmp
            End If
            Dim intY_1, intY_2 As Integer       'Y + Y_Höhe
            intY_1 = rbPosLO.Y : intY_2 = rbPosRU.Y
            If intY_1 > intY_2 Then     'y-Werte tauschen
                Dim tmp As Integer = intY_1 : intY_1 = intY_2 : intY_2 = tmp
            End If

            Dim rcWindow As New System.Drawing.Rectangle(0, 0, 0, 0)
            ' Without lines, the 1-pixel border on each side is left out. With X1 = 10 and X2
            ' = 20, this gives X = 11 and width 9. With lines, it gives X = 10 and width 11.
            If _sett.RahmenAusschnittOhneLinien Then    'Ausschnitt ohne Rahmenlinien
                rcWindow.X = intX_1 + 1
                rcWindow.Y = intY_1 + 1
                rcWindow.Width = intX_2 - intX_1 - 1
                rcWindow.Height = intY_2 - intY_1 - 1
            Else        'mit Rahmenlinien
                rcWindow.X = intX_1
                rcWindow.Y = intY_1
                rcWindow.Width = intX_2 - intX_1 + 1
                rcWindow.Height = intY_2 - intY_1 + 1
            End If
            _rec = rcWindow     'Aufzeichnungs-Bereich im Hauptfenster setzen
            ' The dialog closes when both sides are positive, else the selection starts again.
            ' Tag returns the box height setting ("1" or "2") as text.
            If rcWindow.Height > 0 And rcWindow.Width > 0 Then
                Me.Tag = _fGr.ToString
                Me.DialogResult = DialogResult.OK       'und Dialog beenden
            Else
                rbStatus = 0
            End If
            anzeigeAktualisieren()              'Anzeige neu erstellen
        End If
    End Sub

    Private Sub pic_Scr_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_Scr.MouseMove
        'Maus bewegen -> Koordinaten aktualisieren
        anzeigeAktualisieren()              'Anzeige neu erstellen
    End Sub

    Private Sub anzeigeAktualisieren()
        ' Refresh repaints at once, and all drawing happens in the Paint handler.
        pic_Scr.Refresh()
    End Sub

    Private Sub tm_Akt_Tick(ByVal sender As System.Object, _
    ByVal e As System.EventArgs)
        anzeigeAktualisieren()
    End Sub

    Private Sub pic_Scr_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_Scr.Paint
        'Neu zeichnen von Picturebox-Inhalt:
        mPFK = MousePosition        'Mauszeiger-Koordinaten

        With e.Graphics
            'Bildschirm-Fokus: Fadenkreuz
            Dim p1, p2, p3, p4 As New Point
            p1 = New Point(0, mPFK.Y) : p2 = New Point(_wPic, mPFK.Y)     'horizontal
            p3 = New Point(mPFK.X, 0) : p4 = New Point(mPFK.X, _hPic)       'vertikal
            objRb.Fadenkreuz_Zeichnen(e.Graphics, p1, p2, p3, p4, 1, _sett.FadenkreuzFarbe, Drawing2D.DashStyle.Dot, "")

            If boolAnzeigeInfo Then     'Anzeige mit Zoom
                Dim intB, intH As Integer       'Zoom-Breite und Höhe
                Dim fnt As New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular)    'Schrift
                Dim intBreiteRn As Integer = intBr - 2      '2 Punkte = Rahmen abziehen
                Dim intHoeheRn As Integer = intHo - 60     '60 Punkte = Rahmen+Menü abziehen
                ' The zoom comes from reading a source patch 1/_zoom the size of the view and
                ' stretching it at the DrawImage call below. With intBr 250, intHo 300 and
                ' _zoom 5, the view is 248 x 240 and the source is 49 x 48.
                intB = intBreiteRn \ _zoom
                intH = intHoeheRn \ _zoom
                Dim intX, intY As Integer
                ' Subtracting half the source size centres the copied patch on the cursor.
                ' BitBlt copies the full view size from here, but only the top-left intB x
                ' intH part is drawn.
                intX = mPFK.X - intB \ 2     'Breite
                intY = mPFK.Y - intH \ 2     'Höhe

                'Bilder:
                Dim bmp As New Bitmap(intBreiteRn, intHoeheRn)        'Größe festlegen
                Dim gmp As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
                Dim hdcBmp As IntPtr = gmp.GetHdc()
                'Inhalt kopieren (user32/gdi32 fehlen außerhalb von Windows: Zoom-Bild bleibt leer):
                Try
                    Dim hWnd As System.IntPtr = cls_API.GetDesktopWindow()
                    Dim hDC As System.IntPtr = cls_API.GetDC(hWnd)
                    cls_API.BitBlt(hdcBmp, 0, 0, intBreiteRn, intHoeheRn, hDC, intX, intY, 13369376)
                    cls_API.ReleaseDC(hWnd, hDC)
                Catch ex As DllNotFoundException
                Catch ex As EntryPointNotFoundException
                End Try
                ' The HDC has to be given back before bmp is drawn below, because GDI+ calls
                ' on gmp fail while it is held.
                gmp.ReleaseHdc(hdcBmp)

                'Koordinaten für Info-Rahmen + Mauscursor
                Dim ptSt As New Point(0, 0)
                ' The box only moves when the cursor enters a corner zone in both X and Y.
                ' Otherwise it stays at ptInfo, so it does not follow the mouse.
                If mPFK.X <= intMinX And mPFK.Y <= intMinY Then     'Rahmen+Mauscursor rechts unten
                    ' intMaxX + intZus equals Right - intBr, which puts the box flush in the
                    ' bottom-right corner. On a 1920-wide screen, 1620 + 50 = 1670 = 1920 -
                    ' 250.
                    ptSt = New System.Drawing.Point(intMaxX + intZus, intMaxY + intZus) : ptInfo = ptSt
                ElseIf mPFK.X >= intMaxX And mPFK.Y >= intMaxY Then   'Rahmen+Mauscursor links oben
                    ptSt = New System.Drawing.Point(0, 0) : ptInfo = ptSt
                ElseIf boolGroesseGeandert Then         'Fenster wurde vergrößert oder verkleinert
                    ' Only a box in the bottom-right corner (X > 0) is moved for the new
                    ' height. If the cursor is in a corner zone, the flag stays set until a
                    ' later paint reaches this branch.
                    If ptInfo.X > 0 Then
                        ptSt = New System.Drawing.Point(intMaxX + intZus, intMaxY + intZus) : ptInfo = ptSt
                    End If
                    boolGroesseGeandert = False 'Größen-Änderung zurücksetzen
                Else
                    ptSt = ptInfo   'gesicherte Position für Info-Bereich (darf nicht auf Mausposition liegen!)
                End If

                Dim penRahmen As New System.Drawing.Pen(Color.Black, 1)      'Rahmen + Hintergrund
                ' Layout of the box: a 30-pixel help header, the zoom image from +31 with
                ' height intHo - 60, then two 15-pixel rows for size and mouse position. With
                ' intHo 300, the rows start at +270 and +285.
                e.Graphics.DrawRectangle(penRahmen, New Rectangle(ptSt.X, ptSt.Y, intBreiteRn + 2, intHo))
                e.Graphics.FillRectangle(Brushes.White, ptSt.X + 1, ptSt.Y + 1, intBreiteRn, intHo - 2)

                e.Graphics.FillRectangle(Brushes.PeachPuff, ptSt.X + 1, ptSt.Y + 1, intBreiteRn, 30)
                e.Graphics.FillRectangle(Brushes.Gainsboro, ptSt.X + 1, ptSt.Y + intHo - 30, intBreiteRn, 15)
                e.Graphics.FillRectangle(Brushes.Silver, ptSt.X + 1, ptSt.Y + intHo - 15, intBreiteRn, 15)

                'Rahmen-Auswahl
                If Me.boolAnzeigeInfo And rbStatus > 0 Then
                    rbPosRU = pic_Scr.PointToScreen(mPFK)
                    objRb.RubberBox_Zeichnen(e.Graphics, rbPosLO, rbPosRU, objRb.DickeRhm, _sett.RahmenFarbe, _
                    objRb.LinienArt, Nothing, 1, CByte(_sett.RahmenTransparent), _sett.RahmenAusschnittOhneLinien)
                    'Rahmen-Bereiche
                    Dim intWid, intHei As Integer       'Breite und Höhe (immer positive Zahlen!)
                    ' These are the same width and height rules as in MouseDown, so the size
                    ' shown matches the rectangle that is returned.
                    intWid = System.Math.Abs(rbPosRU.X - rbPosLO.X)
                    intHei = System.Math.Abs(rbPosRU.Y - rbPosLO.Y)
                    If _sett.RahmenAusschnittOhneLinien Then
                        intWid = intWid - 1 : intHei = intHei - 1
                        If intWid < 0 Then intWid = 0       'Negativ-Wert vermeiden
                        If intHei < 0 Then intHei = 0       '   " 
                    Else
                        intWid = intWid + 1 : intHei = intHei + 1
                    End If
                    ' The offset of 125 places the value after the label text drawn on the
                    ' same row.
                    .DrawString(intWid.ToString & " x " & intHei.ToString, fnt, Brushes.Black, ptSt.X + 125, ptSt.Y + intHo - 29)
                End If

                'Hilfe
                .DrawString("2xKlicken = Bereich festlegen; F.höhe = [1], [2]", fnt, Brushes.Black, ptSt.X + 5, ptSt.Y + 3)
                .DrawString("[Escape] = Abbrechen; [+] bzw. [-] = Zoom", fnt, Brushes.Black, ptSt.X + 10, ptSt.Y + 15)
                .DrawString("Rechteck  ->  B x H :", fnt, Brushes.Black, ptSt.X + 5, ptSt.Y + intHo - 29)
                .DrawString("Mauspos.  ->  X / Y : ", fnt, Brushes.Black, ptSt.X + 5, ptSt.Y + intHo - 14)

                .DrawImage(bmp, New Rectangle(ptSt.X + 1, ptSt.Y + 31, intBreiteRn, intHoeheRn), _
                New Rectangle(0, 0, intB, intH), GraphicsUnit.Pixel)        'Bild anzeigen (Ausschnitt!)

                .DrawString(mPFK.X.ToString & " / " & mPFK.Y.ToString, fnt, Brushes.Black, ptSt.X + 125, ptSt.Y + intHo - 14)
                fnt.Dispose() : penRahmen.Dispose() : gmp.Dispose() : bmp.Dispose()
            End If
        End With
    End Sub

End Class
