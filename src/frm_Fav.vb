''' <summary>
''' A dialog that edits a list of favourites, each kept as a "Zuw|Bez|Pfad" string, in a
''' three-column grid. On Load the caller's ArrayList is split into grid rows. Two text boxes and
''' four option buttons then write into whichever row is current, while buttons add, delete and
''' reorder rows. OK checks the grid and only then rebuilds the same ArrayList instance from the
''' rows. The editing handlers always write to grd_Daten.CurrentRow, so the add, load and move code
''' set CurrentCell before anything else changes.
''' </summary>
Public Class frm_Fav

    ''' <summary>
    ''' After construction this refers to the caller's ArrayList instance, so the Clear and Add
    ''' calls in Btn_OK_Click change the caller's list directly.
    ''' </summary>
    Private _arrFav As New ArrayList
    ''' <summary>
    ''' The path offered for a new entry by the add button. An empty value makes that button do
    ''' nothing.
    ''' </summary>
    Private _pfad As String = ""
    Private _aktSel As Integer = 0
    Private _anzZuweisungen As Integer = 0

    Public Sub New(ByRef arrFav As ArrayList, ByVal pfad As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _arrFav = arrFav
        _pfad = pfad

    End Sub

    Private Sub Frm_Fav_Load(ByVal sender As Object,
                             ByVal e As EventArgs) Handles MyBase.Load

        ' An empty list skips both the loop and the CurrentCell assignment, which would fail on
        ' Rows(0) when the grid has no rows.
        If _arrFav.Count > 0 Then
            Try
                For idx As Integer = 0 To _arrFav.Count - 1
                    ' Each entry has the form "Zuw|Bez|Pfad", e.g. "Verz.1|Docs|C:\Docs". An entry
                    ' with fewer than three parts is padded, so its missing parts stay empty and
                    ' the loop goes on with the later entries.
                    Dim arrItem() As String = _arrFav(idx).ToString.Split("|"c)
                    If arrItem.Length < 3 Then ReDim Preserve arrItem(2)
                    Dim rowNew As New DataGridViewRow
                    ' Each Add appends one row, so the row at idx is the one just created for list
                    ' entry idx.
                    grd_Daten.Rows.Add(rowNew)
                    ' An empty assignment leaves the cell Nothing, which Grd_Daten_CellClick shows
                    ' as opt_VerzNo.
                    If arrItem(0) <> "" Then
                        grd_Daten.Rows(idx).Cells(0).Value = arrItem(0)
                    End If
                    grd_Daten.Rows(idx).Cells(1).Value = arrItem(1)
                    grd_Daten.Rows(idx).Cells(2).Value = arrItem(2)
                Next
            Catch ex As Exception
                MessageBox.Show("Problem beim Einlesen der Favoritenliste." & vbCrLf &
                                vbCrLf &
                                "Bitte versuchen Sie das Problem anhand " & vbCrLf &
                                "der Original-Fehlermeldung zu lösen:" & vbCrLf &
                                ex.Message,
                                "Problem",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            End Try
            ' Making row 0 current gives the text box and option handlers a row to write into.
            grd_Daten.CurrentCell = grd_Daten.Rows(0).Cells(0)
        End If

    End Sub

    Private Sub Btn_hinzufuegen_Click(ByVal sender As Object,
                                      ByVal e As EventArgs) Handles btn_hinzufuegen.Click

        If _pfad = "" Then Exit Sub

        Dim rowNew As New DataGridViewRow
        grd_Daten.Rows.Add(rowNew)
        ' The new row becomes current before the text boxes are filled, because their handlers
        ' write into the current row.
        grd_Daten.CurrentCell = grd_Daten.Rows(grd_Daten.RowCount - 1).Cells(0)
        txt_Pfad.Text = _pfad

        ' Neuen Eintrag an vorhandene Liste anhängen
        Dim tt As String = System.IO.Path.DirectorySeparatorChar
        ' Example: "C:\Docs\Pics" gives intPos 7 and Bez "Pics". No separator (-1) or one at
        ' position 0 gives "NeuBez". A trailing separator, as in "C:\Docs\", gives an empty Bez.
        Dim intPos As Integer = _pfad.LastIndexOf(tt)
        If intPos > 0 And intPos < _pfad.Length Then
            txt_Bez.Text = _pfad.Substring(intPos + 1)
        Else
            txt_Bez.Text = "NeuBez"
        End If
        opt_VerzNo.Checked = True
        ' The handlers are called directly because TextChanged does not fire when a text is
        ' unchanged, and CheckedChanged does not fire when opt_VerzNo was already checked. These
        ' calls make sure the new row gets all three values.
        Txt_Pfad_TextChanged(txt_Pfad, Nothing)
        Txt_Bez_TextChanged(txt_Bez, Nothing)
        Opt_Verz1_CheckedChanged(opt_VerzNo, Nothing)

    End Sub

    Private Sub Txt_Pfad_TextChanged(ByVal sender As Object,
                                     ByVal e As EventArgs) Handles txt_Pfad.TextChanged

        ' Eintrag in Datengrid updaten
        If grd_Daten.RowCount > 0 Then
            Dim rowIDX As Integer = grd_Daten.CurrentRow.Index
            ' Column 2 holds the path. Typing in txt_Pfad updates the current row at once.
            grd_Daten.Rows(rowIDX).Cells(2).Value = sender.text
        End If

    End Sub

    Private Sub Txt_Bez_TextChanged(ByVal sender As Object,
                                    ByVal e As EventArgs) Handles txt_Bez.TextChanged

        ' Eintrag in Datengrid updaten
        If grd_Daten.RowCount > 0 Then
            Dim rowIDX As Integer = grd_Daten.CurrentRow.Index
            ' Column 1 holds the name (Bez).
            grd_Daten.Rows(rowIDX).Cells(1).Value = sender.text
        End If

    End Sub

    Private Sub Grd_Daten_CellClick(ByVal sender As Object,
                                    ByVal e As DataGridViewCellEventArgs) Handles grd_Daten.CellClick

        Dim idxRow As Integer = e.RowIndex
        ' Clicks on the column header report RowIndex -1.
        If idxRow < 0 Then Exit Sub
        ' Setting these controls fires their TextChanged and CheckedChanged handlers, which write
        ' into grd_Daten.CurrentRow.
        txt_Pfad.Text = Convert.ToString(grd_Daten.Rows(idxRow).Cells(2).Value)
        txt_Bez.Text = Convert.ToString(grd_Daten.Rows(idxRow).Cells(1).Value)
        If grd_Daten.Rows(idxRow).Cells(0).Value Is Nothing Then
            opt_VerzNo.Checked = True
        Else
            Select Case grd_Daten.Rows(idxRow).Cells(0).Value.ToString
                Case Is = "Verz.1" : opt_Verz1.Checked = True
                Case Is = "Verz.2" : opt_Verz2.Checked = True
                Case Is = "Verz.3" : opt_Verz3.Checked = True
                ' Any text other than the three known assignments is shown as no assignment.
                Case Else : opt_VerzNo.Checked = True
            End Select
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all four option buttons. Switching options raises the event for both the
    ''' unchecked and the checked button, and only the checked one writes its Tag into column 0.
    ''' </summary>
    Private Sub Opt_Verz1_CheckedChanged(ByVal sender As Object,
                                         ByVal e As EventArgs) Handles opt_VerzNo.CheckedChanged,
                                                                       opt_Verz1.CheckedChanged,
                                                                       opt_Verz2.CheckedChanged,
                                                                       opt_Verz3.CheckedChanged

        ' Eintrag in Datengrid updaten
        If grd_Daten.RowCount > 0 Then
            Dim rowIDX As Integer = grd_Daten.CurrentRow.Index
            Dim strVerz As String = sender.tag
            If sender.checked Then
                grd_Daten.Rows(rowIDX).Cells(0).Value = strVerz
            End If
        End If

    End Sub

    Private Sub Btn_loeschen_Click(ByVal sender As Object,
                                   ByVal e As EventArgs) Handles btn_loeschen.Click

        If grd_Daten.RowCount > 0 Then
            Dim rowIDX As Integer = grd_Daten.CurrentRow.Index
            ' Removes only the grid row. _arrFav keeps the entry until OK rebuilds the list.
            grd_Daten.Rows.RemoveAt(rowIDX)
        End If

    End Sub

    Private Sub Btn_FavAuf_Click(ByVal sender As Object,
                                 ByVal e As EventArgs) Handles btn_FavAuf.Click,
                                                               btn_FavAb.Click

        If grd_Daten.RowCount > 0 Then
            Dim idxSelRow As Integer = grd_Daten.CurrentRow.Index
            ' The direction comes from the button's Name, so any name other than "btn_FavAuf"
            ' moves the row down.
            Dim strTyp As String = sender.name
            Dim idxTarget As Integer = 0

            ' Check move direction
            Select Case strTyp
                Case Is = "btn_FavAuf" ' move up
                    If idxSelRow = 0 Then Exit Sub
                    idxTarget = idxSelRow - 1
                Case Else ' move down
                    If idxSelRow = grd_Daten.RowCount - 1 Then Exit Sub
                    idxTarget = idxSelRow + 1
            End Select

            ' Zeile auf neuen Index kopieren und Zeilen verschieben
            Dim rw As DataGridViewRow = grd_Daten.Rows(idxSelRow)
            ' After RemoveAt the following rows shift up by one. Example, moving row 2 down: it is
            ' removed, old row 3 becomes row 2, and inserting at 3 puts the moved row after it.
            grd_Daten.Rows.RemoveAt(idxSelRow)
            grd_Daten.Rows.Insert(idxTarget, rw)
            ' Keeping the moved row current lets repeated clicks keep moving it.
            grd_Daten.CurrentCell = grd_Daten.Rows(idxTarget).Cells(0)
        End If

    End Sub

    Private Sub Btn_OK_Click(ByVal sender As Object,
                             ByVal e As EventArgs) Handles btn_OK.Click

        ' Auf Verzeichniszuordnungen testen (max 3!)
        Dim idxA As Integer = 0
        Dim idxV As Integer = 0
        Dim idxV1 As Integer = 0
        Dim idxV2 As Integer = 0
        Dim idxV3 As Integer = 0
        Dim strAlert As String = ""
        For idxA = 0 To grd_Daten.RowCount - 1
            ' A Nothing cell compares equal to "" here, so rows without an assignment are not
            ' counted. Assignments other than Verz.1 to Verz.3 count toward idxV only.
            If grd_Daten.Rows(idxA).Cells(0).Value <> "" Then
                idxV += 1
                Select Case grd_Daten.Rows(idxA).Cells(0).Value.ToString
                    Case Is = "Verz.1" : idxV1 += 1
                    Case Is = "Verz.2" : idxV2 += 1
                    Case Is = "Verz.3" : idxV3 += 1
                End Select
            End If
        Next
        ' The total is checked first. For example, four assigned rows are rejected before the
        ' per-directory counts are looked at.
        If idxV > 3 Then
            strAlert = "Es wurden insgesamt " & idxV.ToString & " Verzeichniszuordnungen gefunden." & vbCrLf &
                       "Maximal zulässig sind 3 Zuordnungen." & vbCrLf &
                       vbCrLf &
                       "Bitte korrigieren Sie die Einträge."
            MessageBox.Show(strAlert,
                            "Problem",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            ' Only a successful check sets DialogResult.OK; None keeps the dialog open for
            ' corrections.
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If
        ' The messages add up. Verz.1 used twice and Verz.3 used twice give two lines in one
        ' message.
        If idxV1 > 1 Then
            strAlert = "Verzeichnis 1 wurde " & idxV1.ToString & "x zugeordnet." & vbCrLf
        End If
        If idxV2 > 1 Then
            strAlert &= "Verzeichnis 2 wurde " & idxV2.ToString & "x zugeordnet." & vbCrLf
        End If
        If idxV3 > 1 Then
            strAlert &= "Verzeichnis 3 wurde " & idxV3.ToString & "x zugeordnet." & vbCrLf
        End If
        If strAlert <> "" Then
            strAlert &= vbCrLf &
                        "Ein Verzeichnis darf nur 1x zugeordnet werden." & vbCrLf &
                        vbCrLf &
                        "Bitte korrigieren Sie die Einträge."
            MessageBox.Show(strAlert,
                            "Problem",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If

        ' auf leere Zellen testen
        Dim isEmpty As Boolean = False
        ' The scan stops at the first row whose name or path is empty. strAlert is still "" at
        ' this point, so the message starts with a blank line.
        For idxZ = 0 To grd_Daten.RowCount - 1
            With grd_Daten.Rows(idxZ)
                If .Cells(1).Value = "" Then
                    isEmpty = True
                    Exit For
                End If
                If .Cells(2).Value = "" Then
                    isEmpty = True
                    Exit For
                End If
            End With
        Next
        If isEmpty Then
            strAlert &= vbCrLf &
                        "Für jeden Listeneintrag müssen Bezeichnung" &
                        " und Pfad angegeben werden." & vbCrLf &
                        vbCrLf &
                        "Bitte korrigieren Sie die Einträge."
            MessageBox.Show(strAlert,
                            "Problem",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If

        ' Array zusammenstellen und abspeichern
        _arrFav.Clear()
        Dim strItem As String = ""
        For idxZ = 0 To grd_Daten.RowCount - 1
            With grd_Daten.Rows(idxZ)
                ' Example: a row with no assignment, "Docs" and "C:\Docs" becomes "|Docs|C:\Docs",
                ' which Load splits back into an empty first part.
                If .Cells(0).Value <> "" Then
                    strItem = .Cells(0).Value.ToString & "|"
                Else
                    strItem = "|"
                End If
                strItem &= .Cells(1).Value.ToString & "|"
                strItem &= .Cells(2).Value.ToString
            End With
            _arrFav.Add(strItem)
        Next
        ' For a dialog shown with ShowDialog, setting DialogResult closes it and returns OK to the
        ' caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Btn_Abbrechen_Click(ByVal sender As Object,
                                    ByVal e As EventArgs) Handles btn_Abbrechen.Click
        ' Closing a modal form this way returns Cancel and leaves the caller's list untouched,
        ' whatever was edited in the grid.
        Me.Close()
    End Sub
End Class
