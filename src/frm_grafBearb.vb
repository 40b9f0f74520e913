''' <summary>
''' A modal window that scales an image, or rotates and flips it, showing the base image beside a
''' live preview and logging each committed change. The passed image becomes the base _imgO and is
''' also kept as _imgOriginal. Img_Ori_To_Bearb copies the base into the working image _imgB and
''' reads its metrics into parallel arrays via GrafikDaten. Spinner and option handlers draw
''' previews from _imgB, commit buttons make the preview the new base and rerun Img_Ori_To_Bearb,
''' and reset buttons restore the original data. boolAend blocks handler reentry, boolIni marks the
''' end of loading, and OK or cancel report back through DialogResult.
''' </summary>
Public Class frm_grafBearb

#Region "Initialisierungen"

    ''' <summary>
    ''' Designer constructor. The style flags make the form paint itself, only on WM_PAINT, with
    ''' optimized double buffering, and UpdateStyles applies them at once.
    ''' </summary>
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.UpdateStyles()

    End Sub

    ''' <summary>
    ''' Constructor for callers: img is the image to edit and tab picks the page to keep. The Load
    ''' handler treats 0 or less as the scaling page and 1 as the rotation page, and a negative tab
    ''' removes no page.
    ''' </summary>
    Sub New(ByVal img As Image, ByVal tab As Integer)

        ' Chains to the designer constructor first, so tab_Ausw and the other controls exist
        ' before any page is removed.
        Me.New()

        _imgO = img
        ' Both fields start as the same image. Each commit replaces _imgO, while _imgOriginal is
        ' only read by the two reset handlers.
        _imgOriginal = img
        _tab = tab

        'Tabs übernehmen und übrige rausnehmen
        If tab >= 0 Then
            ' The bound is the page count taken before any removal, and each pass removes the page
            ' at index i when i differs from tab.
            For i As Integer = 0 To Me.tab_Ausw.TabPages.Count - 1
                If i <> _tab Then
                    Me.tab_Ausw.TabPages.Remove(Me.tab_Ausw.TabPages(i))
                End If
            Next
        End If

    End Sub

    'Grafik-Übergabe und Broadcast
    Private _imgO As Image
    ''' <summary>
    ''' _imgO is the current base, _imgOriginal the reset target and _imgB the working copy that
    ''' previews are drawn from.
    ''' </summary>
    Private _imgOriginal As Image
    ''' <summary>
    ''' -1 is the value when the designer constructor was used; Load then takes the scaling branch,
    ''' because it accepts any value up to 0.
    ''' </summary>
    Private _tab As Integer = -1
    Private _imgB As Image

    'Ziehen mit gehaltener Maustaste
    Private mP As Point
    ''' <summary>
    ''' Base width and height taken in Load. The zoom handler multiplies them by the zoom factor,
    ''' and a commit does not update them.
    ''' </summary>
    Private _w As Integer
    Private _h As Integer
    Private xM As Integer = 0
    Private yM As Integer = 0
    Private xT As Integer = 0
    Private yT As Integer = 0
    ''' <summary>
    ''' Zoom multiplier, overwritten from nup_Zoom on each change; Load sets the spinner to 1 before
    ''' the first zoom.
    ''' </summary>
    Private zoomFactor As Integer = 5

    'Dimension der Grafik-Daten
    Private boolAend As Boolean = False  'Sperrvariable für Aenderungen
    ''' <summary>
    ''' Nine-slot metric arrays filled by GrafikDaten: 0 unit index, 1 width, 2 height, 3 horizontal
    ''' and 4 vertical resolution, 5 and 6 physical size, 7 colour count, 8 width/height ratio. O
    ''' holds the current base, Original the first load and B the edited values.
    ''' </summary>
    Private sngGrDatO() As Single = New Single(8) {}
    Private sngGrDatOriginal() As Single = New Single(8) {}
    Private sngGrDatB() As Single = New Single(8) {}
    ''' <summary>
    ''' Six-slot text arrays: 0 the format label from GrafikDaten, 1 to 3 the alpha, canonical and
    ''' extended pixel-format flags as text, 4 the rotation text and 5 the flip text set by the
    ''' rotation page.
    ''' </summary>
    Private strGrDatO() As String = New String(5) {}
    Private strGrDatOriginal() As String = New String(5) {}
    Private strGrDatB() As String = New String(5) {}

    'Dokumentation der Änderungen
    Private strAend As New System.Text.StringBuilder
    ''' <summary>
    ''' Counts commits. It numbers the entries in strAend, and while it is above zero the cancel
    ''' button offers to return the committed image.
    ''' </summary>
    Private intAend As Integer = 0

    ''' <summary>
    ''' Stays False during Load, so handler runs that Load triggers are not counted as user edits
    ''' and Img_Ori_To_Bearb stores the original metrics only once.
    ''' </summary>
    Private boolIni As Boolean = False 'Sperrvariable für Initialisierung
    ''' <summary>
    ''' True while a preview differs from the base without having been committed; the OK button then
    ''' asks whether to commit it.
    ''' </summary>
    Private boolAendOhneUebernahme As Boolean = False

    'Konstanten
    Private vl As String = vbCrLf
    ''' <summary>
    ''' Double line break that separates a message's heading from its detail text.
    ''' </summary>
    Private vl2 As String = vl & vl

#End Region

#Region "1. Original OK drucken"

    ''' <summary>
    ''' Shows the base, records its size for zooming, builds the working copy and the page fields,
    ''' then sets zoom and buttons. Setting the width spinner raises the scaling handler while
    ''' boolIni is still False. That handler enables the commit and reset buttons, so they are
    ''' disabled again below.
    ''' </summary>
    Private Sub Frm_datVor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'OK Grafik anzeigen und Dimension berechnen
        pic_Ori.Image = _imgO
        _w = _imgO.Width
        _h = _imgO.Height

        'Bearbeitungsgrafik anzeigen und Dimension berechnen
        Call Img_Ori_To_Bearb(_tab)

        'Zoom einstellen
        nup_Zoom.Value = 1
        ' Called directly because setting Value to 1 raises no ValueChanged when the spinner
        ' already holds 1. At zoom 1, a 640 by 480 base gives picture boxes of 640 by 480.
        Call Nup_Zoom_ValueChanged(nup_Zoom, Nothing)


#Region "2.Tabinhalte einstellen"
        ' Page setup. A _tab of 0 or any negative value selects the scaling controls.
        Select Case _tab

            Case Is <= 0
                'Skalieren
                nup_grBreiteBPixel.Value = sngGrDatB(1)
                ' Index 0 is the unit that the conversions treat as millimetres. If the index
                ' changes, the unit handler also runs and recomputes the resolution and the print
                ' sizes.
                cbo_grEinh.SelectedIndex = 0
                btn_grUebern.Enabled = False  'mit gleicher Grafik nicht sinnvoll
                btn_grZurueck.Enabled = False

#Region "Kippen/Drehen"
            Case 1
                'Rotation/Kippen
                strGrDatO(4) = "Keine Drehung (0°)"
                strGrDatO(5) = "Kein Kippen"
                strGrDatOriginal(4) = "Keine Drehung (0°)"
                strGrDatOriginal(5) = "Kein Kippen"
                strGrDatB(4) = "Keine Drehung (0°)"
                strGrDatB(5) = "Kein Kippen"
                btn_grUebern.Enabled = False  'mit gleicher Grafik nicht sinnvoll
                btn_grZurueck.Enabled = False
#End Region

        End Select
#End Region

        ' boolIni turns True only after every programmatic control change above, so from here on
        ' the handlers flag uncommitted edits.
        boolAend = False
        boolIni = True

    End Sub

    ''' <summary>
    ''' Rebuilds the working image from the base. It encodes _imgO into a memory stream and decodes
    ''' that stream as _imgB, so edits never touch the base. It reads the metrics of base and copy,
    ''' then refreshes the labels of the given page. If any step throws, it shows a message and
    ''' returns False.
    ''' </summary>
    Private Function Img_Ori_To_Bearb(ByVal tab As Integer) As Boolean

        Dim b As Boolean = True

        Try

            Dim rctIm As New Rectangle(0, 0, _w, _h)
            Dim mem As New IO.MemoryStream
            Dim fmt As System.Drawing.Imaging.ImageFormat = _imgO.RawFormat
            'Original-Grafikdaten ermitteln (nur beim erstmaligen eröffnen des Fensters)
            If Not boolIni Then
                ' Runs only while boolIni is False, that is during Load, so later commits keep the
                ' reset data intact.
                Call GrafikDaten(_imgO, sngGrDatOriginal, strGrDatOriginal)
            End If
            'Originalgrafik in Bearbeitungsgrafik laden
            Call GrafikDaten(_imgO, sngGrDatO, strGrDatO)

            'Nicht ausgewerteten Bildformate Standard-Format als Prototyp verwenden
            If strGrDatO(0) = "Unbekannt => BMP" Then
                ' When GrafikDaten labels the format unknown, the copy is encoded as BMP instead
                ' of in the raw format.
                fmt = Imaging.ImageFormat.Bmp
            End If

            _imgO.Save(mem, fmt)

            ' The stream stays open, because an image from Image.FromStream needs its stream for
            ' as long as the image exists.
            _imgB = Image.FromStream(mem)
            ' The preview box takes the copy's pixel size, which replaces the zoomed size until
            ' the next zoom change.
            pic_Bearb.Image = _imgB
            pic_Bearb.Width = _imgB.Width
            pic_Bearb.Height = _imgB.Height

            'neue Grafikdaten auslesen
            Call GrafikDaten(_imgB, sngGrDatB, strGrDatB)

            'Tabwerte erneuern
            Select Case tab

                Case Is <= 0
                    'Skalieren
                    Me.lbl_grBreiteOriMass.Text = sngGrDatO(1).ToString("F0") & " Pixel"
                    Me.lbl_grHoeheOriMass.Text = sngGrDatO(2).ToString("F0") & " Pixel"
                    Me.lbl_grFormatOriAkt.Text = strGrDatO(0)
                    Me.lbl_grFarbtOriMass.Text = sngGrDatO(7).ToString("#,##0")

                    ' Unless boolAend is set, writing a new value here raises the scaling handler,
                    ' which revalidates and redraws the preview at this width.
                    Me.nup_grBreiteBPixel.Value = sngGrDatO(1)

#Region "Kippen/Drehen"
                Case 1
                    'Rotation/Kippen
                    Me.lbl_rotBreiteOriMass.Text = sngGrDatO(1).ToString("F0") & " Pixel"
                    Me.lbl_rotHoeheOriMass.Text = sngGrDatO(2).ToString("F0") & " Pixel"
                    Me.lbl_rotFormatOriAkt.Text = strGrDatO(0)
                    Me.lbl_rotFarbtOriMass.Text = sngGrDatO(7).ToString("#,##0")
#End Region

            End Select

        Catch ex As Exception

            MessageBox.Show("Problem beim Kopieren der Original-Grafik in die" & vl &
            "Bearbeitungsgrafik. Versuchen Sie bitte das Problem" & vl &
            "anhand der folgenden Original-Fehlermeldung zu lösen:" & vl2 &
            ex.Message, "Darstellungsproblem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            b = False

        End Try

        Img_Ori_To_Bearb = b

    End Function

#End Region

#Region "3. Skalierung"

    ''' <summary>
    ''' Derives all scaling values from one changed field and checks them against the spinner
    ''' limits. sngTmp receives 0 and 1 the pixel size, 2 and 3 the same in percent of the base, 4
    ''' and 5 the resolution, 6 and 7 the print size in the selected unit, and 8 the aspect ratio.
    ''' The checks run in a fixed order and mldg reports only the first failure.
    ''' </summary>
    Private Function SkalWerte_Validieren(ByRef sngTmp() As Single, ByVal feld As String,
                                          ByVal feldWert As Single, ByRef mldg As String) As Boolean

        Dim b As Boolean = True
        Dim tstr As String = ""
        Dim prop As Boolean = Me.chk_groesseSeitenverh.Checked
        ' wpbrd records whether width (True) or height (False) was edited; this decides which side
        ' the aspect ratio adjusts.
        Dim wpbrd As Boolean = False

        'Bearb-Werte übernehmen
        sngTmp(0) = sngGrDatB(1)
        sngTmp(1) = sngGrDatB(2)
        sngTmp(4) = sngGrDatB(3)
        sngTmp(5) = sngGrDatB(4)
        sngTmp(8) = sngGrDatB(8)

        'Index für Einheiten bestimmen
        Dim indEin As Integer = Me.cbo_grEinh.SelectedIndex

        'Geänderten Wert überschreiben
        Select Case feld

            Case "nup_grBreiteBPixel"
                tstr = "Durch die Änderung des Wertes für die Breite in Pixel gibt es ein Problem." & vl2
                wpbrd = True
                sngTmp(0) = feldWert
            Case "nup_grHoeheBPixel"
                tstr = "Durch die Änderung des Wertes für die Höhe in Pixel gibt es ein Problem." & vl2
                wpbrd = False
                sngTmp(1) = feldWert
            Case "nup_grBreiteBProz"
                tstr = "Durch die Änderung des Wertes für die Breite in Prozent gibt es ein Problem." & vl2
                wpbrd = True
                ' Percent is relative to the base width: 50 percent of an 800 pixel base gives 400
                ' pixels.
                sngTmp(0) = feldWert * sngGrDatO(1) / 100
                'Werte überprüfen
                If sngTmp(0) <= 0 Or sngTmp(0) > nup_grBreiteBPixel.Maximum Then
                    mldg = tstr & "Der berechnete Wert für die Breite in Pixel '" & sngTmp(0).ToString & "'" & vl &
                    "liegt außerhalb der zulässigen Grenzen von " & nup_grBreiteBPixel.Minimum.ToString & " bis " &
                    nup_grBreiteBPixel.Maximum.ToString
                    b = False
                    ' Exit Function leaves the function result at its default, False.
                    Exit Function
                End If
            Case "nup_grHoeheBProz"
                tstr = "Durch die Änderung des Wertes für die Höhe in Prozent gibt es ein Problem." & vl2
                wpbrd = False
                sngTmp(1) = feldWert * sngGrDatO(2) / 100
                'Werte überprüfen
                If sngTmp(1) <= 0 Or sngTmp(1) > nup_grHoeheBPixel.Maximum Then
                    mldg = tstr & "Der berechnete Wert für die Höhe in Pixel '" & sngTmp(1).ToString & "'" & vl &
                    "liegt außerhalb der zulässigen Grenzen von " & nup_grHoeheBPixel.Minimum.ToString & " bis " &
                    nup_grHoeheBPixel.Maximum.ToString
                    b = False
                    Exit Function
                End If
            Case "nup_grBreiteBDruck"
                tstr = "Durch die Änderung des Wertes für die Breite der Druckgröße gibt es ein Problem." & vl2
                wpbrd = True
                Select Case indEin
                    ' Print width to pixels uses the horizontal resolution: 100 mm at 300 pixels
                    ' per inch is 100 / 25.4 * 300, about 1181 pixels.
                    Case 0
                        'mm umrechnen
                        sngTmp(0) = feldWert / 25.4 * sngGrDatB(3)
                    Case 1
                        'cm umrechnen
                        sngTmp(0) = feldWert / 2.54 * sngGrDatB(3)
                    Case Else
                        'Zoll
                        sngTmp(0) = feldWert * sngGrDatB(3)
                End Select
                'Werte überprüfen
                If sngTmp(0) <= 0 Or sngTmp(0) > nup_grBreiteBPixel.Maximum Then
                    mldg = tstr & "Der berechnete Wert für die Breite in Pixel '" & sngTmp(0).ToString & "'" & vl &
                    "liegt außerhalb der zulässigen Grenzen von " & nup_grBreiteBPixel.Minimum.ToString & " bis " &
                    nup_grBreiteBPixel.Maximum.ToString
                    b = False
                    Exit Function
                End If
            Case "nup_grHoeheBDruck"
                tstr = "Durch die Änderung des Wertes für die Höhe der Druckgröße gibt es ein Problem." & vl2
                wpbrd = False
                Select Case indEin
                    ' Height uses the vertical resolution, held in slot 4 of the B array.
                    Case 0
                        'mm umrechnen
                        sngTmp(1) = feldWert / 25.4 * sngGrDatB(4)
                    Case 1
                        'cm umrechnen
                        sngTmp(1) = feldWert / 2.54 * sngGrDatB(4)
                    Case Else
                        'Zoll
                        sngTmp(1) = feldWert * sngGrDatB(4)
                End Select
                'Werte überprüfen
                If sngTmp(1) <= 0 Or sngTmp(1) > nup_grHoeheBPixel.Maximum Then
                    mldg = tstr & "Der berechnete Wert für die Höhe in Pixel '" & sngTmp(1).ToString & "'" & vl &
                    "liegt außerhalb der zulässigen Grenzen von " & nup_grHoeheBPixel.Minimum.ToString & " bis " &
                    nup_grHoeheBPixel.Maximum.ToString
                    b = False
                    Exit Function
                End If
            Case "nup_grAuflBDruck"
                'nichts zu tun, da dieses Feld deaktiviert ist
                sngTmp(4) = feldWert
                ' A resolution edit sets both axes to the same value and changes no pixel size.
                sngTmp(5) = feldWert
        End Select

        'Proportion berechnen
        If wpbrd Then
            ' With the aspect box checked, the other side follows the stored ratio: width 400 with
            ' ratio 1.5 gives height 266.67. Unchecked, the ratio is recomputed from the new pair
            ' instead.
            If Not prop Then
                sngTmp(8) = sngTmp(0) / sngTmp(1)
            Else
                sngTmp(1) = sngTmp(0) / sngTmp(8)
            End If
        Else
            If Not prop Then
                sngTmp(8) = sngTmp(0) / sngTmp(1)
            Else
                sngTmp(0) = sngTmp(8) * sngTmp(1)
            End If
        End If


        'Restliche Daten berechnen (gegen OK-Originalgraf)
        'Werte überprüfen
        If sngTmp(0) <= 0 Or sngTmp(0) > nup_grBreiteBPixel.Maximum Then
            mldg = tstr & "Der berechnete Wert für die Breite in Pixel '" & sngTmp(0).ToString & "'" & vl &
            "liegt außerhalb der zulässigen Grenzen von " & nup_grBreiteBPixel.Minimum.ToString & " bis " &
            nup_grBreiteBPixel.Maximum.ToString
            b = False
        ElseIf sngTmp(1) <= 0 Or sngTmp(1) > nup_grHoeheBPixel.Maximum Then
            mldg = tstr & "Der berechnete Wert für die Höhe in Pixel '" & sngTmp(1).ToString & "'" & vl &
            "liegt außerhalb der zulässigen Grenzen von " & nup_grHoeheBPixel.Minimum.ToString & " bis " &
            nup_grHoeheBPixel.Maximum.ToString
            b = False
        Else
            'Prozent
            sngTmp(2) = sngTmp(0) * 100 / sngGrDatO(1)
            ' Percent again relative to the base: 400 of 800 pixels is 50.
            sngTmp(3) = sngTmp(1) * 100 / sngGrDatO(2)
            'Werte überprüfen
            If sngTmp(2) <= 0 Or sngTmp(2) > nup_grBreiteBProz.Maximum Then
                mldg = tstr & "Der berechnete Wert für die Breite in Prozent '" & sngTmp(2).ToString & "'" & vl &
                "liegt außerhalb der zulässigen Grenzen von " & nup_grBreiteBProz.Minimum.ToString & " bis " &
                nup_grBreiteBProz.Maximum.ToString
                b = False
            ElseIf sngTmp(3) <= 0 Or sngTmp(3) > nup_grHoeheBProz.Maximum Then
                mldg = tstr & "Der berechnete Wert für die Höhe in Prozent '" & sngTmp(3).ToString & "'" & vl &
                "liegt außerhalb der zulässigen Grenzen von " & nup_grHoeheBProz.Minimum.ToString & " bis " &
                nup_grHoeheBProz.Maximum.ToString
                b = False
            Else
                'Druckdimension
                Select Case indEin
                    ' Pixels back to print size: 1181 pixels at 300 pixels per inch is about 100
                    ' mm, 10 cm or 3.94 inches.
                    Case 0
                        'mm umrechnen
                        sngTmp(6) = sngTmp(0) * 25.4 / sngTmp(4)
                        sngTmp(7) = sngTmp(1) * 25.4 / sngTmp(5)
                    Case 1
                        'cm umrechnen
                        sngTmp(6) = sngTmp(0) * 2.54 / sngTmp(4)
                        sngTmp(7) = sngTmp(1) * 2.54 / sngTmp(5)
                    Case Else
                        'Zoll
                        sngTmp(6) = sngTmp(0) / sngTmp(4)
                        sngTmp(7) = sngTmp(1) / sngTmp(5)
                End Select
                'Werte überprüfen
                If sngTmp(6) <= 0 Or sngTmp(6) > nup_grBreiteBDruck.Maximum Then
                    mldg = tstr & "Der berechnete Wert für die Breite im Druck '" & sngTmp(6).ToString & "'" & vl &
                    "liegt außerhalb der zulässigen Grenzen von " & nup_grBreiteBDruck.Minimum.ToString & " bis " &
                    nup_grBreiteBDruck.Maximum.ToString
                    b = False
                ElseIf sngTmp(7) <= 0 Or sngTmp(7) > nup_grHoeheBDruck.Maximum Then
                    mldg = tstr & "Der berechnete Wert für die Höhe im Druck '" & sngTmp(7).ToString & "'" & vl &
                "liegt außerhalb der zulässigen Grenzen von " & nup_grHoeheBDruck.Minimum.ToString & " bis " &
                    nup_grHoeheBDruck.Maximum.ToString
                    b = False
                Else
                    b = True
                End If
            End If
        End If

        SkalWerte_Validieren = b
    End Function

    ''' <summary>
    ''' Checks the text, not the Value, of the six scaling spinners in display order. It reports
    ''' only the first empty one.
    ''' </summary>
    Private Function Nups_skalLeer_pruefen(ByRef mldg As String) As Boolean
        Dim b As Boolean = True
        'Auf gültigen Wert prüfen
        If Me.nup_grBreiteBPixel.Text = "" Then
            mldg = "Es muss ein Wert für die Breite in Pixel angegeben werden"
            b = False

        ElseIf Me.nup_grHoeheBPixel.Text = "" Then

            mldg = "Es muss ein Wert für die Höhe in Pixel angegeben werden"
            b = False

        ElseIf Me.nup_grBreiteBProz.Text = "" Then

            mldg = "Es muss ein Wert für die Breite in Prozent angegeben werden"
            b = False

        ElseIf Me.nup_grHoeheBProz.Text = "" Then

            mldg = "Es muss ein Wert für die Höhe in Prozent angegeben werden"
            b = False

        ElseIf Me.nup_grBreiteBDruck.Text = "" Then

            mldg = "Es muss ein Wert für die Druck-Breite angegeben werden"
            b = False

        ElseIf Me.nup_grHoeheBDruck.Text = "" Then

            mldg = "Es muss ein Wert für die Druck-Höhe angegeben werden"
            b = False

        Else
            b = True

        End If
        Nups_skalLeer_pruefen = b
    End Function

    ''' <summary>
    ''' Shared handler for the six scaling spinners, reached late-bound through sender. It validates
    ''' the change, stores the results in the B array and writes all six spinners under boolAend, so
    ''' their own events return at once. It then draws a new preview. The unit handler and OK also
    ''' call it directly to recompute from the current width.
    ''' </summary>
    Private Sub Nup_skalFelder_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nup_grBreiteBPixel.ValueChanged, nup_grBreiteBDruck.ValueChanged, nup_grBreiteBProz.ValueChanged, nup_grHoeheBPixel.ValueChanged, nup_grHoeheBDruck.ValueChanged, nup_grHoeheBProz.ValueChanged

        If sender.value IsNot Nothing Then

            If sender.text = "" Then
                MessageBox.Show("Das Feld muss einen Wert enthalten." & vl &
                "Bitte Korrigieren Sie Ihre Eingabe", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                sender.Focus()
                Exit Sub
            End If

            ' While boolAend is True, the value changes come from this handler's own spinner
            ' writes and are ignored.
            If Not boolAend Then

                'welcher Wert wurde geändert ?
                Dim tmp As String = sender.name.ToString
                Dim singTmp As Single = sender.value

                'aktuellen Wert übernehmen
                Dim dat(8) As Single
                Dim mldg As String = ""
                If Not SkalWerte_Validieren(dat, tmp, singTmp, mldg) Then
                    MessageBox.Show(mldg, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The Tag marks a failed validation for the OK button, which then keeps the
                    ' dialog open.
                    btn_OK.Tag = "Problem"
                    sender.Focus()
                    Exit Sub
                Else
                    btn_OK.Tag = ""
                End If


                'Daten übernehmen
                sngGrDatB(1) = dat(0)
                sngGrDatB(2) = dat(1)
                sngGrDatB(8) = dat(8)

                sngGrDatB(3) = dat(4)
                sngGrDatB(4) = dat(5)

                boolAend = True
                Me.nup_grBreiteBPixel.Value = dat(0)
                Me.nup_grHoeheBPixel.Value = dat(1)
                Me.nup_grBreiteBProz.Value = dat(2)
                Me.nup_grHoeheBProz.Value = dat(3)
                Me.nup_grBreiteBDruck.Value = dat(6)
                Me.nup_grHoeheBDruck.Value = dat(7)
                boolAend = False

                'Skalierte Grafik übernehmen und anzeigen
                Dim imgAlt As Image = pic_Bearb.Image
                ' The preview is always scaled from _imgB rather than from the previous preview,
                ' so each preview is a single resample of the working copy.
                pic_Bearb.Image = New Bitmap(_imgB, New Size(CInt(sngGrDatB(1)), CInt(sngGrDatB(2))))
                ' The old preview is disposed only if it is none of the three shared images that
                ' other fields still refer to.
                If imgAlt IsNot Nothing AndAlso imgAlt IsNot _imgB AndAlso imgAlt IsNot _imgO AndAlso imgAlt IsNot _imgOriginal Then
                    imgAlt.Dispose()
                End If
                pic_Bearb.Size = New Size(CInt(sngGrDatB(1)), CInt(sngGrDatB(2)))

                ' Changes made while Load runs are not counted as user edits.
                If boolIni Then boolAendOhneUebernahme = True

                'Übergabebuttons aktivieren
                btn_grUebern.Enabled = True
                btn_grZurueck.Enabled = True

            End If
        End If
    End Sub


    ''' <summary>
    ''' Commits the scaled preview. It logs pixel-size changes against the base, copies the B arrays
    ''' into the O arrays, makes a bitmap of _imgB at the new size the new base, and rebuilds the
    ''' working copy from it. After this, percent values refer to the new base, and reset stays
    ''' enabled.
    ''' </summary>
    Private Sub Btn_grUebern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_grUebern.Click

        Dim mldg As String = ""

        'Auf Leer-Änderung prüfen
        If Not Nups_skalLeer_pruefen(mldg) Then

            MessageBox.Show(mldg, "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim sgU As Integer = sngGrDatB.GetUpperBound(0)
        Dim stU As Integer = strGrDatB.GetUpperBound(0)
        Dim i As Integer = 0

        'Daten übernehmen
        'Änderungsinfo :-)
        intAend += 1
        i = 0

        strAend.AppendLine("Änderung " & intAend.ToString & ":")
        ' Only a dimension that changed gets a log line, e.g. width 800 to 400; the separator line
        ' is written even when none changed.
        If sngGrDatB(1) <> sngGrDatO(1) Then
            strAend.AppendLine("  Breite: '" & sngGrDatO(1).ToString("F0") & "' Pixel geändert " &
                               "zu '" & sngGrDatB(1).ToString("F0") & "' Pixel")
        End If
        If sngGrDatB(2) <> sngGrDatO(2) Then
            strAend.AppendLine("  Höhe: '" & sngGrDatO(2).ToString("F0") & "' Pixel geändert " &
                               "zu '" & sngGrDatB(2).ToString("F0") & "' Pixel")
        End If
        strAend.AppendLine("---------- ---------- ---------- ---------- ----------")
        btn_AendInfo.Enabled = True

        'Bearb-Daten übernehmen
        For i = 0 To sgU
            sngGrDatO(i) = sngGrDatB(i)
        Next
        For i = 0 To stU
            strGrDatO(i) = strGrDatB(i)
        Next

        'Grafikdaten übernehmen
        'Größe zurücksetzen
        pic_Ori.Image = New Bitmap(_imgB, New Size(CInt(sngGrDatO(1)), CInt(sngGrDatO(2))))
        pic_Ori.Size = New Size(CInt(sngGrDatO(1)), CInt(sngGrDatO(2)))
        ' The scaled bitmap becomes _imgO, so Img_Ori_To_Bearb takes the next working copy and its
        ' metrics from it.
        _imgO = pic_Ori.Image

        'Grafikbearbeitungsdaren neu initialisieren
        Call Img_Ori_To_Bearb(0)
        boolAendOhneUebernahme = False
        btn_grUebern.Enabled = False
        btn_grZurueck.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns to the image received by the constructor. It logs the reset, copies the Original
    ''' arrays into B, and rebuilds base and working copy from _imgOriginal. The log compares
    ''' against the B values, so a dimension already at its original value gets no line.
    ''' </summary>
    Private Sub Btn_grZurueck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_grZurueck.Click

        Dim sgU As Integer = sngGrDatB.GetUpperBound(0)
        Dim stU As Integer = strGrDatB.GetUpperBound(0)
        Dim i As Integer = 0

        'Zurücksetzen notieren
        strAend.AppendLine("Änderungen zurücknehmen:")
        If sngGrDatB(1) <> sngGrDatOriginal(1) Then
            strAend.AppendLine("  Breite zurückgesetzt auf: '" & sngGrDatOriginal(1).ToString("F0") & "' Pixel")
        End If
        If sngGrDatB(2) <> sngGrDatOriginal(2) Then
            strAend.AppendLine("  Höhe zurückgesetzt auf: '" & sngGrDatOriginal(2).ToString("F0") & "' Pixel")
        End If
        strAend.AppendLine("---------- ---------- ---------- ---------- ----------")
        btn_AendInfo.Enabled = True

        'Bearb-Daten zurücksetzen
        For i = 0 To sgU
            sngGrDatB(i) = sngGrDatOriginal(i)
        Next
        For i = 0 To stU
            strGrDatB(i) = strGrDatOriginal(i)
        Next

        'Grafikdaten zurücksetzen
        'Größe zurücksetzen
        pic_Ori.Image = New Bitmap(_imgOriginal, New Size(CInt(sngGrDatOriginal(1)), CInt(sngGrDatOriginal(2))))
        pic_Ori.Size = New Size(CInt(sngGrDatOriginal(1)), CInt(sngGrDatOriginal(2)))
        _imgO = pic_Ori.Image

        'Grafikbearbeitungsdaren neu initialisieren
        Call Img_Ori_To_Bearb(0)
        btn_grUebern.Enabled = False
        btn_grZurueck.Enabled = False

    End Sub


