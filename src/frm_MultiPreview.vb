Public Class frm_MultiPreview

    Private _arrMulti As List(Of Image)
    Private _arrMultiID As List(Of String)
    Private _arrMultiPath As List(Of String)

    Public Sub New(ByRef arrMulti As List(Of Image), ByRef arrMultiID As List(Of String), ByRef arrMultiPath As List(Of String))

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _arrMulti = arrMulti
        _arrMultiID = arrMultiID
        ' These fields refer to the caller's own lists, so every move below reorders them in
        ' place. The three lists must stay parallel, with one index per capture.
        _arrMultiPath = arrMultiPath

    End Sub

    Private Sub Frm_MultiPreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Vorschau befüllen
        lst_Multi.BeginUpdate()
        For Each oImg In _arrMulti
            lst_Multi.Items.Add(oImg)
        Next
        lst_Multi.EndUpdate()
        'Ändern über Buttons ausgrauen
        btn_Auf.Enabled = False
        btn_Ab.Enabled = False
        btn_OK.Enabled = False
    End Sub

    Private Sub Lst_Multi_DrawItem(sender As Object, e As DrawItemEventArgs) Handles lst_Multi.DrawItem
        Try
            'Über dieses Event können Sie das Zeichnen eines LISTBOX Control Items selber übernehmen. Brushes machen es möglich jeder Item eine andere Farbe zu geben.
            '================================================================================================================================================
            'Als erstes rufen wir die DrawBackGround Funktion auf.
            e.DrawBackground()
            'In e.State steckt der Status unseren Items
            'Mit And fragen wir nach bestimmten bits (binäres And)
            If ((e.State And DrawItemState.Selected) = DrawItemState.Selected) Then
                e.DrawFocusRectangle()
                Dim bsh_back As Brush = Brushes.White
            Else
                Dim bsh_back As Brush = Brushes.Blue
            End If
            Dim imgEntry As Image = CType(lst_Multi.Items.Item(e.Index), Image)
            'Maximal Größe
            Dim iMaxWidth As Integer = lst_Multi.Width - 35
            ' The image starts at Y + 3, so this leaves 3 px above and below it. The 35 px taken
            ' off the width cover the 30 px number column plus a margin.
            Dim iMaxHeight As Integer = lst_Multi.ItemHeight - 6

            'Ratio will zwischen Image widht und Image height (d.h. wieviel Image widht mein Image height wird)
            Dim iWidth As Integer = imgEntry.Width
            Dim iHeight As Integer = imgEntry.Height
            ' Taking the smaller scale keeps both sides within bounds. An 800x600 image in a row
            ' 278 wide and 50 high gets a 243x44 box; 1.33 is below 5.5, so fRatio is 44 / 600 and
            ' it draws at 59x44.
            Dim fRatio As Single = 0
            'Resize ratio berechenen (über double)
            If (CType(iWidth, Double) / CType(iHeight, Double)) > (CType(iMaxWidth, Double) / CType(iMaxHeight, Double)) Then
                'Breiter
                fRatio = CType(CType(iMaxWidth, Double) / CType(iWidth, Double), Single)
            Else
                'Höher als breit
                fRatio = CType(CType(iMaxHeight, Double) / CType(iHeight, Double), Single)
            End If

            Using fnt_Info As New System.Drawing.Font("Arial", 9)
                ' The index is zero-based and padded to three digits, so the first row shows 000.
                e.Graphics.DrawString(e.Index.ToString("D3"), fnt_Info, Brushes.Black, New Point(e.Bounds.X + 2, e.Bounds.Y + 10))
            End Using

            Dim iconRect As New Rectangle(e.Bounds.X + 30, e.Bounds.Y + 3, CType(fRatio * iWidth, Integer), CType((fRatio * iHeight), Integer))
            e.Graphics.DrawImage(imgEntry, iconRect)
        Catch ex As Exception
            MsgBox("Problem:" & vbCrLf & ex.StackTrace)
        End Try

    End Sub

    Private Sub Lst_Multi_MeasureItem(sender As Object, e As MeasureItemEventArgs) Handles lst_Multi.MeasureItem
        e.ItemHeight = trb_Size.Value
    End Sub

    Private Sub Lst_Multi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Multi.SelectedIndexChanged
        'Sobald hier was markiert wurde, sind die Buttons zur neuordnung und OK nunmehr bedienbar
        btn_Auf.Enabled = True
        btn_Ab.Enabled = True
        btn_OK.Enabled = True
    End Sub

    Private Sub Btn_Auf_Click(sender As Object, e As EventArgs) Handles btn_Auf.Click
        'Liste verändern
        With lst_Multi
            Dim iPos As Integer = .SelectedIndex
            'Kann bei 0 nicht weiter hoch
            If (iPos > 0) Then
                'Alle drei Elemente sichern
                Dim vItem = .SelectedItem
                ' These are read before RemoveAt, because afterwards iPos and SelectedItem refer
                ' to another row.
                Dim strID = _arrMultiID(iPos)
                Dim strPath = _arrMultiPath(iPos)
                'Vom Formelement entfernen
                .Items.RemoveAt(iPos)
                _arrMulti.RemoveAt(iPos)
                'Eins weiter hoch
                .Items.Insert(iPos - 1, vItem)
                _arrMulti.Insert(iPos - 1, CType(vItem, Image))
                'Und Array mit IDs und Pfaden
                _arrMultiID.RemoveAt(iPos)
                ' A,B,C with iPos 2 becomes A,C,B.
                _arrMultiID.Insert(iPos - 1, strID)
                _arrMultiPath.RemoveAt(iPos)
                _arrMultiPath.Insert(iPos - 1, strPath)
                'Markierung anpassen
                .SelectedIndex = iPos - 1
            End If
        End With
    End Sub

    Private Sub Btn_Ab_Click(sender As Object, e As EventArgs) Handles btn_Ab.Click
        'Liste verändern
        With lst_Multi
            ' This is only reached once a selection has enabled the button; an index of -1 would
            ' pass the check below.
            Dim iPos As Integer = .SelectedIndex
            'Kann beim hinterem Element nicht weiter runter
            If (iPos < .Items.Count - 1) Then
                'Alle drei Elemente sichern
                Dim vItem = .SelectedItem
                Dim strID = _arrMultiID(iPos)
                Dim strPath = _arrMultiPath(iPos)
                'Vom Formelement entfernen
                .Items.RemoveAt(iPos)
                _arrMulti.RemoveAt(iPos)
                'Eins weiter runter
                .Items.Insert(iPos + 1, vItem)
                _arrMulti.Insert(iPos + 1, CType(vItem, Image))
                'Und Array mit IDs und Pfaden
                _arrMultiID.RemoveAt(iPos)
                ' Removing first shifts the next row into iPos, so inserting at iPos + 1 puts the
                ' item after it: A,B,C with iPos 0 becomes B,A,C.
                _arrMultiID.Insert(iPos + 1, strID)
                _arrMultiPath.RemoveAt(iPos)
                _arrMultiPath.Insert(iPos + 1, strPath)
                'Markierung auch machen
                .SelectedIndex = iPos + 1
            End If
        End With
    End Sub

    Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        'Form schliesst und die Arrays werden verwendet
        Me.Close()
    End Sub


    ''' <summary>
    ''' The caller tells OK from cancel only by the DialogResult set on each button.
    ''' </summary>
    Private Sub Btn_Abbrechen_Click(sender As Object, e As EventArgs) Handles btn_Abbrechen.Click
        'Form schliesst, jedoch sollen die Arrays NICHT verwendet werden.
        Me.Close()

    End Sub

    ''' <summary>
    ''' The trackbar range of 20 to 150 stays under the 255 limit ListBox puts on ItemHeight.
    ''' </summary>
    Private Sub Trb_Size_ValueChanged(sender As Object, e As EventArgs) Handles trb_Size.ValueChanged
        'Höhe der Listitems anpassen
        lst_Multi.ItemHeight = trb_Size.Value

    End Sub
End Class
