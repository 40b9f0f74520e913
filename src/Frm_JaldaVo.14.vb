' Undo and redo for the screenshot tabs, plus toolbar, tray and image-editing helpers. The `undo`
' and `redo` lists run in parallel with the menus `cnm_Undo` and `cnm_Redo`, and index 0 is the
' entry to replay next. Clicking menu index n replays entries 0..n, moves each record to the front
' of the other list with a new menu item, and then removes the replayed entries from the source
' list and menu. Before an undo overwrites a picture, Redo_Datei_speichern writes it to a temp
' file. Undo_Datei_einlesen loads such a file back into aktPic. UndoRedo_Anzeige must run after
' every change so the buttons match the list contents.
Imports System.IO

Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "Member"

#End Region

    ''' <summary>
    ''' itemNr is the index of the clicked undo menu item, so itemNr + 1 actions are reversed,
    ''' starting with entry 0.
    ''' </summary>
    Private Sub Undo_wiederherstellen(ByVal itemNr As Integer)
        Dim ok(itemNr) As Boolean

        For i As Integer = 0 To itemNr
            ok(i) = True

            ' Index i refers to the same action in both `undo` and `cnm_Undo`, because every
            ' insert and remove in this file is done on both together.
            Dim cls As Cls_undo = CType(undo(i), Cls_undo)
            Dim undoID As Integer = cls.UndoID
            Dim srcName As String = cls.Elementkennung
            Dim tab As TabPage = Nothing
            Dim undoPfad As String = cls.PfadTempUndo
            Dim redoPfad As String = String.Empty
            redoPfad = cls.PfadTempRedo
            Dim regStat As String = cls.RegisterStatus
            Dim grafStat As String = cls.GrafikStatus
            Dim regPfad As String = cls.PfadOri
            Dim index As Integer = 0


            Dim mnu As ToolStripMenuItem

            ' UndoID picks the reversal: 0 rebuilds a tab and loads its file, odd IDs 1 to 17
            ' (plus 2) replace the image in an existing tab, and even IDs 4 to 18 remove the tab.
            Select Case undoID
                Case 0              'Neues Register angelegt
                    ' The tab count is the position after the last tab, so the rebuilt tab is
                    ' appended at the end.
                    Dim ind As Integer = tab_scr.TabPages.Count
                    ' Elementkennung must hold a tab number, otherwise CType throws. If the tab
                    ' cannot be created, the loop stops and only earlier entries are moved to redo.
                    If NeuesRegister(ind, CType(srcName, Integer)) Then
                        ' The tab is found again by its label rather than by ind, so any numbering
                        ' NeuesRegister applies is respected.
                        tab = tab_scr.TabPages.Item(RegisterIndex_aus_Bez(srcName))
                        ok(i) = Redo_Datei_speichern(redoPfad, tab)    'Datei mit aktuellen aktPic.Image für späteres Redo übernehmen
                        ok(i) = Undo_Datei_einlesen(undoPfad, tab)      'Undo Datei einlesen
                        ' regInfo rows 1 to 4 hold graphic status, register status, original path
                        ' and zoom text for the tab's column; the zoom is always reset to "100%".
                        index = RegInfoIndex_Ermitteln(tab)
                        regInfo(1, index) = grafStat
                        regInfo(2, index) = regStat
                        regInfo(3, index) = regPfad
                        regInfo(4, index) = "100%"
                        ' Calling the selection handler directly refreshes the display for this
                        ' tab even if it was already selected.
                        Tab_scr_SelectedIndexChanged(tab, Nothing)
                    Else
                        ' itemNr shrinks to the last finished entry, so the removal loop below
                        ' drops only entries already moved to redo. Example: click index 3 and
                        ' fail at i = 2, then itemNr = 1 and entries 0 and 1 are removed.
                        itemNr = i - 1
                        Exit For
                    End If
                Case 1, 2, 3, 5, 7, 9, 11, 13, 15, 17        'geeignete Grafikinstanzen (1-3,5,7,9,11,13,15,17)
                    tab = tab_scr.TabPages.Item(RegisterIndex_aus_Bez(srcName))
                    ' The tab is made current before aktPic is saved, cleared and reloaded below.
                    Me.tab_scr.SelectedTab = tab
                    ok(i) = Redo_Datei_speichern(redoPfad, tab)    'Datei mit aktuellen aktPic.Image für späteres Redo übernehmen
                    aktPic.Image = Nothing
                    ' In VB, comparing a string with Nothing is also true for an empty string, so
                    ' a record without an undo file takes this branch.
                    If undoPfad = Nothing Then
                        ' Grafikloeschvorgang rueckgaengig
                        aktPic.Width = 30
                        aktPic.Height = 30
                        aktPic.Visible = False
                    Else
                        ok(i) = Undo_Datei_einlesen(undoPfad, tab)      'Undo Datei einlesen
                    End If
                    index = RegInfoIndex_Ermitteln(tab)
                    regInfo(1, index) = grafStat
                    regInfo(2, index) = regStat
                    regInfo(3, index) = regPfad
                    regInfo(4, index) = "100%"
                    ' The tooltip changes only when an original path was recorded; otherwise the
                    ' previous tooltip stays.
                    If regPfad <> String.Empty Then aktReg.ToolTipText = "Dateipfad: " & regPfad
                    Tab_scr_SelectedIndexChanged(tab, Nothing)
                Case 4, 6, 8, 10, 12, 14, 16, 18     'Register löschen (4, 6, 8, 10, 12, 14, 16, 18)
                    tab = tab_scr.TabPages.Item(RegisterIndex_aus_Bez(srcName))
                    Me.tab_scr.SelectedTab = tab
                    ok(i) = Redo_Datei_speichern(redoPfad, tab)    'Datei mit aktuellen aktPic.Image für späteres Redo übernehmen
                    ' The undo stops only when a picture existed and could not be saved. A tab
                    ' without a picture is removed even though no redo file was written.
                    If Not ok(i) AndAlso aktPic.Image IsNot Nothing Then
                        itemNr = i - 1
                        Exit For
                    End If
                    tab_scr.TabPages.Remove(tab)
            End Select

            ' Each reversed entry gets a new redo menu item labelled with its description. Tag "0"
            ' is temporary and is renumbered after the loop.
            mnu = New ToolStripMenuItem With {.Text = cls.Beschreibung}
            cls.PfadTempRedo = redoPfad
            mnu.Tag = "0"
            Me.mnu_BearbWiederholen.ToolTipText = "Wiederholen: " & cls.Beschreibung

            ' When the redo menu already holds maxUndo items, its last item is dropped before the
            ' new one is inserted.
            If Me.cnm_Redo.Items.Count = Me.maxUndo Then
                Me.cnm_Redo.Items.RemoveAt(Me.maxUndo - 1)
            End If
            ' Inserting at 0 reverses the order. Undoing A (index 0) then B (index 1) leaves redo
            ' as [B, A], so the oldest undone action is redone first.
            Me.cnm_Redo.Items.Insert(0, mnu)
            Me.redo.Insert(0, cls)
            AddHandler mnu.MouseHover, AddressOf Cnm_Redo_MouseHover
            AddHandler mnu.Click, AddressOf Cnm_Redo_ItemClicked
        Next i

        '**Bereinigung: Tags neu setzen**
        For i As Integer = Me.cnm_Redo.Items.Count - 1 To 0 Step -1
            ' Tags are reset to each item's current position.
            Me.cnm_Redo.Items.Item(i).Tag = i.ToString
        Next


        ' Removal runs from the highest index down, so the lower indices still to be removed stay
        ' valid. Handlers are detached before each item is dropped.
        For i As Integer = itemNr To 0 Step -1
            Dim mnu_undo As ToolStripMenuItem = CType(Me.cnm_Undo.Items(i), ToolStripMenuItem)
            RemoveHandler mnu_undo.MouseHover, AddressOf Cnm_Undo_MouseHover
            RemoveHandler mnu_undo.Click, AddressOf Cnm_Undo_ItemClicked

            Me.cnm_Undo.Items.RemoveAt(i)
            Me.undo.RemoveAt(i)
        Next


        '**Bereinigung: Tags neu setzen**
        For i As Integer = 0 To Me.cnm_Undo.Items.Count - 1
            Me.cnm_Undo.Items.Item(i).Tag = i.ToString
        Next

        UndoRedo_Anzeige()
    End Sub