#End Region

#Region "4. Rotation/Kippen"
    ''' <summary>
    ''' Handles all eight rotation and flip options. Each change redraws from a fresh copy of _imgB,
    ''' so the preview depends only on the checked pair, and both events of a switch (uncheck and
    ''' check) give the same result. A vertical flip is written as a 180° turn plus a horizontal
    ''' flip: with no rotation it uses Rotate180FlipX.
    ''' </summary>
    Private Sub Opt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_rot000.CheckedChanged, opt_rot090.CheckedChanged, opt_rot180.CheckedChanged, opt_rot270.CheckedChanged, opt_rotKippHori.CheckedChanged, opt_rotKippHoriVert.CheckedChanged, opt_rotKippNo.CheckedChanged, opt_rotKippVert.CheckedChanged
        If pic_Bearb.Image Is Nothing Then Exit Sub
        ' Skips while the commit and reset handlers set the options back.
        If boolAend Then Exit Sub

        'Bearbeitung unterdrücken
        boolAend = True

        'Rotation und Kippen
        pic_Bearb.Image = New Bitmap(_imgB)
        ' With no flip and 0° checked, no branch runs and the copy stays as it is.
        If opt_rotKippNo.Checked Then
            If opt_rot090.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
            ElseIf opt_rot180.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
            ElseIf opt_rot270.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End If
        ElseIf opt_rotKippHori.Checked Then
            If opt_rot090.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate90FlipX)
            ElseIf opt_rot180.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate180FlipX)
            ElseIf opt_rot270.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate270FlipX)
            Else
                pic_Bearb.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If
        ElseIf opt_rotKippVert.Checked Then
            If opt_rot090.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate270FlipX)
            ElseIf opt_rot180.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
            ElseIf opt_rot270.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate90FlipX)
            Else
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate180FlipX)
            End If
        ElseIf opt_rotKippHoriVert.Checked Then
            ' Flipping both ways equals a 180° turn, so each case applies the selected angle plus
            ' 180°: 90° becomes 270°, and 180° becomes no turn.
            If opt_rot090.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
            ElseIf opt_rot180.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.RotateNoneFlipNone)
            ElseIf opt_rot270.Checked Then
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Else
                pic_Bearb.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
            End If
        End If

        boolAend = False

        'Dimension ermittlen und Picture übernehmen
        Dim intW As Integer = pic_Bearb.Image.Width
        Dim intH As Integer = pic_Bearb.Image.Height

        ' RotateFlip changes the bitmap in place, so the box is resized and repainted explicitly.
        ' A 90° or 270° turn swaps the sides: an 800 by 600 image becomes 600 by 800 in the
        ' labels.
        pic_Bearb.Size = New Size(intW, intH)
        pic_Bearb.Refresh()

        Me.lbl_rotBreiteOriMass.Text = intW.ToString("F0") & " Pixel"
        Me.lbl_rotHoeheOriMass.Text = intH.ToString("F0") & " Pixel"

        If boolIni Then boolAendOhneUebernahme = True

        btn_rotUebern.Enabled = True
        btn_rotZurueck.Enabled = True

    End Sub

    ''' <summary>
    ''' Commits the rotated preview. It stores the checked rotation and flip as text, logs those
    ''' that differ from the base, records the new size and makes the preview the new base before
    ''' rebuilding the working copy. The options then return to 0° and no flip under boolAend,
    ''' because the new base already holds the transformation and the option handler would apply it
    ''' again.
    ''' </summary>
    Private Sub Btn_rotUebern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_rotUebern.Click

        Dim i As Integer
        Dim intW As Integer
        Dim intH As Integer

        'Daten übernehmen
        'Änderungsinfo :-)
        intAend += 1
        i = 0
        strAend.AppendLine("Änderung " & intAend.ToString & ":")

        If opt_rot000.Checked Then
            strGrDatB(4) = "Keine Drehung (0°)"
        End If
        If opt_rot090.Checked Then
            strGrDatB(4) = "Um 90° im Uhrzeigersinn gedreht"
        End If
        If opt_rot180.Checked Then
            strGrDatB(4) = "Um 180° gedreht"
        End If
        If opt_rot270.Checked Then
            strGrDatB(4) = "Um 270° im Uhrzeigersinn gedreht"
        End If
        If opt_rotKippNo.Checked Then
            strGrDatB(5) = "Kein Kippen"
        End If
        If opt_rotKippHori.Checked Then
            strGrDatB(5) = "Horizontal gekippt"
        End If
        If opt_rotKippVert.Checked Then
            strGrDatB(5) = "Vertikal gekippt"
        End If
        If opt_rotKippHoriVert.Checked Then
            strGrDatB(5) = "Horizontal+Vertikal gekippt"
        End If
        ' The base texts are neutral after each commit, so a line is logged whenever a non-neutral
        ' option is committed.
        If strGrDatB(4) <> strGrDatO(4) Then
            strAend.AppendLine("  Rotation: '" & strGrDatB(4) & "'")
        End If
        If strGrDatB(5) <> strGrDatO(5) Then
            strAend.AppendLine("  Kippen: '" & strGrDatB(5) & "'")
        End If
        strAend.AppendLine("---------- ---------- ---------- ---------- ----------")
        btn_AendInfo.Enabled = True

        For i = 4 To 5
            strGrDatO(i) = strGrDatB(i)
        Next

        'Dimension ermittelnen und übernehmen
        intW = pic_Bearb.Image.Width
        intH = pic_Bearb.Image.Height
        sngGrDatO(1) = intW
        sngGrDatO(2) = intH

        'Dimensionen neu übernehmen
        sngGrDatB(1) = intW
        sngGrDatB(2) = intH

        'Grafikbearbeitungsdaten neu initialisieren
        _imgB = pic_Bearb.Image
        'Grafikdaten übernehmen
        'Größe zurücksetzen
        pic_Ori.Image = New Bitmap(_imgB, New Size(CInt(sngGrDatO(1)), CInt(sngGrDatO(2))))
        pic_Ori.Size = New Size(CInt(sngGrDatO(1)), CInt(sngGrDatO(2)))
        ' pic_Ori gets a new bitmap made from the preview, and that bitmap becomes _imgO for the
        ' rebuild in Img_Ori_To_Bearb(1).
        _imgO = pic_Ori.Image

        Call Img_Ori_To_Bearb(1)

        'Bearbeitungsoptionen zurücksetzen
        boolAend = True
        opt_rot000.Checked = True
        ' The base texts go back to neutral because the committed image is now the unrotated
        ' reference.
        strGrDatO(4) = "Keine Drehung (0°)"
        opt_rotKippNo.Checked = True
        strGrDatO(5) = "Kein Kippen"

        boolAend = False

        boolAendOhneUebernahme = False
        btn_rotUebern.Enabled = False
        btn_rotZurueck.Enabled = True

    End Sub

    ''' <summary>
    ''' Undoes all rotation and flip commits by restoring the Original arrays and rebuilding from
    ''' _imgOriginal. The log compares the current B texts with the original ones.
    ''' </summary>
    Private Sub Btn_rotZurueck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_rotZurueck.Click
        Dim i As Integer
        Dim sgU As Integer
        Dim stU As Integer

        'Zurücksetzen notieren
        strAend.AppendLine("Änderungen zurücknehmen:")
        If strGrDatB(4) <> strGrDatOriginal(4) Then
            strAend.AppendLine("  Grafik zurückgesetzt auf: 'Keine Drehung (0°)'")
        End If
        If strGrDatB(5) <> strGrDatOriginal(5) Then
            strAend.AppendLine("  Grafik zurückgesetzt auf: 'Kein Kippen'")
        End If
        strAend.AppendLine("---------- ---------- ---------- ---------- ----------")

        ' Resetting under boolAend keeps the option handler from running. The preview is
        ' replaced by the rebuild below.
        boolAend = True
        opt_rot000.Checked = True
        strGrDatO(4) = "Keine Drehung (0°)"
        opt_rotKippNo.Checked = True
        strGrDatO(5) = "Kein Kippen"
        boolAend = False
        btn_AendInfo.Enabled = True

        'Bearb-Daten zurücksetzen
        sgU = sngGrDatB.GetUpperBound(0)
        stU = strGrDatB.GetUpperBound(0)

        For i = 0 To sgU
            sngGrDatB(i) = sngGrDatOriginal(i)
        Next
        For i = 0 To stU
            strGrDatB(i) = strGrDatOriginal(i)
        Next

        'Grafikdaten zurücksetzen
        'Größe zurücksetzen
        pic_Ori.Image = New Bitmap(_imgOriginal, New Size(CInt(sngGrDatOriginal(1)), CInt(sngGrDatOriginal(2))))
        pic_Ori.Size = New Size(CInt(sngGrDatOriginal(1)), CInt(sngGrDatOriginal(2)))
        _imgO = pic_Ori.Image

        'Grafikbearbeitungsdaten neu initialisieren
        Call Img_Ori_To_Bearb(1)
        boolAendOhneUebernahme = False
        btn_rotUebern.Enabled = False
        btn_rotZurueck.Enabled = False

    End Sub

#End Region

    ''' <summary>
    ''' Reads the metrics of img into the arrays, using the slot layout of the field declarations.
    ''' The colour count is 2 to the power of the bits per pixel: 24 bits give 16,777,216 and 32
    ''' bits give 4,294,967,296. The ratio is width over height, so 800 by 600 gives 1.333. Any
    ''' format text not in the list gets the unknown label that Img_Ori_To_Bearb tests for.
    ''' </summary>
    Private Sub GrafikDaten(ByVal img As Image, ByRef sngDat() As Single, ByRef strDat() As String)

        Dim imgPF As System.Drawing.Imaging.PixelFormat = img.PixelFormat
        Dim imgRF As System.Drawing.Imaging.ImageFormat = img.RawFormat

        Dim rfo As String = ""

        Dim hres As Single = img.HorizontalResolution
        Dim vres As Single = img.VerticalResolution
        ' Unter Mono hat eine neue Bitmap die Auflösung 0; Windows gibt ihr die des Bildschirms (96)
        If hres = 0 Then hres = 96
        If vres = 0 Then vres = 96

        ' Slot 0 takes the selected unit index, which is -1 while nothing is selected.
        sngDat(0) = Me.cbo_grEinh.SelectedIndex
        sngDat(1) = img.Width
        sngDat(2) = img.Height
        sngDat(3) = hres
        sngDat(4) = vres
        sngDat(5) = img.PhysicalDimension.Width
        sngDat(6) = img.PhysicalDimension.Height
        sngDat(7) = System.Drawing.Image.GetPixelFormatSize(imgPF)
        sngDat(7) = 2 ^ sngDat(7)
        sngDat(8) = sngDat(1) / sngDat(2)

        strDat(1) = Image.IsAlphaPixelFormat(imgPF).ToString
        strDat(2) = Image.IsCanonicalPixelFormat(imgPF).ToString
        strDat(3) = Image.IsExtendedPixelFormat(imgPF).ToString

        rfo = imgRF.ToString
        ' Compares the 36 characters starting at index 14 of the upper-cased format text with the
        ' fixed identifiers below.
        rfo = rfo.ToUpper.Substring(14, 36)

        Select Case rfo

            Case "B96B3CAB-0728-11D3-9D7B-0000F81EF32E"
                strDat(0) = "BMP"
            Case "B96B3CAF-0728-11D3-9D7B-0000F81EF32E"
                strDat(0) = "PNG"
            Case "B96B3CB0-0728-11D3-9D7B-0000F81EF32E"
                strDat(0) = "GIF"
            Case "B96B3CAE-0728-11D3-9D7B-0000F81EF32E"
                strDat(0) = "JPG"
            Case "B96B3CB1-0728-11D3-9D7B-0000F81EF32E"
                strDat(0) = "TIF"
            Case Else
                strDat(0) = "Unbekannt => BMP"
                imgRF = Imaging.ImageFormat.Bmp

        End Select

    End Sub

    ''' <summary>
    ''' Recomputes the resolution shown for the selected unit and then the print sizes. Per unit,
    ''' 300 pixels per inch is 11.81 per mm and 118.11 per cm; the inch case keeps the stored value.
    ''' </summary>
    Private Sub Cbo_grEinh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_grEinh.SelectedIndexChanged

        ' Returns early when the width stored by the last GrafikDaten call is 0, or when no
        ' positive width is known yet.
        If sngGrDatO(1) = 0 Then Exit Sub
        If sngGrDatB(1) <= 0 Then Exit Sub

        Dim ind As Integer = Me.cbo_grEinh.SelectedIndex
        Dim ein As String
        Dim aufl As Single

        If ind >= 0 Then

            ein = Me.cbo_grEinh.Items(ind)
            aufl = sngGrDatO(3)

            'Anpassen an Einheit
            'mm
            If ind = 0 Then
                aufl = sngGrDatO(3) / 25.4
            ElseIf ind = 1 Then
                'cm
                aufl = sngGrDatO(3) / 2.54
                'Zoll entspricht der Ori-Maßeinheit
            End If

            'Einheiten-Anzeige anpassen
            Me.lbl_grAuflDruck.Text = "Aufl. (Pixel/" & ein & ")"
            Me.lbl_grBreiteBDruck.Text = "Breite (" & ein & ")"
            Me.lbl_grHoeheBDruck.Text = "Höhe (" & ein & ")"
            Me.lbl_grAuflOriMass.Text = aufl.ToString("F2") & " Pixel/" & ein

            Me.nup_grAuflBDruck.Value = aufl

            'neue Druckgrößen berechnen
            Call Nup_skalFelder_ValueChanged(Me.nup_grBreiteBPixel, Nothing)

        End If

    End Sub

    ''' <summary>
    ''' Lists the parameters the found codec reports for a 1 by 1 bitmap, one block each with count,
    ''' type, category and value type. Each GetEncoder call replaces the previous result, so the
    ''' list comes from the TIFF lookup.
    ''' </summary>
    Private Sub VaryQualityLevel()
        ' Get an ImageCodecInfo object that represents the JPEG codec. 
        Dim imageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
        imageCodecInfo = GetEncoder(Imaging.ImageFormat.Jpeg)
        imageCodecInfo = GetEncoder(Imaging.ImageFormat.Bmp)
        imageCodecInfo = GetEncoder(Imaging.ImageFormat.Gif)
        imageCodecInfo = GetEncoder(Imaging.ImageFormat.Png)
        imageCodecInfo = GetEncoder(Imaging.ImageFormat.Tiff)

        ' Get a bitmap. 
        Dim bmp1 As New Bitmap(1, 1)

        ' Get all the parameters supported by the codec. 
        Dim parameters As Imaging.EncoderParameter() = bmp1.GetEncoderParameterList(imageCodecInfo.Clsid).Param

        Dim sb As New System.Text.StringBuilder
        Dim x As Integer

        ' Display the GUID of the category and the type and the number
        ' of values of each parameter. 
        For x = 0 To parameters.Length - 1
            sb.Append("Param " & x & " holds " & parameters(x).NumberOfValues & " items of type " & parameters(x).Type.ToString & vbCrLf &
                      "Guid category: " & parameters(x).Encoder.Guid.ToString & vbCrLf &
                      "ValueType: " & parameters(x).ValueType.ToString & vbCrLf)
        Next
        MsgBox(sb.ToString)
    End Sub
    ''' <summary>
    ''' Linear search of the installed image decoders for the one whose FormatID equals the format's
    ''' Guid; returns Nothing when none matches.
    ''' </summary>
    Private Function GetEncoder(ByVal format As Imaging.ImageFormat) As Imaging.ImageCodecInfo

        Dim codecs As Imaging.ImageCodecInfo() = Imaging.ImageCodecInfo.GetImageDecoders()

        Dim codec As Imaging.ImageCodecInfo

        For Each codec In codecs

            If codec.FormatID = format.Guid Then

                Return codec

            End If

        Next codec

        Return Nothing

    End Function      'GetEncoder

    Private Sub DateiSpeichern()

        Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters
        ' Create an EncoderParameters object. 
        ' An EncoderParameters object has an array of EncoderParameter 
        ' objects. In this case, there is only one 
        ' EncoderParameter object in the array.
        ' Get an ImageCodecInfo object that represents the JPEG codec.
        GetEncoder(Imaging.ImageFormat.Jpeg)
        ' Create an Encoder object for the Compression parameter category.
        Dim myEncoder As System.Drawing.Imaging.Encoder = Imaging.Encoder.Compression

        ' Create an EncoderParameter object. 
        ' An EncoderParameter object has two parameters,
        ' a GUID and a long value.
        Dim myEncoderParameter As New System.Drawing.Imaging.EncoderParameter(myEncoder, 2L)

        myEncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
        myEncoderParameters.Param(0) = myEncoderParameter

    End Sub

