Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Collections.Concurrent
Imports System.Drawing.Imaging
Imports BetterImageProcessorQuantization
Imports System.Media
Imports System.IO

Partial Public Class Frm_JaldaVo
    Inherits Form

#Region "Module-/Formweite Variablen deklarieren"
    ' Klasse zur Programmeinstellung
    ' Einstellungen

#End Region

#Region "Register-Objekt durch Doppelklick erzeugen ODER bei angeklickter RahmenBtn"
    ''' <summary>
    ''' Runs after a tab becomes selected. It loads the tab's panel and picture, syncs the frame
    ''' button, enables the image commands and restores the stored zoom.
    ''' </summary>
    Private Sub Tab_scr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tab_scr.SelectedIndexChanged
        ' SUB 10: wird immer dann aufgerufen, wenn in tab_scr ein neues Register angewählt wird

        ' Variablen deklarieren und belegen -----------------------------------------
        ' Index von aktReg ermitteln
        Dim regIndex As Int32

        ' Register, zu dem gewechselt wird, dem Drop-Objekt zuordnen
        aktReg = tab_scr.SelectedTab

        ' falls Register mit Panel o. Picture besetzt ist
        ' aktuelles Register neu instantiieren
        If aktReg.Controls.Count > 0 Then
            ' This relies on the nesting built by NeuesRegister: the panel at Controls(0) and the
            ' PixelBox at the panel's Controls(0). Tabs without controls skip this whole block.
            aktPnl = aktReg.Controls.Item(0)
            aktPic = aktPnl.Controls.Item(0)
            Pnl_pic_Resize(aktPnl, Nothing)

            ' wenn neuem aktReg und aktRhmReg zugeordnet -> rbObjRhm setzen
            ' Wenn altes aktReg Rahmen zugeordnet war oder neues aktReg (noch) keinen Rahmen
            ' besitzt, dann kommt rbObjRhm "false" rein ---------------------------------------
            Dim sp = aktReg.Text
            ' "[...]" marks a tab. The mark is stripped so the label can be compared with
            ' aktRhmReg.
            If sp.StartsWith("[") Then sp = sp.Substring(1, sp.Length - 2)       ' falls geöffnetes Register in Ref- und Akt-Reg "[]" haben
            ' Tab labels are three-digit numbers from NeuesRegister, so cutting to three
            ' characters drops the undo "*": "007*" becomes "007". Brackets are removed first, so
            ' "[007*]" also ends as "007".
            If sp.EndsWith("*") Then sp = sp.Substring(0, 3)                    ' falls Register auf undo Bezug nimmt
            If sp = aktRhmReg Then
                ' wenn Register Rahmen zugeordnet ist UND Picture <> Nothing -> Radiobutton-Wert auf "True" setzen
                If Not aktPic Is Nothing Then
                    objRb.Status = 2
                    objRb.ID = 1
                    boolRb = True                   ' Hinweis an Sub Undo_ausführen(), dass hier nix zu tun ist
                    tb_ScrRbRhm.Checked = True
                Else
                    tb_ScrRbRhm.Checked = False
                End If
            Else
                tb_ScrRbRhm.Checked = False
            End If

            ' Rahmenstatus festlegen
            Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)

            Dim tagSt As Boolean = True                     ' Status der Toolbarbuttons
            ' Without an image, every save, transform, print and fit-zoom command below is
            ' disabled.
            If aktPic.Image Is Nothing Then tagSt = False

            ' Toolbar und Menüeinträge aktivieren/sperren
            tb_DatSpeich.Enabled = tagSt
            mnu_DatSpeich.Enabled = tagSt
            tb_DatSpeichUnt.Enabled = tagSt
            mnu_DatSpeichUnt.Enabled = tagSt
            tb_DatSpeichAlle.Enabled = tagSt
            mnu_DatSpeichAlle.Enabled = tagSt
            tb_GrafRot.Enabled = tagSt
            tb_GrafSkal.Enabled = tagSt
            mnu_GrafRot.Enabled = tagSt
            mnu_GrafSkal.Enabled = tagSt
            tb_DatDruck.Enabled = tagSt
            tb_DatSeiteVorsch.Enabled = tagSt
            mnu_DatDruck.Enabled = tagSt
            mnu_DatSeiteVorsch.Enabled = tagSt

            tb_ScrZoomOptAkt.Enabled = tagSt
            mnu_ScrZEinpAkt.Enabled = tagSt
            cnm_ZEinpAkt.Enabled = tagSt

            ' Menüeinträge "Grafik in Register '...' löschen" und "Register entfernen" setzen
            ' Falls erstes Register, dann "Register löschen"
            regIndex = RegInfoIndex_Ermitteln(aktReg)
            mnu_DatLoeschGraf.Text = "Grafik in Register '" & aktReg.Text & "' löschen"
            mnu_DatLoeschGraf.Enabled = tagSt

            ' The first register can never be deleted; only its image can be removed.
            If regIndex = 0 Then
                mnu_DatLoeschReg.Text = "Register löschen"
                mnu_DatLoeschReg.Enabled = False
            Else
                mnu_DatLoeschReg.Text = "Register '" & aktReg.Text & "' inkl. Grafik löschen"
                mnu_DatLoeschReg.Enabled = tagSt
            End If
            ' A TabCount of 2 means one register plus the trailing new-register tab. Only when
            ' that lone first register holds no image is "delete all" disabled.
            If regIndex = 0 And tab_scr.TabCount = 2 And Not tagSt Then
                mnu_DatLoeschAlle.Enabled = False
            Else
                mnu_DatLoeschAlle.Enabled = True
            End If

            ' UIGrenzen der neuen Grafik einstellen
            Dim sp2 As String = regInfo(4, regIndex)
            ' The stored value is the zoom combo text saved when a tab is left. Its last character
            ' is dropped before parsing, so "150%" gives 150. An unset entry skips the zoom and
            ' size update.
            If sp2 <> Nothing Then
                ' Zoomstufe einstellen
                Dim zoomInd As Int32 = CInt(sp2.Substring(0, sp2.Length - 1))
                ZoomEinstellen(zoomInd)
                ' Bildgröße ermitteln und anzeigen
                stb_InfoGr.Text = Grafik_BrHo_anzeigen(aktPic.Image)
                ' Registerstatus testen und ggf. korrigieren
                If aktPic.Image Is Nothing Then
                    If aktReg.Text.StartsWith("[") Then aktReg.Text = aktReg.Text.Substring(1, aktReg.Text.Length - 2)
                Else
                    If Not aktReg.Text.StartsWith("[") Then aktReg.Text = "[" & aktReg.Text & "]"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before a tab change. The modifier keys decide whether the click marks, unmarks, creates
    ''' a register or just switches.
    ''' </summary>
    Private Sub Tab_scr_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tab_scr.Selecting
        ' SUB 11: wird beim Anklicken von Registern ausgeführt

        ' auf mögliche Statusauslöser prüfen -----------------------------------------
        Dim indGo As Int32 = RegisterIndex_aus_Bez(aktReg.Text)                 ' bisher. Register-Index ermitteln
        ' alle möglichen Statusauslöser für diese Sub testen -------------------------
        Dim anzTabs As Int32 = tab_scr.TabPages.Count
        ' 1. [Register wird durch Anklicken geöffnet/geschlossen]
        If indGo <> e.TabPageIndex And (Control.ModifierKeys = Keys.Control Or Control.ModifierKeys = Keys.ControlKey) Then
            ' Prüfen, ob Register geöffnet/geschlossen werden soll
            If e.TabPageIndex = anzTabs - 1 Then e.Cancel = True : Exit Sub
            Dim sp As TabPage
            sp = tab_scr.TabPages(e.TabPageIndex)       ' Indizierung beginnt bei 0
            If sp.Controls.Count > 0 Then               ' Register ist Bildfenster zugeordnet
                Dim spP As Panel = sp.Controls.Item(0)
                Dim pB As PixelBox = spP.Controls.Item(0)
                If Not pB.Image Is Nothing Then         ' Bildfenster enthält Grafik
                    Dim spS As String = sp.Text
                    If spS.StartsWith("[") Then         ' Wenn geöffnet -> Schließen
                        spS = spS.Substring(1, spS.Length - 2)
                        sp.Text = spS                   ' Registerstatus setzen: geschlossen
                        e.Cancel = True                 ' nichts unternehmen
                        Exit Sub
                    End If
                End If
            Else
                ' A tab without a panel ends the handler here, before the zoom is stored.
                Exit Sub
            End If
        End If

        ' 2. Sonstige Statusauslöser (im aktuell angeklickten und nicht im immer noch aktiven Register, s.o.)
        regInfo(4, indGo) = tb_ScrZoomWert.Text           ' aktuelle Zoomstufe dem OH.RG zuordnen
        Dim spTxtReg As String = String.Empty           ' allg. Variable definieren
        aktReg = e.TabPage                             ' neues dropZiel festlegen
        Dim indStay As Int32 = RegInfoIndex_Ermitteln(aktReg)       ' aktuellen Register-Index ermitteln

        ' 2 a: [Neues registerObjekt bzw. Schließen wird durch Anklicken eines TabControls bewirkt]
        If e.TabPageIndex = anzTabs - 1 Then
            ' neues Register anlegen
            ' nach alten Toolbarbuttons prüfen -----------------------------------------
            ' 1. SHIFT-Taste -> bisheriges Register durch Anklicken des neuen Registers schließen
            If Control.ModifierKeys = Keys.Shift Or Control.ModifierKeys = Keys.ShiftKey _
                Or Control.ModifierKeys = Keys.Control Or Control.ModifierKeys = Keys.ControlKey Then
                ' With Shift or Ctrl held no register is created. aktReg is reset to the tab being
                ' left and the switch is cancelled.
                aktReg = tab_scr.TabPages(indGo)
                e.Cancel = True : Exit Sub
            End If
            ' 2. Neu-Button: aktuelle Grafik im bisherigen Register belassen
            '   -> neues Register einfügen und mit dem aktuellen Register die Grafik übernehmen
            If NeuesRegister(anzTabs, 0) = False Then Exit Sub
            ' allg. prüfen, ob Register öffnen/schließen
            If aktReg.Text.StartsWith("[") Then         ' Wenn geöffnet -> Schließen
                spTxtReg = aktReg.Text              ' Test ob [] bereits vorhanden
                spTxtReg = spTxtReg.Substring(1, spTxtReg.Length - 2)
                aktReg.Text = spTxtReg              ' Registerstatus setzen: geschlossen
            Else                                    ' wenn geschlossen -> Öffnen
                ' All marks are cleared before aktReg is marked, so exactly one tab is marked
                ' afterwards.
                For Each scrTab In tab_scr.TabPages
                    spTxtReg = scrTab.text
                    If spTxtReg.StartsWith("[") Then
                        spTxtReg = spTxtReg.Substring(1, spTxtReg.Length - 2)
                        scrTab.text = spTxtReg              ' nur Aktualisierung der "[]" (für Stay-Register, Indexes stimmen sonst nicht)
                    End If
                Next
                spTxtReg = "[" & aktReg.Text & "]"
                aktReg.Text = spTxtReg
            End If

            ' 2 b: Prüfen, ob mit Shift-Taste Register geöffnet bzw. geschlossen werden
        ElseIf Control.ModifierKeys = Keys.Shift Or Control.ModifierKeys = Keys.ShiftKey Then
            ' TabIndizes der Dropziele ermitteln
            Dim dzTmpIndGo As Int32 = indGo
            Dim dzTmpEnd As Int32 = e.TabPageIndex
            ' The range is ordered so Shift works in both directions: going from tab 5 to tab 2
            ' marks tabs 2 to 5. Only tabs with an image get brackets, and no mark is removed.
            ' Every tab in the range must hold a panel and a PixelBox.
            If dzTmpIndGo > dzTmpEnd Then
                dzTmpIndGo = e.TabPageIndex : dzTmpEnd = indGo
            End If
            For aIndex = dzTmpIndGo To dzTmpEnd
                Dim spDropZiel As TabPage
                spDropZiel = tab_scr.TabPages(aIndex)
                Dim spPnl As Panel = spDropZiel.Controls.Item(0)
                Dim spPicD As PixelBox = spPnl.Controls.Item(0)
                If Not spPicD.Image Is Nothing Then
                    spTxtReg = spDropZiel.Text
                    If Not spTxtReg.StartsWith("[") Then
                        spTxtReg = "[" & spTxtReg & "]"
                        spDropZiel.Text = spTxtReg
                    End If
                End If
            Next

            ' 2 c: Prüfen, ob mit CTRL-Taste andere Register geöffnet bzw. geschlossen werden
        ElseIf Control.ModifierKeys = Keys.Control Or Control.ModifierKeys = Keys.ControlKey Then
            spTxtReg = aktReg.Text
            If aktReg.Text.StartsWith("[") Then                 ' Registerstatus -> Schließen
                spTxtReg = spTxtReg.Substring(1, spTxtReg.Length - 2)
                aktReg.Text = spTxtReg
                ' Unmarking returns here and skips the zoom restore and frame reset below.
                Exit Sub
            Else                                                ' -> Registerstatus -> Öffnen
                spTxtReg = "[" & spTxtReg & "]"
                aktReg.Text = spTxtReg
            End If
            ' 2 d: [Es wird einfach nur ein Register angeklickt] -> (mit Shift-/Control-Umschalttaste)
        Else
            ' allg. prüfen, ob Tabpage-Level i.O., ansonsten ausbessern
            For Each scrTab In tab_scr.TabPages
                spTxtReg = scrTab.text
                If spTxtReg.StartsWith("[") Then
                    spTxtReg = spTxtReg.Substring(1, spTxtReg.Length - 2)
                    scrTab.text = spTxtReg              ' nur Aktualisierung der "[]"
                End If
            Next
            ' aktuelles RG=("[level_dt]") öffnen/schließen
            spTxtReg = aktReg.Text                                              ' Status testen (offen-zu) und anpassen
            ' The loop above already stripped every mark, so this branch always adds brackets. A
            ' plain click leaves exactly aktReg marked.
            If spTxtReg.StartsWith("[") Then
                spTxtReg = spTxtReg.Substring(1, spTxtReg.Length - 2)
            Else
                spTxtReg = "[" & spTxtReg & "]"
            End If
            aktReg.Text = spTxtReg
        End If

        tb_ScrZoomWert.Text = regInfo(4, indStay)          ' aktuelle Zoomstufe anzeigen
        ' Rahmen am neuen aktReg zuordnen Teil_2 (Reset Radiobtn, falls reg geändert wurde)
        If objRb.Status = 2 Then
            ' es handelt sich um kein reines Öffnen/Schließen von Registern
            ' deshalb: Prüfen ob es sich um Einzel- oder Mehrfachdropziel handelt
            If spTxtReg.StartsWith("[") Then spTxtReg = spTxtReg.Substring(1, spTxtReg.Length - 2)
            If spTxtReg.EndsWith("*") Then spTxtReg = spTxtReg.Substring(0, 3)  ' falls Register auf undo Bezug nimmt
            ' The frame moves to this label and its status drops to 0, so saving a frame region
            ' stays off until Status is 2 again.
            aktRhmReg = spTxtReg                        ' neuen Rahmen einrichten
            objRb.Status = 0                            ' objRhm-Rahmen löschen
            boolRb = False                              ' neuem Register Rahmen im Bewegungswert zuordnen
        End If

        ' When the preview setting is on, the preview form is kept in front after every tab click.
        If sett.RegVorschau = True Then frmPic.BringToFront()
    End Sub