#Region "Grafikdateioperationen/Undo"
    ''' <summary>
    ''' Returns True only when the file was read and shown. It returns False for an empty path, a
    ''' cancelled prompt or a read error.
    ''' </summary>
    Private Function Undo_Datei_einlesen(ByVal pfad As String, ByVal tab As TabPage) As Boolean
        Undo_Datei_einlesen = False
        If pfad = Nothing Then Exit Function
        Dim geladen As Boolean = True
        Dim stream As FileStream = Nothing
        Dim img As System.Drawing.Image
        Dim tmp As String = String.Empty

        ' The Finally block restores the cursor, and Exit Function inside the Try (the Cancel
        ' case) still runs it.
        Me.Cursor = Cursors.WaitCursor

        Try
            stream = New FileStream(pfad, FileMode.Open)
            Dim br As New BinaryReader(stream)
            Dim imageBytes As Byte()
            Dim ms As MemoryStream

            ' The whole file is copied into memory and the FileStream is closed. GDI+ needs the
            ' stream behind Image.FromStream to stay open for the image's lifetime, and the
            ' MemoryStream does that while the file handle is released.
            imageBytes = br.ReadBytes(stream.Length)
            ms = New MemoryStream(imageBytes)
            br.Close()

            img = Image.FromStream(ms)      'Datei lesen und Image img zuweisen
            stream.Close()

            ' This prompt appears only if aktPic still holds an image. The image branches of both
            ' replay methods clear aktPic first, so there it does not appear.
            If aktPic.Image IsNot Nothing Then
                'Wenn im regeku aktuell bereits eine Grafik vorhanden ist , dann nachfragen ob ersetzen oder neues Register
                Dim dialog As System.Windows.Forms.DialogResult
                dialog = MessageBox.Show("Im aktuellen Register ist bereits eine Grafik vorhanden." & vbLf & _
                "Soll diese ersetzt werden?" & vbLf & vbLf & _
                "Bei der Festlegung 'Nein' wird die importierte Grafik" & vbLf & _
                "in ein neues Register übernommen.", "Grafik ersetzen?", _
                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                ' Cancel leaves the function value at the False set above, and nothing is loaded.
                If dialog = DialogResult.Cancel Then Exit Function

                If dialog = DialogResult.No Then
                    ' "No" switches to the last tab, and the loaded image is then assigned to
                    ' aktPic below.
                    tab_scr.SelectedIndex = tab_scr.TabCount - 1
                Else
                    tmp = aktReg.Text
                    ' ID 4 records the replaced picture as a new undo entry before it is cleared.
                    Undo_speichern(4, tmp, aktPic.Image)        'Sicherheitskopie des bisherigen Grafikinhalts 
                    aktPic.Image = Nothing                      'vor überschreiben sichern
                End If
            End If

            aktPic.Width = img.Width
            aktPic.Height = img.Height
            aktPic.Visible = True
            aktPnl.Visible = True
            aktPic.Image = img
            aktReg.Tag = GrafikStatus.GEOEFFNET        'wird geoeffnet, kein Schutz notwendig
            ' strDatNamReg takes the path just read, which may be a temp undo or redo file.
            strDatNamReg = pfad

            Menue_Toolbar_GrafikSteuerung(Nothing)

        Catch ex As Exception
            Dim bst As String = String.Empty
            ' VB reports error number 5 for argument exceptions, which Image.FromStream raises for
            ' data it cannot decode.
            If Err.Number = 5 Then      'ungültige Dateinutzung
                bst = "Problem beim Einlesen der Datei." & vbCrLf & vbCrLf & _
                "Dateiformat '" & Path.GetExtension(pfad) & "' kann möglicherweise nicht verarbeitet werden" & vbCrLf & _
                "oder Zugriff verweigert."
            Else
                bst = "Problem beim Einlesen der Datei." & vbCrLf & vbCrLf & _
                "Originalfehlermeldung:" & vbCrLf & ex.Message
            End If
            MessageBox.Show(bst, "Dateiproblem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            geladen = False
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Undo_Datei_einlesen = geladen
    End Function

    ''' <summary>
    ''' With no picture, it exits returning False and leaves pfad unchanged. Otherwise it saves
    ''' aktPic.Image under undoPfad &amp; vtr &amp; prozessID &amp; "_rtmp_" &amp; the three-digit
    ''' redoNr &amp; "_" &amp; the first three characters of the tab text &amp; the format suffix.
    ''' Example: redoNr 7 and tab text "R03 Bild" give "..._rtmp_007_R03" plus the suffix.
    ''' </summary>
    Private Function Redo_Datei_speichern(ByRef pfad As String, ByVal tab As TabPage) As Boolean
        If Me.aktPic.Image Is Nothing Then Exit Function

        Dim img As System.Drawing.Image = aktPic.Image
        ' The counter rises before the attempt, so every call, even one that fails, uses a new
        ' number.
        redoNr += 1
        Try
            Dim fmt As System.Drawing.Imaging.ImageFormat = img.RawFormat
            Dim fmtStr As String = String.Empty
            Dim pfadStr As String = String.Empty
            ' A tab text shorter than three characters makes Substring throw; the Catch shows a
            ' message and the function returns False.
            Dim tabPreStr As String = aktReg.Text.Substring(0, 3)

            Dim cls As New Cls_std
            fmtStr = cls.GrafikFormat_alsKuerzel(fmt, False)
            pfadStr = undoPfad & vtr & prozessID.ToString & "_rtmp_" & redoNr.ToString("000") & "_" & tabPreStr & fmtStr
            ' If the name already exists, it returns True but does not update pfad, so the caller
            ' keeps its earlier path.
            If System.IO.File.Exists(pfadStr) Then
                Return True
            End If

            img.Save(pfadStr)
            pfad = pfadStr
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem beim Speichern der temporären" & vl & "Datei zur Wiederherstellung über Redo" & vl2 & "Originalfehlermeldung:" & _
            vl & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    ''' <summary>
    ''' The status bar shows how many actions a click would undo, which is the hovered index + 1.
    ''' Items above the hovered one are tinted LightBlue and the rest reset, marking the range that
    ''' would be replayed.
    ''' </summary>
    Private Sub Cnm_Undo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim indEin As Integer = Me.cnm_Undo.Items.IndexOf(sender)   '"Start bei 0 Erfassung 1 = indEin + 1
        stb_Allg.Text = (indEin + 1).ToString & " Aktion(en) rückgängig"
        Dim clr_hover As Color = Color.LightBlue
        Dim clr_norm As Color = Me.cnm_Undo.BackColor

        For i As Integer = Me.cnm_Undo.Items.Count - 1 To 0 Step -1
            If i < indEin Then
                Me.cnm_Undo.Items(i).BackColor = clr_hover
            Else
                Me.cnm_Undo.Items(i).BackColor = clr_norm
            End If
        Next

        Dim tasten As New Microsoft.VisualBasic.Devices.Keyboard
        ' Holding Ctrl while hovering shows the stored fields of the hovered undo record.
        If tasten.CtrlKeyDown Then
            Dim cls As Cls_undo = CType(undo(indEin), Cls_undo)
            Dim msg As String = String.Empty
            msg = "undoID: " & CType(cls.UndoID, String) & vl & "Elementkennung: " & cls.Elementkennung & vl & _
                "PfadTempRedo: " & cls.PfadTempRedo & vl & "Reg.Status: " & cls.RegisterStatus & vl & _
                "GrafikStatus: " & cls.GrafikStatus & vl & "PfadOri (fuer wiederherg. Undo-Eintrag): " & cls.PfadTempUndo
            MessageBox.Show(msg, "Inhaltsinfo Undo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Clicking the item at index n undoes n + 1 actions.
    ''' </summary>
    Private Sub Cnm_Undo_ItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim indEin As Integer = Me.cnm_Undo.Items.IndexOf(sender)   '"Start bei 0 Erfassung 1 = indEin + 1
        Undo_wiederherstellen(indEin)
    End Sub

    ''' <summary>
    ''' Each button and menu entry is enabled exactly when its list has at least one item.
    ''' </summary>
    Private Sub UndoRedo_Anzeige()
        'Undo/Redo-Anzeige aktivieren/deaktivieren
        Dim undo_act As Boolean = False
        Dim redo_act As Boolean = False

        If Me.cnm_Undo.Items.Count > 0 Then undo_act = True
        Me.tb_BearbUndo.Enabled = undo_act
        Me.mnu_BearbRueckgaengig.Enabled = undo_act

        If Me.cnm_Redo.Items.Count > 0 Then redo_act = True
        Me.tb_BearbRedo.Enabled = redo_act
        Me.mnu_BearbWiederholen.Enabled = redo_act
    End Sub

    ''' <summary>
    ''' Mirror of Undo_wiederherstellen, working from `redo`. ID 0 removes the tab again, odd IDs
    ''' reload the redo file or blank the tab, and even IDs rebuild the tab. Each replayed record
    ''' returns to the front of `undo`.
    ''' </summary>
    Private Sub Redo_wiederherstellen(ByVal itemNr As Integer)
        Dim ok(itemNr) As Boolean

        For i As Integer = 0 To itemNr
            ok(i) = True

            Dim cls As Cls_undo = CType(redo(i), Cls_undo)
            Dim redoID As Integer = cls.UndoID
            Dim srcName As String = cls.Elementkennung
            Dim tab As TabPage = Nothing
            ' This path was filled in during the earlier undo by Redo_Datei_speichern.
            Dim redoPfad As String = cls.PfadTempRedo
            Dim regStat As String = cls.RegisterStatus
            Dim grafStat As String = cls.GrafikStatus
            Dim regPfad As String = cls.PfadOri
            Dim index As Integer = 0


            Dim mnu As ToolStripMenuItem

            Select Case redoID
                Case 0              'Aktion: Neues Register angelegt, wird wiederhergestellt, nun wieder löschen
                    tab = tab_scr.TabPages.Item(RegisterIndex_aus_Bez(srcName))
                    tab_scr.TabPages.Remove(tab)
                Case 1, 2, 3, 5, 7, 9, 11, 13, 15, 17        'Grafikzustand vor bestimmter Aktion wird wiederhergestellt
                    tab = tab_scr.TabPages.Item(RegisterIndex_aus_Bez(srcName))
                    index = RegInfoIndex_Ermitteln(tab)
                    Me.tab_scr.SelectedTab = tab
                    aktPic.Image = Nothing
                    ' An empty redo path means no picture existed when the undo ran, so the tab is
                    ' blanked. Unlike the undo branch, this also hides aktPnl.
                    If redoPfad = Nothing Then
                        ' Grafikloeschvorgang
                        aktPic.Width = 30
                        aktPic.Height = 30
                        aktPic.Visible = False
                        aktPnl.Visible = False
                    Else
                        ok(i) = Undo_Datei_einlesen(redoPfad, tab)      'aus Redo-Pfad einlesen und anzeigen (neuer Zustand nach Redo)
                    End If
                    regInfo(1, index) = grafStat
                    regInfo(2, index) = regStat
                    regInfo(3, index) = regPfad
                    regInfo(4, index) = "100%"
                    Tab_scr_SelectedIndexChanged(tab, Nothing)
                Case 4, 6, 8, 10, 12, 14, 16, 18     'Register löschen (4, 6, 8, 10, 12, 14, 16, 18)

                    Dim ind As Integer = tab_scr.TabPages.Count
                    ' A tab number that is not numeric makes CType throw here.
                    If NeuesRegister(ind, CType(srcName, Integer)) Then
                        tab = tab_scr.TabPages.Item(RegisterIndex_aus_Bez(srcName))
                        Me.tab_scr.SelectedTab = tab
                        If redoPfad = Nothing Then
                            ' Grafikloeschvorgang
                            aktPic.Width = 30
                            aktPic.Height = 30
                            aktPic.Visible = False
                            aktPnl.Visible = False
                        Else
                            ok(i) = Undo_Datei_einlesen(redoPfad, tab)      'Datei einlesen und anzeigen
                        End If

                        index = RegInfoIndex_Ermitteln(tab)
                        regInfo(1, index) = grafStat
                        regInfo(2, index) = regStat
                        regInfo(3, index) = redoPfad
                        regInfo(4, index) = "100%"
                        Tab_scr_SelectedIndexChanged(tab, Nothing)
                    Else
                        ' As in the undo loop, only entries already moved to undo are removed from
                        ' redo below.
                        itemNr = i - 1
                        Exit For
                    End If
            End Select

            mnu = New ToolStripMenuItem With {.Text = cls.Beschreibung, .Tag = "0"}
            cnm_Undo.Items.Insert(0, mnu)
            undo.Insert(0, cls)
            AddHandler mnu.MouseHover, AddressOf Cnm_Undo_MouseHover
            AddHandler mnu.Click, AddressOf Cnm_Undo_ItemClicked
        Next i

        '**Bereinigung: Undo-Einträge, die über die max. Eintragsanzahl hinausgehen, entfernen**
        For i As Integer = Me.cnm_Undo.Items.Count - 1 To 0 Step -1
            ' The undo list may grow past maxUndo during the loop, so the excess is trimmed from
            ' the end. With maxUndo 10 and 12 items, indices 11 and 10 are removed from both the
            ' menu and the list.
            If i >= maxUndo Then
                Dim mnu_undo As ToolStripMenuItem = CType(Me.cnm_Undo.Items(i), ToolStripMenuItem)
                RemoveHandler mnu_undo.MouseHover, AddressOf Cnm_Undo_MouseHover
                RemoveHandler mnu_undo.Click, AddressOf Cnm_Undo_ItemClicked

                Me.cnm_Undo.Items.RemoveAt(i)
                Me.undo.RemoveAt(i)
            End If
        Next
        '**Bereinigung: Tags neu setzen**
        For i As Integer = 0 To Me.cnm_Undo.Items.Count - 1
            Me.cnm_Undo.Items.Item(i).Tag = CType(i, String)
        Next

        ' Replayed redo entries are removed from highest index to lowest, keeping the menu and
        ' `redo` aligned.
        For i As Integer = itemNr To 0 Step -1
            Dim mnu_redo As ToolStripMenuItem = CType(Me.cnm_Redo.Items(i), ToolStripMenuItem)
            RemoveHandler mnu_redo.MouseHover, AddressOf Cnm_Redo_MouseHover
            RemoveHandler mnu_redo.Click, AddressOf Cnm_Redo_ItemClicked

            Me.cnm_Redo.Items.RemoveAt(i)
            Me.redo.RemoveAt(i)
        Next
        UndoRedo_Anzeige()
    End Sub

    ''' <summary>
    ''' Same range highlighting as the undo hover, without the Ctrl detail dialog.
    ''' </summary>
    Private Sub Cnm_Redo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim indEin As Integer = Me.cnm_Redo.Items.IndexOf(sender)   '"Start bei 0 Erfassung 1 = indEin + 1
        stb_Allg.Text = (indEin + 1).ToString & " Aktion(en) wiederherstellen"
        Dim clr_hover As Color = Color.LightBlue
        Dim clr_norm As Color = Me.cnm_Redo.BackColor

        For i As Integer = Me.cnm_Redo.Items.Count - 1 To 0 Step -1
            If i < indEin Then
                Me.cnm_Redo.Items(i).BackColor = clr_hover
            Else
                Me.cnm_Redo.Items(i).BackColor = clr_norm
            End If
        Next

    End Sub

    Private Sub Cnm_Redo_ItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim indEin As Integer = Me.cnm_Redo.Items.IndexOf(sender)   '"Start bei 0 Erfassung 1 = indEin + 1
        Redo_wiederherstellen(indEin)
    End Sub
#End Region

#Region "ScreenshotRand"
    Private Sub Tb_ScrMagR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrMagR.Click, mnu_ScrMagRand.Click, cnm_MagRand.Click
        'Gleich wie Menü Ausführen > Seitenrand Magnet
        ' The key handler is called directly: Mono's SendKeys hands the key only to the active
        ' window's active control, and with no active window (X11 without window manager) the
        ' key was dropped.
        Frm_JaldaVo_KeyPress(Me, New KeyPressEventArgs("R"c))
    End Sub

    ''' <summary>
    ''' Same direct call as the handler above, with key "E" for the corner magnet.
    ''' </summary>
    Private Sub Tb_ScrMagE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrMagE.Click, mnu_ScrMagEcke.Click, cnm_MagEcke.Click
        Frm_JaldaVo_KeyPress(Me, New KeyPressEventArgs("E"c))
    End Sub
#End Region

    ''' <summary>
    ''' Hides the form and its taskbar button and shows the tray icon `mini`; Mini_Click shows the
    ''' form again.
    ''' </summary>
    Private Sub Mnu_AnsInfobereich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AnsInfobereich.Click, tb_SystemTray.Click
        'Minimiert das Programm
        mini.Text = "JV-Screenshot-Utility. Klicken öffnet Programmfenster"
        mini.Visible = True
        ts_SysTray.Visible = True
        Me.Visible = False
        Me.ShowInTaskbar = False
    End Sub

#Region "Callbacks"
    Private Sub Mini_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mini.Click
        'Callback für das Objekt NotifyIcon.
        Me.Visible = True
        Me.ShowInTaskbar = True
        Me.ts_SysTray.Visible = True
    End Sub

#End Region

    ''' <summary>
    ''' Refresh repaints the panel and its children at once instead of waiting for the next paint
    ''' cycle.
    ''' </summary>
    Private Sub AnzeigeAktualisieren()
        aktPnl.Refresh()
    End Sub

    ''' <summary>
    ''' Returns True only when the dialog ends with OK and its image is taken over. It returns False
    ''' when aktPic is empty or the dialog is cancelled.
    ''' </summary>
    Private Function GrafikUebernahmeNachBearbeitung(ByVal tab As Integer) As Boolean
        'tab: 0 = normal vom Bearbeitungsdlg 1 = nur für Processing gedacht neuer Bereich Paint
        GrafikUebernahmeNachBearbeitung = False
        If aktPic.Image Is Nothing Then Exit Function

        Dim dlg As New frm_grafBearb(aktPic.Image, tab)
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The undo ID depends on the mode: 13 for a normal edit, 15 when tab = 1.
            Dim u_ind As Integer = 13
            If tab = 1 Then u_ind = 15

            ' The undo entry is saved before aktPic is replaced, so undoing restores the image as
            ' it was before editing.
            Undo_speichern(u_ind, aktReg.Text, aktPic.Image)

            aktReg.Tag = GrafikStatus.GEAENDERT

            Dim bmpDia As Bitmap
            ' CType throws if the dialog's image is not a Bitmap; the dialog would then not be
            ' disposed.
            bmpDia = CType(dlg.pic_Ori.Image, Bitmap)
            aktPic.Image = bmpDia
            aktPic.Width = bmpDia.Width
            aktPic.Height = bmpDia.Height

            Menue_Toolbar_GrafikSteuerung(Nothing)
            GrafikUebernahmeNachBearbeitung = True
        End If
        dlg.Dispose()
    End Function

    ''' <summary>
    ''' The returned text has the form "BxH (width/height)", for example "BxH (800/600)" for an 800
    ''' by 600 image. Both values are "-" when aktPic is empty. The check reads aktPic but the
    ''' numbers come from img, so img must not be Nothing whenever aktPic holds a picture.
    ''' </summary>
    Private Function Grafik_BrHo_anzeigen(ByVal img As System.Drawing.Image) As String
        Dim tmp As String = String.Empty
        Dim stbBr As String = "-"
        Dim stbHo As String = "-"

        If aktPic.Image IsNot Nothing Then
            stbBr = img.Width.ToString
            stbHo = img.Height.ToString
        End If


        Return String.Format("BxH ({0}/{1})", stbBr, stbHo)
    End Function

End Class
