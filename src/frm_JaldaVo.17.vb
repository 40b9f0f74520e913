Imports System.IO

Partial Public Class frm_JaldaVo
    Inherits Form

#Region "Attribute"

    'Listen zur Steuerung der Undo/Redo-Funktion
    'maximale Groessze fuer Undo-Liste, auch Redo-Liste

    'GUI-Elemente, die nicht von einer Klasse ermittelt und deshalb zugewiesen werden (in 'registerAuswahlWechseln')

    ''' <summary>
    ''' Applies the undo entries 0 through itemNr in that order and moves each one to the redo list.
    ''' ID 0 recreates a tab, the odd IDs restore the earlier graphic, and the even IDs 4 to 18
    ''' remove the tab.
    ''' </summary>
    Private Sub undo_wiederherstellen(ByVal itemNr As Integer)
        Dim itm As ToolStripMenuItem
        Dim entfpos As Integer
        Dim entfernt(itemNr) As Boolean
        Dim undoObj As cls_undo
        Dim MyUndoId As Integer
        Dim strMyElementKennung As String
        Dim MyNewTab As TabPage = Nothing
        Dim tempRedoPfad As String
        Dim strTempUndoDateiName As String
        Dim MyRegisterStati As String
        Dim MyGrafikStati As String
        Dim sglPfadOriginal As String
        Dim myRegInfoIdx As Integer

        For entfpos = 0 To itemNr
            entfernt(entfpos) = True

            undoObj = undo(entfpos)
            MyUndoId = undoObj.undoID

            ' Elementkennung holen, um nach Existenz zu fragen
            strMyElementKennung = undoObj.Elementkennung
            MyNewTab = Nothing
            strTempUndoDateiName = undoObj.PfadTempUndo
            tempRedoPfad = String.Empty
            tempRedoPfad = undoObj.PfadTempRedo
            MyRegisterStati = undoObj.RegisterStatus
            MyGrafikStati = undoObj.GrafikStatus
            sglPfadOriginal = undoObj.PfadOri
            myRegInfoIdx = 0

            Select Case MyUndoId
                Case 0
                    ' neuer Tab wurde geloescht; beim rueckgaengig machen muss er also wieder angelegt werden
                    'wenn Tab/Register noch nicht existiert -> erstellen
                    Dim newTabIdx As Integer = tab_scr.TabPages.Count
                    ' If the tab cannot be created, the loop ends here, and only the entries already
                    ' processed are moved to the redo list.
                    If neuesRegister(newTabIdx, strMyElementKennung) = False Then itemNr = entfpos - 1 : Exit For
                    'neu erstellten Tab aktivieren, dann Grafik einfuegen

                    MyNewTab = tab_scr.TabPages(registerIndex_aus_Bez(strMyElementKennung))

                    entfernt(entfpos) = redo_Datei_speichern(tempRedoPfad, MyNewTab)

                    entfernt(entfpos) = undo_Datei_einlesen(strTempUndoDateiName, MyNewTab)
                    'Registerinfo setzen
                    myRegInfoIdx = regInfoIndex_Ermitteln(MyNewTab)
                    'Registerstati, Grafikstati und Pfad (von oben) eintragen
                    regInfo(1, myRegInfoIdx) = MyGrafikStati
                    regInfo(2, myRegInfoIdx) = MyRegisterStati
                    regInfo(3, myRegInfoIdx) = sglPfadOriginal
                    ' The image is shown at its own pixel size, so the zoom entry goes back to
                    ' "100%".
                    regInfo(4, myRegInfoIdx) = "100%"

                    'GUI-Anzeige setzen, in diesem Fall alles
                    tab_scr_SelectedIndexChanged(MyNewTab, Nothing)
                Case 1, 2, 3, 5, 7, 9, 11, 13, 15, 17
                    ' wenn Tab nach Position immer noch existiert -> undo Grafikaenderung
                    '  -> Grafik von aktPic temp. sichern, temp. Datei ueber undo_Datei_einlesen laden
                    MyNewTab = tab_scr.TabPages(registerIndex_aus_Bez(strMyElementKennung))
                    ' Setting SelectedTab to the tab that is already selected raises no
                    ' SelectedIndexChanged, which is why the handler is called directly further
                    ' down.
                    tab_scr.SelectedTab = MyNewTab

                    ' The current image has to be written to a redo file before it is cleared or
                    ' replaced; otherwise redo would have nothing to load.
                    entfernt(entfpos) = redo_Datei_speichern(tempRedoPfad, MyNewTab)

                    ' Clearing the image before loading also stops undo_Datei_einlesen from asking
                    ' whether to replace the graphic, because it only asks when aktPic already
                    ' holds an image.
                    aktPic.Image = Nothing
                    If strTempUndoDateiName = Nothing Then
                        ' In VB an empty string also equals Nothing. An entry without an undo file
                        ' stands for a tab with no graphic, shown as a hidden 30x30 box.
                        aktPic.Width = 30
                        aktPic.Height = 30
                        aktPic.Visible = False
                    Else
                        entfernt(entfpos) = undo_Datei_einlesen(strTempUndoDateiName, MyNewTab)
                    End If

                    myRegInfoIdx = regInfoIndex_Ermitteln(MyNewTab)
                    'Registerstati, Grafikstati und Pfad (von oben) eintragen, Pfad nur im Infobereich anzeigen
                    regInfo(1, myRegInfoIdx) = MyGrafikStati
                    regInfo(2, myRegInfoIdx) = MyRegisterStati
                    regInfo(3, myRegInfoIdx) = sglPfadOriginal
                    regInfo(4, myRegInfoIdx) = "100%"
                    If Not sglPfadOriginal = "" Then
                        aktReg.ToolTipText = "Dateipfad: " & sglPfadOriginal
                    End If

                    'GUI-Anzeige setzen, in diesem Fall nichts weiter als BxH, Dateiname, etc. im Infofenster
                    tab_scr_SelectedIndexChanged(MyNewTab, Nothing)


                Case 4, 6, 8, 10, 12, 14, 16, 18
                    ' wenn Tab bzw. oberer/unterer Screen nicht mehr existiert, weil angelegt/loeschen rueckgaengig -> undo einer nicht mehr existierenden Grafik
                    ' temporaer speichern, anschliessend löschen
                    MyNewTab = tab_scr.TabPages(registerIndex_aus_Bez(strMyElementKennung))
                    ' The redo file is saved before Remove so that redo can rebuild this tab from
                    ' it.
                    tab_scr.SelectedTab = MyNewTab
                    entfernt(entfpos) = redo_Datei_speichern(tempRedoPfad, MyNewTab)
                    tab_scr.TabPages.Remove(MyNewTab)
            End Select

            ' Undo/Redokopieren
            itm = New ToolStripMenuItem()
            itm.Text = undoObj.Beschreibung

            ' Pfad in Redo-Liste wird mit dem in der Undoliste erzeugten Datum ueberschrieben
            undoObj.PfadTempRedo = tempRedoPfad

            itm.Tag = "0"
            mnu_BearbWiederholen.ToolTipText = "Wiederholen: " & undoObj.Beschreibung

            ' With maxUndo = 10 and ten menu items, the item at index 9 is dropped before the
            ' insert, so the menu stays at ten. Only the menu is trimmed here.
            If cnm_Redo.Items.Count = maxUndo Then
                cnm_Redo.Items.RemoveAt(maxUndo - 1)
            End If
            ' Each processed entry goes to the front, which reverses the order. Undoing entries
            ' 0..2 leaves the former undo(2) at redo(0). cnm_Redo and redo are inserted at the
            ' same index, and hover and click rely on that alignment.
            cnm_Redo.Items.Insert(0, itm)
            redo.Insert(0, undoObj)
            AddHandler itm.MouseHover, AddressOf cnm_Redo_MouseHover
            AddHandler itm.Click, AddressOf cnm_Redo_ItemClicked
        Next entfpos
        ' in ToolStripMenuItems die neue ID als Tag einsetzen
        For rnr As Integer = cnm_Redo.Items.Count - 1 To 0 Step -1
            ' Inserting at 0 shifts every item, so the tags are rewritten to match their
            ' positions. The "0" set above only holds the place until then.
            cnm_Redo.Items(rnr).Tag = (rnr).ToString
        Next rnr

        ' itemNr-elements from Undo and List and MenuList
        Dim itm2 As ToolStripMenuItem
        ' Entries are removed from the highest index down, so the lower indices still to be
        ' removed keep pointing at the right entries.
        For entfpos = itemNr To 0 Step -1
            itm2 = CType(cnm_Undo.Items(entfpos), ToolStripMenuItem)
            RemoveHandler itm2.MouseHover, AddressOf cnm_Undo_MouseHover
            RemoveHandler itm2.Click, AddressOf cnm_Undo_ItemClicked
            cnm_Undo.Items.RemoveAt(entfpos)
            undo.RemoveAt(entfpos)
        Next entfpos

        ' in MenuList Items die neue ID als Tag einsetzen
        For i As Integer = 0 To cnm_Undo.Items.Count - 1
            cnm_Undo.Items(i).Tag = i.ToString
        Next i

        ' visuelles ToolBar-Feedback des Menuepunktes und der Toolbar (Enable/Disable)
        undoRedo_Anzeige()
    End Sub

    Private Function undo_Datei_einlesen(ByVal pfad As String, ByVal tab As TabPage) As Boolean
        Dim gelesen As Boolean = True 'Return-Var.
        ' "" also counts as Nothing here, so the function returns False without showing the wait
        ' cursor.
        If pfad = Nothing Then Exit Function
        'dateiinhalt einlesen und in temporaere variable schreiben
        Dim gebrauchtRetArray As FileStream = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            gebrauchtRetArray = New FileStream(pfad, FileMode.Open)
            Dim br As New BinaryReader(gebrauchtRetArray)
            ' The whole file is read into a MemoryStream so the FileStream can be closed right
            ' away. GDI+ needs the source stream for as long as the image lives, so loading
            ' straight from the file would keep the temp file locked.
            Dim msrgNd As New System.IO.MemoryStream(br.ReadBytes(CInt(gebrauchtRetArray.Length)))
            br.Close()
            Dim ladeElement As Image = Image.FromStream(msrgNd)
            gebrauchtRetArray.Close()
            ' Datei konnte geoeffnet werden
            'Prüfen ob bereits ein Bild angezeigt wird
            If Not aktPic.Image Is Nothing Then 'Es ist bereits ein Bild geöffnet
                Dim antwort As DialogResult
                Dim abfragetext As String = "Im aktuellen Register ist bereits eine Grafik vorhanden." & vbLf _
                & "Soll diese ersetzt werden?" & vbLf & vbLf _
                & "Bei der Festlegung 'Nein' wird die importierte Grafik" & vbLf _
                & "in ein neues Register übernommen."
                antwort = MessageBox.Show(abfragetext, "Grafik ersetzen?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If antwort = Windows.Forms.DialogResult.Cancel Then 'Abbruch -> Programm wieder verlassen
                    ' Returning inside Try still runs Finally, so the cursor is reset.
                    Return False
                ElseIf antwort = Windows.Forms.DialogResult.No Then 'neuen Tab aufmachen
                    ' No does not create a tab; it selects the last existing one. The image is
                    ' then loaded into whatever aktPic refers to after that selection.
                    Dim zielReg As Integer = tab_scr.TabCount - 1 'Anzahl aller Register -1 (da wir mit 0 beginnen)
                    tab_scr.SelectedIndex = zielReg 'Das neue Register anzeigen
                Else 'ersetzen -> vorher Sicherung der alten Grafik
                    Dim RegTxt As String = aktReg.Text
                    ' Tag 4 records the old graphic before it is cleared, so the replacement can
                    ' itself be undone.
                    undo_speichern(4, RegTxt, aktPic.Image) 'TAG4 Grafik ersetzen
                    aktPic.Image = Nothing ' aktTab wird dann etwas weiter unten gesetzt
                End If
            End If
            aktPic.Width = ladeElement.Width
            aktPic.Height = ladeElement.Height
            aktPic.Visible = True
            aktPnl.Visible = True
            aktPic.Image = ladeElement
            aktReg.Tag = GrafikStatus.GEOEFFNET
            'Datei-Info merken für Sichern
            strDatNamReg = pfad
            'Menuepunkte aktualisieren
            Menue_Toolbar_GrafikSteuerung(Nothing)
        Catch exfa As Exception
            Dim meldung As String = ""

            If Err.Number = 5 Then 'Falsches Format
                meldung = "Problem beim Einlesen der Datei." & vbCrLf & vbCrLf _
                & "Dateiformat '" & System.IO.Path.GetExtension(pfad) & "' kann möglicherweise nicht verarbeitet werden" & vbCrLf _
                & "oder Zugriff verweigert."
            Else 'anderer Fehler -> Fehlermeldung anzeigen
                meldung = "Problem beim Einlesen der Datei." & vbCrLf & vbCrLf _
                & "Originalfehlermeldung:" & vbCrLf & exfa.Message
            End If
            MessageBox.Show(meldung, "Dateiproblem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            gelesen = False
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return gelesen
    End Function

    Private Function redo_Datei_speichern(ByRef pfad As String, ByVal tab As TabPage) As Boolean
        ' pfad is ByRef. The caller's variable gets the new file name only after a successful
        ' save. With no image, or when the file already exists, it keeps its incoming value.
        Dim rdGespeichert As Boolean ' Rueckgabewert
        'Pruefen,ob ein Bild zum Sichern besteht
        If Not (aktPic.Image Is Nothing) Then
            Dim geladeneGrafik As System.Drawing.Image
            geladeneGrafik = aktPic.Image
            ' redoNr is raised before saving, so every call uses a new number even when the save
            ' fails. "000" pads to three digits: 7 gives "007", and values above 999 keep all
            ' their digits.
            redoNr += 1 ' Der in 'redoNr' enthaltene Wert wird im Dateinamen verwendet, neuen Grafikwert vorbereiten

            Try
                Dim imgFormat As System.Drawing.Imaging.ImageFormat = geladeneGrafik.RawFormat
                Dim RegDateikuerzel As String = String.Empty
                Dim aktDatNamRedo As String = String.Empty
                ' A tab text shorter than three characters throws here. The Catch then shows the
                ' message, and no file or path is written.
                RegDateikuerzel = aktReg.Text.Substring(0, 3)
                Dim cls_sf As New cls_std
                ' With prozessID 4711, redoNr 7 and tab text "Bild 2", the name is
                ' 4711_rtmp_007_Bil followed by the extension from grafikFormat_alsKuerzel.
                Dim DateiEndung As String = cls_sf.grafikFormat_alsKuerzel(imgFormat, False)
                ' Sicherungs-Dateiname: ProzessID + _rtmp_ + RedoNr + _ + Registerkuerzel + Endung
                aktDatNamRedo = undoPfad & vtr & prozessID.ToString & "_rtmp_" & redoNr.ToString("000") & "_" & RegDateikuerzel & DateiEndung

                ' existiert die Datei bereits: nicht erneut speichern
                If IO.File.Exists(aktDatNamRedo) Then Return True
                ' This line is reached only when no file of that name exists. An existing file is
                ' kept as it is.
                geladeneGrafik.Save(aktDatNamRedo)
                'Nach Speichern, den Pfad/Dateinamen setzen, da er später für Undo-Info wieder benötigt wird
                pfad = aktDatNamRedo
                rdGespeichert = True
            Catch ex_gsp As Exception
                MessageBox.Show("Problem beim Speichern der temporären" & vl & "Datei zur Wiederherstellung über Redo" & vl2 & "Originalfehlermeldung:" & vl & ex_gsp.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
        Return rdGespeichert
    End Function


#End Region
#Region "Funk-Publ.:Rueckgängig,Wiederholen, Sendkeys"

    Private Sub cnm_Undo_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hovering index n means n+1 actions, for example index 2 gives "3 Aktion(en)". The items
        ' above the hovered one are tinted to show what would be undone along with it.
        Dim minue As Integer = cnm_Undo.Items.IndexOf(CType(sender, ToolStripItem))
        stb_Allg.Text = (minue + 1).ToString & " Aktion(en) rückgängig"
        ' farbliche Hervorhebung der ContextMenu-Anzeige
        Dim c1 As Color = Color.LightBlue
        Dim c2 As Color = cnm_Undo.BackColor
        For i As Integer = cnm_Undo.Items.Count - 1 To 0 Step -1
            If i < minue Then
                cnm_Undo.Items(i).BackColor = c1
            Else
                cnm_Undo.Items(i).BackColor = c2
            End If
        Next i
        ' bei gedrückter 'Strg'-Taste die Inhaltsinfo zu Element der cnm_Undo anzeigen:
        ' undoID, Elementkennung, PfadTempRedo, Registerstatus, Grafikstatus, PfadTempUndo
        Dim kbd As New Microsoft.VisualBasic.Devices.Keyboard
        If kbd.CtrlKeyDown Then
            ' This uses the menu position as the index into undo, so both lists must stay aligned.
            Dim undoObjekt As cls_undo = CType(undo(minue), cls_undo)
            Dim anzeige1 As String = String.Empty
            anzeige1 = "undoID: " & undoObjekt.undoID & vl & _
                        "Elementkennung: " & undoObjekt.Elementkennung & vl & _
                        "PfadTempRedo: " & undoObjekt.PfadTempRedo & vl & _
                        "Reg.Status: " & undoObjekt.RegisterStatus & vl & _
                        "GrafikStatus: " & undoObjekt.GrafikStatus & vl & _
                        "PfadOri (fuer wiederherg. Undo-Eintrag): " & undoObjekt.PfadTempUndo

            MessageBox.Show(anzeige1, "Inhaltsinfo Undo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub cnm_Undo_ItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ID eines in der 'Undo'-cnm_Undo angeklickten Eintrages holen und damit über undo_wiederherstellen
        Dim Undo0Redo1 As Integer = cnm_Undo.Items.IndexOf(CType(sender, ToolStripItem))
        undo_wiederherstellen(Undo0Redo1)
    End Sub
#End Region
#Region "undoRedo_Anzeige"
    Private Sub undoRedo_Anzeige()
        ' visuelles ToolBar-Feedback des Menuepunktes und der Toolbar
        ' in der toolbar Undo-Position anzeigen bei Liste >0
        Dim aktivUndo As Boolean = False
        Dim aktivRedo As Boolean = False
        If cnm_Undo.Items.Count > 0 Then aktivUndo = True
        ' The enabled state follows the menu item counts, not the undo and redo ArrayLists.
        tb_BearbUndo.Enabled = aktivUndo
        mnu_BearbRueckgaengig.Enabled = aktivUndo
        ' in der toolbar Redo-Position anzeigen bei Liste >0
        If cnm_Redo.Items.Count > 0 Then aktivRedo = True
        tb_BearbRedo.Enabled = aktivRedo
        mnu_BearbWiederholen.Enabled = aktivRedo
    End Sub
#End Region
#Region "Procs"

    ''' <summary>
    ''' This is the counterpart of undo_wiederherstellen. ID 0 removes the tab again, the odd IDs
    ''' load the graphic from the redo file, and the even IDs rebuild the tab.
    ''' </summary>
    Private Sub redo_wiederherstellen(ByVal itemNr As Integer)
        Dim itm As ToolStripMenuItem
        Dim entfpos As Integer
        Dim entfernt(itemNr) As Boolean
        Dim undoObj As cls_undo
        Dim myRedoId As Integer
        Dim strMyElementKennung As String
        Dim MyNewTab As TabPage
        Dim tempRedoPfad As String
        Dim MyRegisterStati As String
        Dim MyGrafikStati As String
        Dim sglPfadOriginal As String
        Dim myRegInfoIdx As Integer


        For entfpos = 0 To itemNr
            entfernt(entfpos) = True
            undoObj = CType(redo(entfpos), cls_undo)
            myRedoId = undoObj.undoID
            strMyElementKennung = undoObj.Elementkennung
            MyNewTab = Nothing
            tempRedoPfad = undoObj.PfadTempRedo
            MyRegisterStati = undoObj.RegisterStatus
            MyGrafikStati = undoObj.GrafikStatus
            sglPfadOriginal = undoObj.PfadOri
            myRegInfoIdx = 0

            Select Case myRedoId
                Case 0
                    ' neuer Tab wurde angelegt; Redo muss mit loeschen wiederherstellen
                    MyNewTab = CType(tab_scr.TabPages(registerIndex_aus_Bez(strMyElementKennung)), TabPage)
                    tab_scr.TabPages.Remove(MyNewTab)
                Case 1, 2, 3, 5, 7, 9, 11, 13, 15, 17
                    ' Grafik wurde gewechselt; Einlesen der ersetzenden Datei aus pfad, ggf. Registerinfo setzen
                    ' wenn Tab/Register existiert -> Grafik ersetzen
                    MyNewTab = CType(tab_scr.TabPages(registerIndex_aus_Bez(strMyElementKennung)), TabPage)
                    myRegInfoIdx = regInfoIndex_Ermitteln(MyNewTab)
                    tab_scr.SelectedTab = MyNewTab
                    aktPic.Image = Nothing
                    ' An empty redo path means the state being restored had no graphic.
                    If tempRedoPfad = Nothing Then 'wenn kein Redo-Pfad gesetzt wurde: leeren Bereich anzeigen
                        aktPic.Width = 30
                        aktPic.Height = 30
                        aktPic.Visible = False
                        aktPnl.Visible = False
                    Else
                        entfernt(entfpos) = undo_Datei_einlesen(tempRedoPfad, MyNewTab)
                    End If
                    'Registerstati, Grafikstati und Pfad (von oben) eintragen, Pfad nur im Infobereich anzeigen
                    regInfo(1, myRegInfoIdx) = MyGrafikStati
                    regInfo(2, myRegInfoIdx) = MyRegisterStati
                    regInfo(3, myRegInfoIdx) = sglPfadOriginal
                    regInfo(4, myRegInfoIdx) = "100%"
                    'GUI-Anzeige setzen, in diesem Fall nichts weiter als BxH, Dateiname, etc. im Infofenster
                    tab_scr_SelectedIndexChanged(MyNewTab, Nothing)


                Case 4, 6, 8, 10, 12, 14, 16, 18
                    ' Tab neu anlegen und Grafik aus der Redo-Datei laden
                    Dim newTabIdx As Integer = tab_scr.TabPages.Count
                    If neuesRegister(newTabIdx, strMyElementKennung) = False Then itemNr = entfpos - 1 : Exit For
                    'neu erstellten Tab aktivieren, dann Bild laden
                    MyNewTab = CType(tab_scr.TabPages(registerIndex_aus_Bez(strMyElementKennung)), TabPage)
                    tab_scr.SelectedTab = MyNewTab
                    If tempRedoPfad = Nothing Then 'wenn kein Redo-Pfad vorhanden: leeren Bereich anzeigen
                        aktPic.Width = 30
                        aktPic.Height = 30
                        aktPic.Visible = False
                        aktPnl.Visible = False
                    Else
                        entfernt(entfpos) = undo_Datei_einlesen(tempRedoPfad, MyNewTab)
                    End If
                    'Registerstati, Grafikstati und Pfad (von oben) eintragen
                    myRegInfoIdx = regInfoIndex_Ermitteln(MyNewTab)
                    regInfo(1, myRegInfoIdx) = MyGrafikStati
                    regInfo(2, myRegInfoIdx) = MyRegisterStati
                    regInfo(3, myRegInfoIdx) = tempRedoPfad
                    regInfo(4, myRegInfoIdx) = "100%"
                    'GUI-Anzeige setzen, in diesem Fall alles
                    tab_scr_SelectedIndexChanged(MyNewTab, Nothing)
            End Select
            itm = New ToolStripMenuItem()
            itm.Text = undoObj.Beschreibung
            itm.Tag = "0"

            cnm_Undo.Items.Insert(0, itm)
            ' As in undo, the entries land in reverse order, so the last one redone is the first
            ' one offered for undo.
            undo.Insert(0, undoObj)
            AddHandler itm.MouseHover, AddressOf cnm_Undo_MouseHover
            AddHandler itm.Click, AddressOf cnm_Undo_ItemClicked
        Next entfpos

        ' items aus Undo und Liste und MenuList
        Dim itm2 As ToolStripMenuItem
        For entfpos = cnm_Undo.Items.Count - 1 To 0 Step -1
            If entfpos >= maxUndo Then
                itm2 = CType(cnm_Undo.Items(entfpos), ToolStripMenuItem)
                RemoveHandler itm2.MouseHover, AddressOf cnm_Undo_MouseHover
                RemoveHandler itm2.Click, AddressOf cnm_Undo_ItemClicked
                cnm_Undo.Items.RemoveAt(entfpos)
                undo.RemoveAt(entfpos)
            End If
        Next entfpos

        ' Label zur Identifizierung neu mit Inhalt versehen
        For i As Integer = 0 To cnm_Undo.Items.Count - 1
            cnm_Undo.Items(i).Tag = CStr(i)
        Next i

        ' Eintrag aus Redo-Liste entfernen, nachdem er rueckgaeingig gemacht wurde
        Dim itm3 As ToolStripMenuItem
        ' Removal runs in descending order so the lower indices stay valid.
        For entfpos = itemNr To 0 Step -1
            itm3 = CType(cnm_Redo.Items(entfpos), ToolStripMenuItem)
            RemoveHandler itm3.MouseHover, AddressOf cnm_Redo_MouseHover
            RemoveHandler itm3.Click, AddressOf cnm_Redo_ItemClicked
            cnm_Redo.Items.RemoveAt(entfpos)
            redo.RemoveAt(entfpos)
        Next entfpos

        ' visuelles ToolBar-Feedback des Menuepunktes und der Toolbar (Enable/Disable)
        undoRedo_Anzeige()
    End Sub

    Private Sub cnm_Redo_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' farbliche Hervorhebung der ContextMenu-Anzeige
        Dim redoEintragsIndex As Integer = cnm_Redo.Items.IndexOf(CType(sender, ToolStripItem))
        stb_Allg.Text = (redoEintragsIndex + 1).ToString & " Aktion(en) wiederherstellen"
        Dim c1 As Color = Color.LightBlue
        Dim c2 As Color = cnm_Redo.BackColor
        For i As Integer = cnm_Redo.Items.Count - 1 To 0 Step -1
            If i < redoEintragsIndex Then
                cnm_Redo.Items(i).BackColor = c1
            Else
                cnm_Redo.Items(i).BackColor = c2
            End If
        Next i
    End Sub

    Private Sub cnm_Redo_ItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ID eines in der 'Redo'-cnm_Redo angeklickten Eintrages holen und damit über redo_wiederherstellen
        Dim Undo0Redo1 As Integer = cnm_Redo.Items.IndexOf(CType(sender, ToolStripItem))
        redo_wiederherstellen(Undo0Redo1)
    End Sub

    'https://msdn.microsoft.com/en-us/library/system.windows.forms.sendkeys.send%28v=vs.110%29.aspx -> leider ausserhalb-Panel-Selection nicht funktionsfaehig
    Private Sub tb_ScrMagR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrMagR.Click, mnu_ScrMagRand.Click, cnm_MagRand.Click
        ' This simulates the R key so the same path as the keyboard shortcut runs. The key goes to
        ' whichever control has focus.
        System.Windows.Forms.SendKeys.Send("R")
    End Sub

    Private Sub tb_ScrMagE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrMagE.Click, mnu_ScrMagEcke.Click, cnm_MagEcke.Click
        System.Windows.Forms.SendKeys.Send("E")
    End Sub

#End Region
#Region "Natives Kopieren/Einfügen..."

    Private Sub mnu_AnsInfobereich_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_AnsInfobereich.Click, tb_SystemTray.Click
        mini.Text = "CYRENO-Screenshot-Utility. Klicken öffnet Programmfenster"
        mini.Visible = True
        ts_SysTray.Visible = True
        ' Once the form and its taskbar button are hidden, the notification icon is the way back,
        ' through mini_Click.
        Me.Visible = False
        ShowInTaskbar = False
    End Sub

    Private Sub mini_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mini.Click
        Me.Visible = True
        ShowInTaskbar = True
        ' mini stays visible after restoring, because nothing hides it here.
        ts_SysTray.Visible = True
    End Sub
#End Region
#Region "Grafikhandling"
    ' aktuelles Panel neu zeichnen
    Private Sub anzeigeAktualisieren()
        aktPnl.Refresh()
    End Sub
    Private Function grafikUebernahmeNachBearbeitung(ByVal tab As Integer) As Boolean
        Dim bearbeitungsErfolgt As Boolean = False
        ' With no image there is nothing to edit, and the function returns False.
        If aktPic.Image Is Nothing Then Exit Function
        Dim sichBearb As New frm_grafBearb(aktPic.Image, tab)
        Dim res As DialogResult = sichBearb.ShowDialog ' bei OK übernehmen; bei Cancel 'discard' (nichts)
        If res = DialogResult.OK Then
            'Undo-Sicherungs-Eintrag: '(13) KREAGRAF / (15) BRIGHTGRAF
            Dim undoTag% = 13
            If tab = 1 Then undoTag% = 15
            Dim bearbRegTxt As String = aktReg.Text
            ' This is stored before aktPic.Image is replaced, so the undo entry keeps the graphic
            ' as it was before the edit.
            undo_speichern(undoTag%, bearbRegTxt, aktPic.Image)        'TAG13/15 Bearbeitung der Grafik : Grafik mit Zustand vor Veraenderung speichern
            'wenn Datei geladen, setzen wir Status auf geändert
            aktReg.Tag = GrafikStatus.GEAENDERT
            Dim cml As Bitmap
            cml = sichBearb.pic_Ori.Image
            ' Bitmap in Hauptscreen abbilden
            aktPic.Image = cml
            aktPic.Width = cml.Width
            aktPic.Height = cml.Height
            'Menuepunkte aktualisieren (wg. Undo Redo)
            Menue_Toolbar_GrafikSteuerung(Nothing)
            bearbeitungsErfolgt = True
        End If
        sichBearb.Dispose()
        Return bearbeitungsErfolgt
    End Function

    ' übergebene Grafik wird in der Titelleiste ihrer Größe nach angezeigt
    Private Function grafik_BrHo_anzeigen(ByVal img As Image) As String
        Dim anzeigeTxt As String = "" ' Klammern () zeigen die Screengröße an ''BxH (800/600)'
        Dim kreaTxtBr As String = "-"
        Dim kreaTxtHo As String = "-"
        ' This tests aktPic.Image, not img. An 800x600 image gives "BxH (800/600)", and no image
        ' gives "BxH (-/-)".
        If aktPic.Image Is Nothing Then
        Else
            kreaTxtBr = img.Width.ToString
            kreaTxtHo = img.Height.ToString
        End If
        anzeigeTxt = String.Format("BxH ({0}/{1})", kreaTxtBr, kreaTxtHo)
        Return anzeigeTxt
    End Function
#End Region
End Class