#End Region

    ''' <summary>
    ''' On success the new tab is selected and becomes aktReg.
    ''' </summary>
    Private Function NeuesRegister(ByVal anz As Integer, ByVal nr As Integer) As Boolean
        ' bei nr=0: neuesReg. ans Ende der bisherigen Register
        ' bei nr>0: neuesReg. wird an die Stelle des bish. Regs eingefügt
        ' -> vorhandenes Register (aktReg) wird nach rechts verschoben
        ' Rückgabe ist False, wenn kein weiteres Register erzeugt werden darf
        NeuesRegister = True
        regNr += 1
        ' regNr counts every register created in this session and is never lowered here, so
        ' closing tabs frees nothing. It is raised before the check: creations 1 to 499 succeed
        ' and the 500th attempt is refused.
        If regNr >= 500 Then
            MessageBox.Show("In einer Sitzung von 'JaldaVo' dürfen maximal 500 Register neu " _
            & "erzeugt worden sein." & vbLf & "Diese Zahl gilt auch dann, wenn aktuell nur wenige " _
            & "Register vorhanden sind." & vbLf & vbLf _
            & "Beenden Sie bitte 'JaldaVo' und starten Sie das Programm gegebenenfalls neu.", "Achtung", _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Holding the counter at 500 keeps every later attempt refused without growing it
            ' further.
            regNr = 500
            NeuesRegister = False : Exit Function
        End If
        Dim regText As String = String.Empty                            ' allg. Variable definieren
        Dim neueTab As New TabPage                                      ' normales TabPage-Control erzeugen
        If nr = 0 Then                                                  ' Neuaufnahme ans Ende
            ' The last tab acts as the new-register button, so inserting at anz - 1 keeps it last.
            tab_scr.TabPages.Insert(anz - 1, neueTab)                   ' vor vorletztem Tab neuen Tab anlegen
            ' The "000" format gives three-digit labels such as "012". Tab-selection code cuts
            ' undo markers with Substring(0, 3) and depends on this width.
            regText = regNr.ToString("000")
        Else
            ' With nr > 0 the new page takes index nr and the page already there moves right. The
            ' label comes from nr, not from regNr.
            If nr < anz - 1 Then                                        ' nach altem Tab einfügen, wenn nicht letzte
                tab_scr.TabPages.Insert(nr, neueTab)                    ' rechts neues Tab anlegen
            Else
                tab_scr.TabPages.Insert(anz - 1, neueTab)               ' wenn letztes, in vorletzte Pos einfügen
            End If
            regText = nr.ToString("000")
        End If
        Dim pnlNeu As New Panel
        ' The panel is added first, then the PixelBox. Other code reads Controls(0) of the tab and
        ' Controls(0) of the panel and depends on this nesting.
        neueTab.Controls.Add(pnlNeu)                                    ' neues Panel anlegen

        NeuesGrafikPanel(pnlNeu)                                        ' neues Panelobjekt instuieren
        ' neues PixelBox-Steuerelement zuweisen
        Dim picNeu As New PixelBox With {.InterpolationMode = InterpolationMode.NearestNeighbor}

        ' Steuerelemente konfigurieren
        ' Panel
        pnlNeu.Controls.Add(picNeu)                                     ' neues Picture anlegen
        NeueGrafikPictureBox(picNeu)                                    ' neues Picture instantiieren
        ' TabPage
        neueTab.Text = regText                                          ' Registerbez zuweisen
        ' gemeinsame Registerinfo
        RegisterInfo_Erzeugen(neueTab)                          ' RegInfo fortschreiben
        ' PictureBox nach Klick auf Panel ausrichten (Beginn: links oben)
        AddHandler pnlNeu.Resize, AddressOf Pnl_pic_Resize      ' Handles neuePicBox.SizeChanged
        AddHandler picNeu.Paint, AddressOf Pic_scr_Paint        ' Picbox In-/Verkleinern und Verschieben
        AddHandler picNeu.MouseDown, AddressOf Pic_scr_MouseDown  ' für alle Picboxes kann zentrale Sub
        AddHandler picNeu.MouseLeave, AddressOf Pic_scr_MouseLeave    ' bei Referenz einer gemeinsamen 
        AddHandler picNeu.MouseMove, AddressOf Pic_scr_MouseMove  'Picbox Index des aktRegs nutzen!!
        AddHandler picNeu.MouseUp, AddressOf Pic_Scr_MouseUp        ' allgemein gehalten werden
        aktReg = neueTab
        ' SelectTab raises the Selecting and SelectedIndexChanged handlers, so calling this from
        ' Tab_scr_Selecting re-enters that handler.
        tab_scr.SelectTab(aktReg)
    End Function

    Private Sub NeuesGrafikPanel(ByRef pnl As Panel)
        ' Sub dient zur Vereinheitlichung der Panelkonfiguration
        ' Geerbt durch:
        ' -> Neues Reg
        ' -> Thumbsneu- und -vergrößert über Menüpunkt
        pnl.AutoScroll = True                       ' allg. Einstellungen
        pnl.BackColor = Color.Transparent
        pnl.Location = New Point(3, 3)
        pnl.Dock = DockStyle.Fill
    End Sub

    Private Sub NeueGrafikPictureBox(ByRef pic As PixelBox)
        ' Sub dient zur Vereinheitlichung der ersten PictureBox-Konfiguration
        ' Geerbt durch:
        ' -> Neues Reg
        ' -> Thumbsneu- und -vergrößert über Menüpunkt
        pic.BackColor = Color.White
        pic.BorderStyle = BorderStyle.FixedSingle
        pic.SizeMode = PictureBoxSizeMode.StretchImage
        pic.Cursor = Cursors.Default
        pic.Width = 5                                                   ' zur Log-Vereinfachung
        pic.Height = 5                                                  ' zur Log-Vereinfachung
        pic.Location = New Point(0, 0)
        pic.Visible = False
    End Sub

    Private Sub DatOeff_Click(sender As Object, e As EventArgs) Handles mnu_DatOeff.Click, tb_DatOeff.Click
        ' Sub Nr. 12: zum Öffnen einer Grafikdatei
        ' eine neue Grafik wird geladen
        Dim datOeffD As New OpenFileDialog
        Dim vrzg As String = CStr(39)
        datOeffD.Title = "Gespeicherte Datei(en) öffnen ..."
        Dim strAllFilt As String = "Grafikformate (*.bmp/*.png/*.gif/*.jpg/*.jpeg/*.tif/*.tiff)" _
        & "|*.bmp;*.png;*.gif;*.jpg;*.jpeg;*.tif;*.tiff|Bitmap (*.bmp)|*.bmp|Portable Network Graphics (*.png)|*.png" _
        & "|Graphics Interchange Format (*.gif)|*.gif|Joint Photographic Experts Group (*.jpg/*.jpeg)|*.jpg;*.jpeg" _
        & "|Tagged Image File Format (*.tif/*.tiff)|*.tif;*.tiff|Alle Dateien (*.*)|*.*"
        datOeffD.Filter = strAllFilt
        ' FilterIndex is 1-based, so the combined graphics filter is preselected.
        datOeffD.FilterIndex = 1
        datOeffD.InitialDirectory = vrzg                                ' sollte später dem aktuellen Dir geerbt werden
        datOeffD.Multiselect = True
        If datOeffD.ShowDialog = Windows.Forms.DialogResult.OK Then     ' Datei einlesen
            Dim tmpArr As ArrayList = New ArrayList
            tmpArr.AddRange(datOeffD.FileNames)
            ' Every chosen file is opened with multi True, in the order the dialog returns them.
            For Each element In tmpArr
                DateiOeffnen(element, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the image was loaded. Returns False after a read error or when the user
    ''' cancels the overwrite question.
    ''' </summary>
    Private Function DateiOeffnen(ByVal pfad As String, ByVal multi As Boolean) As Boolean
        ' Variablen deklarieren
        ' Status von DateiOeffnen setzen
        Dim oeffStatus As Boolean = True
        ' CursorAnzeige wechseln
        Me.Cursor = Cursors.WaitCursor
        Dim flstr As FileStream = Nothing

        ' Datei öffnen und als Bitmap in der Picbox des aktuellen Registers anzeigen
        Try
            ' Datei öffnen und Grafik laden
            flstr = New FileStream(pfad, FileMode.Open, FileAccess.Read)
            Dim binrdr As New BinaryReader(flstr)
            ' The file is copied into memory and closed before decoding, because GDI+ needs the
            ' source stream for the whole life of the image. This way the file is not locked and
            ' can later be overwritten at the same path. CInt of the length throws for files of 2
            ' GiB or more, which ends in the Catch below.
            Dim arrContent As New MemoryStream(binrdr.ReadBytes(CInt(flstr.Length)))
            binrdr.Close()
            Dim tmpImg As Image = Image.FromStream(arrContent)

            flstr.Close()

            ' aktuelle Grafik auslesen und zwischenspeichern 
            ' flagge steht auf false, wenn bisher noch keine Datei in einem Register geöffnet 
            ' bzw. angezeigt wurde
            Dim flagge As Boolean = False
            Dim strUndo As String = aktReg.Text
            Dim intUndo As Integer = 0
            If aktPic.Image IsNot Nothing Then
                If multi = False Then
                    Dim msg As String = "Soll die im Register bereits vorhandene Grafik" & vl & "überschrieben werden?" & vl2 & "Ja: Vorhandene Grafik wird durch neue Grafik ersetzt" & vl & "Nein: Neues Register wird erzeugt und Grafik eingefügt" & vl & "Abbrechen: Aktion wird abgebrochen"
                    Dim ergebnis As New DialogResult()
                    ergebnis = MessageBox.Show(msg, "Grafik überschreiben?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If ergebnis = Windows.Forms.DialogResult.Cancel Then
                        ' Exit Function inside Try still runs Finally, so the cursor is reset. The
                        ' result was never assigned and is False.
                        Exit Function
                    ElseIf ergebnis = Windows.Forms.DialogResult.No Then
                        flagge = True
                        ' Selecting the trailing tab runs Tab_scr_Selecting, which creates a new
                        ' register and makes it aktReg. The lines below already refer to that new
                        ' tab.
                        tab_scr.SelectedIndex = tab_scr.TabCount - 1
                        strUndo = aktReg.Text
                        intUndo = RegInfoIndex_Ermitteln(aktReg)
                        regInfo(3, intUndo) = pfad
                        Undo_speichern(6, strUndo, Nothing)
                    End If
                Else
                    ' With multiple selection no question is asked. An occupied tab is never
                    ' overwritten, and each further file gets its own new register.
                    flagge = True
                    tab_scr.SelectedIndex = tab_scr.TabCount - 1
                    strUndo = aktReg.Text
                    intUndo = RegInfoIndex_Ermitteln(aktReg)
                    regInfo(3, intUndo) = pfad
                    Undo_speichern(6, strUndo, Nothing)

                End If

            End If
            ' Definitives Einfügen der Grafik nur wenn noch keine vorhanden
            If flagge = False Then
                ' The current tab is either empty or is to be overwritten. The previous image,
                ' Nothing when empty, goes to the undo store before it is replaced.
                intUndo = RegInfoIndex_Ermitteln(aktReg)
                regInfo(3, intUndo) = pfad
                ' Fortschreiben des Infoarray wird bei Grafikzuweisung über Undo_speichern() gemacht
                Undo_speichern(5, strUndo, If(aktPic.Image Is Nothing, Nothing, aktPic.Image))
            End If
            aktPic.Image = tmpImg

            ' Save in place checks this status before writing.
            aktReg.Tag = GrafikStatus.GEOEFFNET

            ' Dateipfad speichern
            strDatNamReg = pfad
            ' grafikmanipulationen wieder freigeben
            ' Toolbar und Menüeinträge aktivieren
            Menue_Toolbar_GrafikSteuerung(Nothing)
        Catch ex As Exception
            oeffStatus = False : Dim meld As String = String.Empty
            ' VB maps ArgumentException, which Image.FromStream raises for data it cannot decode,
            ' to error 5.
            If Err.Number = 5 Then
                meld = "Problem beim Einlesen der Datei." & vbNewLine & vbNewLine _
                & "Dateiformat '" & IO.Path.GetExtension(pfad) & "' kann möglicherweise " _
                & "nicht verarbeitet werden" & vbNewLine & "oder Zugriff verweigert."
            Else
                meld = "Problem beim Einlesen der Datei." & vbNewLine & vbNewLine _
                & "Originalfehlermeldung:" & vbNewLine & ex.Message
            End If
            MessageBox.Show(meld, "Dateiproblem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            ' CursorAnzeige zurücksetzen
            Me.Cursor = Cursors.Default
        End Try
        DateiOeffnen = oeffStatus
    End Function

#Region "Mnu_DatSpeich"
    ''' <summary>
    ''' Saves the current image over the file named in the tab tooltip. Without a usable path it
    ''' falls back to Save As.
    ''' </summary>
    Private Sub Mnu_DatSpeich_Click(sender As Object, e As EventArgs) Handles mnu_DatSpeich.Click, tb_DatSpeich.Click
        ' Anything but OK ends the command.
        If Mehrfachmarkierung_vorhanden() Then
            Dim mesg = "Mehrfachmarkierung wird für das Speichern unter demselben" & vl _
            & "Dateinamen nicht unterstützt." & vl2 _
            & "Wollen Sie die markierten Dateien über den 'Speichern unter'-Dialog" & vl _
            & "nach Festlegung eines eigenen Benennungskriteriums speichern?"
            If MessageBox.Show(mesg, "Markierte Grafiken speichern?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            Call Mnu_DatSpeichUnterAls_Click(mnu_DatSpeichUnt, Nothing)
            Exit Sub
        End If

        ' Grafiken in einem markierten Rahmen werden "gleichzeitig" behandelt
        If Not aktPic Is Nothing Then

            ' Grafikstatusabfrage:
            ' nur wenn "geoeffnet" od. "geaendert" od.pic = gesp. wird fortgesetzt
            If aktReg.Tag = GrafikStatus.GEOEFFNET Or _
            aktReg.Tag = GrafikStatus.GEAENDERT Or _
            aktReg.Tag = GrafikStatus.GESPEICHERT Then

                ' Dateipfad aus Tooltiptext auslesen, nachschauen ob leer, sonst exportieren
                Dim pfadg As String = String.Empty
                Dim namg As String = String.Empty
                ' "Dateipfad: " is 11 characters long, so the path starts at indTiC + 11. An empty
                ' remainder means there is no file yet.
                Dim indTiC As Int32 = aktReg.ToolTipText.IndexOf("Dateipfad: ")
                If indTiC >= 0 Then                                                 ' Test ob vorhanden
                    pfadg = aktReg.ToolTipText.Substring(indTiC + 11)
                    If pfadg = String.Empty Then
                        Call Mnu_DatSpeichUnterAls_Click(mnu_DatSpeichUnt, Nothing)
                        Exit Sub
                    Else
                        namg = IO.Path.GetFileName(pfadg)
                        pfadg = IO.Path.GetDirectoryName(pfadg)
                        ' The extension is kept in tb_DatSpeichUnt.Tag, which Save As uses as its
                        ' default extension.
                        tb_DatSpeichUnt.Tag = IO.Path.GetExtension(namg)
                    End If
                Else
                    MessageBox.Show("Dateipfad konnte nicht ermittelt werden", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Try
                    ' aktuelles Register unter Ausgangsdatei speichern, im Format, das die Dateiendung nennt
                    Dim codec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders.First(Function(c) c.FilenameExtension.ToLower.Split(";"c).Contains("*" & IO.Path.GetExtension(namg).ToLower))
                    aktPic.Image.Save(pfadg & vtr & namg, New ImageFormat(codec.FormatID))     ' alternativ File.Copy()
                    stb_Allg.Text = "Grafik gespeichert"
                    aktReg.Tag = GrafikStatus.GESPEICHERT
                    Menue_Toolbar_GrafikSteuerung(Nothing)
                Catch ex2 As Exception
                    MessageBox.Show("Grafik konnte nicht gespeichert werden" & vbNewLine & vbNewLine _
                    & "Original-Fehlermeldung:" & vbNewLine & ex2.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                ' wenn kein regInfoHandle gegeben ist, dann: speichern unter Dialog
                Call Mnu_DatSpeichUnterAls_Click(mnu_DatSpeichUnt, Nothing)
            End If
        End If
    End Sub
#End Region

#Region "Mnu_DatSpeichUnterAls"
    ''' <summary>
    ''' Opens the Save As dialog for one image.
    ''' </summary>
    Private Sub Mnu_DatSpeichUnterAls_Click(sender As Object, e As EventArgs) Handles mnu_DatSpeichUnt.Click, tb_DatSpeichUnt.Click, cnm_SpUnter.Click
        Dim abtrCom As Boolean = Mehrfachmarkierung_vorhanden()
        If Not aktPic Is Nothing Then
            ' The list is filled only by Tb_DatSpeichAlle. While it is empty the current image
            ' is used.
            If regArrSaveImg.Count = 0 AndAlso aktPic.Image Is Nothing Then Exit Sub
            Dim savBmp As Bitmap = Nothing
            Dim zeichRhm As New Rectangle(0, 0, 0, 0)
            Dim dtPfad As String = sett.StandardVerzeichnis
            Dim dtNam As String = String.Empty
            Dim dtEnd As String = tb_DatSpeichUnt.Tag

            ' Dateipfad aus Tooltiptext auslesen, nachschauen ob leer, sonst exportieren
            Try
                ' This uses the same 11-character prefix as Mnu_DatSpeich_Click. The tooltip path,
                ' if present, replaces the default folder and extension.
                If aktReg.ToolTipText.StartsWith("Dateipfad: ") Then
                    dtPfad = aktReg.ToolTipText.Substring(11)
                    dtNam = IO.Path.GetFileName(dtPfad)
                    dtPfad = IO.Path.GetDirectoryName(dtPfad)
                    dtEnd = IO.Path.GetExtension(dtNam)
                End If
                '--------------------------------
                'savBmp bestimmen: ein Bild (Register) oder erstes der gesammelten Bilder (Reihenfolge wie in Sub Tb_DatSpeichAlle festgelegt)
                '--------------------------------
                If Not aktReg.Text.StartsWith("[") AndAlso regArrSaveImg.Count > 0 Then
                    savBmp = regArrSaveImg(0)
                Else
                    savBmp = aktPic.Image
                End If
            Catch ex As Exception
                MessageBox.Show("Problem beim Speichern der Grafik." & vbNewLine & vbNewLine _
                & "Originalfehlermeldung:" & vbNewLine & ex.Message, "Problem beim Speichern", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
            If Not savBmp Is Nothing Then
                SpeichernUnterDialogAufrufen(savBmp, dtPfad, dtNam, dtEnd, True, arrFavAlle)
            End If
        End If

    End Sub
#End Region

#Region "Tb_DatSpeichAlle - keine Mehrfachzuweisung"

    ''' <summary>
    ''' Collects every tab image, then opens Save As with the first one.
    ''' </summary>
    Private Sub Tb_DatSpeichAlle_Click(sender As Object, e As EventArgs) Handles mnu_DatSpeichAlle.Click, tb_DatSpeichAlle.Click
        Dim regInf As String = String.Empty
        ' The three lists are cleared together so their indices stay aligned.
        regArrSaveImg.Clear()
        regArrSaveID.Clear()
        regArrSavePath.Clear()
        For Each rgt In tab_scr.TabPages
            regInf = rgt.text
            ' The loop stops at the first tab with empty text; later tabs are not collected.
            If regInf = String.Empty Then Exit For
            ' Each tab reached must hold the panel and PixelBox at index 0, or the cast fails.
            Dim pic As PixelBox = CType(rgt.Controls(0), Panel).Controls(0)         ' Panel=(0) bzw. Pic=item (0)
            If Not pic.Image Is Nothing Then
                Dim rgin As TabPage = rgt
                Dim ind As Integer = RegInfoIndex_Ermitteln(rgin)
                rgt = rgin
                regArrSaveImg.Add(pic.Image)
                regArrSaveID.Add(regInf)
                regArrSavePath.Add(regInfo(3, ind))
            End If
        Next

        If regArrSaveImg.Count = 0 Then Exit Sub
        Dim savBmp As Bitmap = Nothing
        Dim zeichRhm As New Rectangle(0, 0, 0, 0)
        Dim dtPfad As String = sett.StandardVerzeichnis
        Dim dtNam As String = String.Empty
        Dim dtEnd As String = tb_DatSpeichUnt.Tag

        ' Only the first image is passed; the lists keep tab order.
        savBmp = regArrSaveImg(0)

        If Not savBmp Is Nothing Then
            SpeichernUnterDialogAufrufen(savBmp, dtPfad, dtNam, dtEnd, True, arrFavAlle)
        End If
    End Sub
#End Region

#Region "Mnu_DatRhmSpeich"
    ''' <summary>
    ''' Saves the content of the selection frame as a separate image, defaulting to .bmp.
    ''' </summary>
    Private Sub Mnu_DatRhmSpeich_Click(sender As Object, e As EventArgs) Handles mnu_DatSpeichRhm.Click, cnm_SpRhm.Click
        If Mehrfachmarkierung_vorhanden() Then
            Dim msg = "Mehrfachmarkierung wird für das Speichern des Inhalts eines " & vl _
            & "Markierungsrahmens nicht unterstützt"
            MessageBox.Show(msg, "Nicht unterstützte Speicheroption", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not aktPic Is Nothing Then
            ' Speicherfeature nur für Auswahlrahmen
            If objRb.Status = 2 Then

                Dim savBmp As Bitmap = Nothing
                Dim zeichRhm As New Rectangle(0, 0, 0, 0)
                Dim dtPfad As String = sett.StandardVerzeichnis
                Dim dtNam As String = String.Empty
                Dim dtEnd As String = ".bmp"

                Try
                    Dim comText As String = String.Empty
                    Dim linBr As Integer = objRb.DickeRhm
                    Dim comLine As String = comText
                    ' Fills zeichRhm with the frame rectangle. False ends the command.
                    If Not AuswahlrahmenInhaltUebernehmen(zeichRhm, linBr, comLine, Nothing, Nothing, Nothing, Nothing) Then Exit Sub
                    Auswahlrahmen_Pruefen(zeichRhm)
                    Dim arrPicInh As New MemoryStream
                    ' The round trip through a BMP in memory gives an independent bitmap, so
                    ' cloning never touches the displayed image. Bitmap.Clone throws when the
                    ' rectangle lies outside the image, which ends in the Catch.
                    aktPic.Image.Save(arrPicInh, ImageFormat.Bmp)
                    arrPicInh.Position = 0
                    savBmp = Bitmap.FromStream(arrPicInh)
                    savBmp = savBmp.Clone(zeichRhm, PixelFormat.DontCare)
                Catch ex As Exception
                    MessageBox.Show("Problem beim Speichern der Ausschnitts." & vbNewLine & vbNewLine _
                    & "Originalfehlermeldung:" & vbNewLine & ex.Message, "Problem beim Speichern", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
                If Not savBmp Is Nothing Then
                    SpeichernUnterDialogAufrufen(savBmp, dtPfad, dtNam, dtEnd, True, arrFavAlle)
                End If

            End If
        End If

    End Sub
#End Region

End Class