#Region "5. Image<->Bytes"

    ''' <summary>
    ''' Encodes the image into a byte array in the given format. If saving throws, the message and
    ''' stack trace are shown, and the bytes written so far, possibly none, are returned.
    ''' </summary>
    Public Function Image2ByteArray(ByVal Bild As Image, ByVal Bildformat As System.Drawing.Imaging.ImageFormat) As Byte()
        Dim bmD As New System.IO.MemoryStream

        Try
            Call Bild.Save(bmD, Bildformat)
        Catch ex As Exception

            MsgBox(ex.Message & vbCrLf & ex.StackTrace)

        End Try

        bmD.Flush()
        Return bmD.ToArray
    End Function
    ''' <summary>
    ''' Decodes a byte array into an image and returns Nothing when decoding throws. The stream is
    ''' not closed here, because an image from FromStream reads its stream during its lifetime.
    ''' </summary>
    Public Function ByteArray2Image(ByVal ByAr As Byte()) As Image
        Dim Bild As Image
        Dim mem As New System.IO.MemoryStream(ByAr)
        Try
            Bild = Bitmap.FromStream(mem)
        Catch ex As Exception

            Return Nothing
        End Try

        Return Bild
    End Function

#End Region

#Region "6. Zoomen"

    ''' <summary>
    ''' Sizes both picture boxes to the load-time base size times the zoom factor; 640 by 480 at
    ''' factor 2 gives 1280 by 960. A box larger than its panel shows the hand cursor, where
    ''' dragging scrolls.
    ''' </summary>
    Private Sub Nup_Zoom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_Zoom.ValueChanged

        zoomFactor = sender.value

        'Neue Breite und Höhe berechnen
        Dim w As Integer = _w * zoomFactor
        Dim h As Integer = _h * zoomFactor

        'Fensterdimension abfragen
        Dim wPan1 As Integer = Me.spl_contGraf.Panel1.Width
        Dim hPan1 As Integer = Me.spl_contGraf.Panel1.Height
        Dim wPan2 As Integer = Me.spl_contGraf.Panel2.Width
        Dim hPan2 As Integer = Me.spl_contGraf.Panel2.Height

        'Sizen
        Me.pic_Ori.Width = w
        Me.pic_Ori.Height = h
        Me.pic_Bearb.Width = w
        Me.pic_Bearb.Height = h

        'Größenänderung in Picturebox >= Panel-größe ?
        'Cursor neu setzen, Mouse ziehen und Grafik verschieben
        If pic_Bearb.Width > wPan2 Or pic_Bearb.Height > hPan2 Then
            pic_Bearb.Cursor = Cursors.Hand
        Else
            pic_Bearb.Cursor = Cursors.Default
        End If

        If pic_Ori.Width > wPan1 Or pic_Bearb.Height > hPan1 Then
            pic_Ori.Cursor = Cursors.Hand
        Else
            pic_Ori.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Remembers where the left button was pressed, in box coordinates, as the anchor for dragging.
    ''' </summary>
    Private Sub Pic_Ori_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_Ori.MouseDown, pic_Bearb.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then _
            mP = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Dragging with the left button scrolls both panels together. AutoScrollPosition is read as a
    ''' negative offset but set as a positive one, so subtracting the read value adds the offset
    ''' back. At offset -100, moving from x 50 to x 40 gives 10 - (-100), a scroll of 110.
    ''' </summary>
    Private Sub Pic_Ori_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_Ori.MouseMove, pic_Bearb.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim xM As Integer = mP.X - e.X
            Dim yM As Integer = mP.Y - e.Y
            With spl_contGraf
                .Panel1.AutoScrollPosition = New Point(xM - .Panel1.AutoScrollPosition.X,
                                                        yM - .Panel1.AutoScrollPosition.Y)
                .Panel2.AutoScrollPosition = New Point(xM - .Panel2.AutoScrollPosition.X,
                                                         yM - .Panel2.AutoScrollPosition.Y)

                .Panel1.Refresh()
                .Panel2.Refresh()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Updates the cursor of both boxes when the base box changes size, using the same
    ''' size-against-panel test as the zoom handler.
    ''' </summary>
    Private Sub Pic_ori_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Ori.Resize

        'AutoscrollMinSize an Spiegel-Richtung anpassen => Zoom-Out
        Dim wO As Integer = Me.pic_Ori.Width
        Dim hO As Integer = Me.pic_Ori.Height
        Dim wB As Integer = Me.pic_Bearb.Width
        Dim hB As Integer = Me.pic_Bearb.Height

        'Fensterdimension abfragen
        Dim wPan1 As Integer = Me.spl_contGraf.Panel1.Width
        Dim hPan1 As Integer = Me.spl_contGraf.Panel1.Height
        Dim wPan2 As Integer = Me.spl_contGraf.Panel2.Width
        Dim hPan2 As Integer = Me.spl_contGraf.Panel2.Height

        'Größenänderung in Picturebox >= Panel-größe ?
        If wB > wPan2 Or hB > hPan2 Then
            Me.pic_Bearb.Cursor = Cursors.Hand
        Else
            Me.pic_Bearb.Cursor = Cursors.Default
        End If

        If wO > wPan1 Or hO > hPan1 Then
            Me.pic_Ori.Cursor = Cursors.Hand
        Else
            Me.pic_Ori.Cursor = Cursors.Default
        End If

    End Sub

#End Region

#Region "7. Beide Bildschirme synchron scrollen"

    ''' <summary>
    ''' Copies Panel1's scroll offset to Panel2 by flipping the sign, because AutoScrollPosition is
    ''' read as negative and set as positive: (-120, -40) becomes (120, 40).
    ''' </summary>
    Private Sub Spl_contGraf_Panel1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles spl_contGraf.Panel1.Scroll
        With spl_contGraf.Panel1
            Dim pt As Point = .AutoScrollPosition
            Dim x As Integer = pt.X
            Dim y As Integer = pt.Y
            If x < 0 Then x = Math.Abs(x) Else x = 0 - x
            If y < 0 Then y = Math.Abs(y) Else y = 0 - y
            Me.spl_contGraf.Panel2.AutoScrollPosition = New Point(x, y)
        End With
    End Sub

    ''' <summary>
    ''' Same sign flip from Panel2 to Panel1, so either panel can drive the other.
    ''' </summary>
    Private Sub Spl_contGraf_Panel2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles spl_contGraf.Panel2.Scroll
        With spl_contGraf.Panel2
            Dim pt As Point = .AutoScrollPosition
            Dim x As Integer = pt.X
            Dim y As Integer = pt.Y
            If x < 0 Then x = Math.Abs(x) Else x = 0 - x
            If y < 0 Then y = Math.Abs(y) Else y = 0 - y
            Me.spl_contGraf.Panel1.AutoScrollPosition = New Point(x, y)
        End With
    End Sub

#End Region

#Region "8. OK, Abbrechen, Info"

    ''' <summary>
    ''' On the scaling page, it checks for empty spinners and reruns the scaling handler to validate
    ''' the current values; a failure keeps the dialog open. If an uncommitted preview exists, the
    ''' user chooses. Cancel keeps the dialog open, Yes commits through the page's commit handler
    ''' and returns OK, and No leaves DialogResult as it was.
    ''' </summary>
    Private Sub Btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Dim mldg As String = ""

        Select Case tab_Ausw.SelectedTab.Name.ToString

            Case "tab_groesse"

                'Auf Leer-Änderung prüfen
                If Not Nups_skalLeer_pruefen(mldg) Then
                    MessageBox.Show(mldg, "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If

                ' The direct handler call sets the uncommitted flag because boolIni is True.
                ' Restoring the earlier value keeps a validation-only run from counting as an
                ' edit.
                Dim aendVorher As Boolean = boolAendOhneUebernahme
                Call Nup_skalFelder_ValueChanged(nup_grBreiteBPixel, Nothing)
                boolAendOhneUebernahme = aendVorher

                If btn_OK.Tag = "Problem" Then
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If

            Case "tab_rot"
                'nothing do do

        End Select

        'Evtl. oK-Grafik abspeichern ?
        If boolAendOhneUebernahme Then

            Dim res As System.Windows.Forms.DialogResult

            res = MessageBox.Show("Es wurden Änderungen an der Grafik vorgenommen." & _
                                  vbCrLf & vbCrLf & _
                                  "Soll diese Änderungen übernommen und die" & _
                                  " Grafik in das Hauptfenster übernommen werden?", _
                                  "Änderungen mit Grafik übernehmen?", _
                                  MessageBoxButtons.YesNoCancel, _
                                  MessageBoxIcon.Question, _
                                  MessageBoxDefaultButton.Button1)

            Select Case res
                Case System.Windows.Forms.DialogResult.Cancel

                    Me.DialogResult = Windows.Forms.DialogResult.None

                Case System.Windows.Forms.DialogResult.Yes

                    Select Case tab_Ausw.SelectedTab.Name.ToString
                        Case "tab_groesse"
                            Call Btn_grUebern_Click(btn_grUebern, Nothing)
                        Case "tab_rot"
                            Call Btn_rotUebern_Click(btn_rotUebern, Nothing)
                    End Select
                    Me.DialogResult = Windows.Forms.DialogResult.OK

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Asks only when at least one change was committed. Cancel keeps the dialog open, and No
    ''' leaves DialogResult unchanged. Yes returns OK with _imgO set to pic_Ori.Image, the bitmap
    ''' created by the last commit or reset.
    ''' </summary>
    Private Sub Btn_Abbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click

        If intAend > 0 Then

            Dim res As System.Windows.Forms.DialogResult

            res = MessageBox.Show("Es wurden Änderungen an der Grafik vorgenommen und zur Übernahme " & _
                                  "gekennzeichnet." & _
                                  vbCrLf & vbCrLf & _
                                  "Soll die zur Übernahme hinterlegte Grafik in das Hauptfenster übernommen werden?", _
                                  "Grafik übernehmen?", _
                                  MessageBoxButtons.YesNoCancel, _
                                  MessageBoxIcon.Question, _
                                  MessageBoxDefaultButton.Button1)

            Select Case res
                Case System.Windows.Forms.DialogResult.Cancel

                    Me.DialogResult = Windows.Forms.DialogResult.None

                Case System.Windows.Forms.DialogResult.Yes

                    'Die letzten Änderungen übernehmen
                    _imgO = pic_Ori.Image
                    Me.DialogResult = Windows.Forms.DialogResult.OK

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Shows the change log in frm_InfoText with only its first button, relabelled OK, and disposes
    ''' the dialog after it closes; an empty log gets a short message instead.
    ''' </summary>
    Private Sub Btn_AendInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AendInfo.Click

        If strAend.Length = 0 Then

            MessageBox.Show("Es wurden keine Änderungen an der Grafik zur Übernahme dokumentiert",
                            "Änderungsinfo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub

        End If

        Dim manInf As New frm_InfoText

        manInf.btn_Ja.Text = "OK"
        manInf.btn_Nein.Visible = False
        manInf.btn_Abbrechen.Visible = False
        manInf.Text = "Änderungsinfo (Historie)"
        manInf.txt_info.Text = strAend.ToString
        manInf.ShowDialog()
        manInf.Dispose()

    End Sub


#End Region

End Class
