Imports System.IO

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    'Programmstart / Initialisierung, Ende  *******************************************
    'gespeichert werden soll wie das Bild ursprünglich
    'geladen wurde

    'wenn ausgeschnitten wurde  (leer und Auswahlrahmen enthalten)

    'settings*************************************************************************

    'Vorbedingungen für Stringvergleiche

    'Buttonverwaltung*****************************************************************

    'Auf Seitenwechsel prüfen und ggf. Bildvorschau automatisch an passend anpassen
    Private Sub tab_scr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_scr.SelectedIndexChanged
        Dim inx As Integer
        aktReg = tab_scr.SelectedTab
        If aktReg.Controls.Count > 0 Then
            aktPnl = CType(aktReg.Controls(0), Panel)
            aktPic = CType(aktPnl.Controls(0), PictureBox)
            pnl_pic_Resize(aktPnl, Nothing)
            Dim strDummy As String
            Dim booSichtbar As Boolean
            Dim zoomwert As Integer

            'ursprüngliches Register referenzieren (aktReg könnte nicht das sein, wenn z.B. gelöscht wurde
            'und bei der Funktion das aktuelle Register als "Default-Register" referenziert wird
            'nicht aufrufen, wenn das aktReg noch über e.TabPageIndex referenziert ist
            strDummy = aktReg.Text
            ' Strips the mark, e.g. "[002]" gives "002", so the comparison with aktRhmReg uses the
            ' bare label.
            If strDummy.StartsWith("[") Then
                strDummy = strDummy.Substring(1, strDummy.Length - 2)
            End If
            ' Keeps the three-digit ID, e.g. "001*" gives "001".
            If strDummy.EndsWith("*") Then
                strDummy = strDummy.Substring(0, 3)
            End If
            'Rechteck zum Bearbeiten nur bei ursprünglicher Zuweisung
            If strDummy = aktRhmReg Then
                If Not aktPic Is Nothing Then
                    objRb.Status = 2
                    objRb.ID = 1
                    boolRb = True
                    tb_ScrRbRhm.Checked = True
                Else
                    tb_ScrRbRhm.Checked = False
                End If
            Else
                tb_ScrRbRhm.Checked = False
            End If
            ' Setting Checked in code raises no Click, so the handler is called directly.
            tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)

            'Bilddaten vorhanden
            booSichtbar = True
            If aktPic.Image Is Nothing Then
                booSichtbar = False
            End If
            tb_DatSpeich.Enabled = booSichtbar
            mnu_DatSpeich.Enabled = booSichtbar

            tb_DatSpeichUnt.Enabled = booSichtbar
            mnu_DatSpeichUnt.Enabled = booSichtbar

            tb_DatSpeichAlle.Enabled = booSichtbar
            mnu_DatSpeichAlle.Enabled = booSichtbar

            tb_GrafRot.Enabled = booSichtbar
            tb_GrafSkal.Enabled = booSichtbar
            mnu_GrafRot.Enabled = booSichtbar
            mnu_GrafSkal.Enabled = booSichtbar
            tb_DatDruck.Enabled = booSichtbar
            tb_DatSeiteVorsch.Enabled = booSichtbar
            mnu_DatDruck.Enabled = booSichtbar
            mnu_DatSeiteVorsch.Enabled = booSichtbar
            tb_ScrZoomOptAkt.Enabled = booSichtbar
            mnu_ScrZEinpAkt.Enabled = booSichtbar
            cnm_ZEinpAkt.Enabled = booSichtbar
            inx = regInfoIndex_Ermitteln(aktReg)

            'Aktionen in einem leeren Register
            mnu_DatLoeschGraf.Text = "Grafik in Register '" & aktReg.Text & "' löschen"
            mnu_DatLoeschGraf.Enabled = booSichtbar

            ' Index 0 is the main tab; its delete entry always stays disabled.
            If inx = 0 Then 'Hauptregister
                mnu_DatLoeschReg.Text = "Register löschen"
                mnu_DatLoeschReg.Enabled = False
            Else    'untergeordnetes Register
                mnu_DatLoeschReg.Text = "Register '" & aktReg.Text & "' inkl. Grafik löschen"
                mnu_DatLoeschReg.Enabled = booSichtbar
            End If

            ' TabCount = 2 here means the main tab plus the tab for creating new tabs.
            If inx = 0 And tab_scr.TabCount = 2 And booSichtbar = False Then
                'Hauptregister mit neuem, noch leeren Register
                mnu_DatLoeschAlle.Enabled = False
            Else
                mnu_DatLoeschAlle.Enabled = True
            End If

            'ZOOM
            strDummy = regInfo(4, inx)
            ' The = operator treats Nothing and "" as equal, so an empty zoom entry also exits.
            ' The size display and the mark update below are then skipped.
            If strDummy = Nothing Then
                Exit Sub
            End If
            ' Drops the last character of the stored zoom text and parses the rest, e.g. "150%"
            ' gives 150. CInt throws if the rest is not a number.
            zoomwert = (CInt(strDummy.Substring(0, strDummy.Length - 1)))
            'zoomwert *** maximal erlaubten Zoomfaktor überprüfen (nur relevant bei speziellen Zoomwerten ***
            zoomEinstellen(zoomwert)

            stb_InfoGr.Text = grafik_BrHo_anzeigen(aktPic.Image)

            'Registerbeschriftung
            'In *** kennzeichnen, wenn Bild leer (eckige Klammer)
            If aktPic.Image Is Nothing Then
                If aktReg.Text.StartsWith("[") Then
                    aktReg.Text = aktReg.Text.Substring(1, aktReg.Text.Length - 2)
                End If
            Else
                If aktReg.Text.StartsWith("[") = False Then
                    aktReg.Text = "[" & aktReg.Text & "]"
                End If
            End If

        End If
    End Sub

    'Auf Anklicken eines Tabpages (kann auf jeden Tab
    Private Sub tab_scr_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tab_scr.Selecting

        Dim x As Integer
        Dim y As Integer
        Dim strAkt As String   'Registertitel (Bild geladen oder nicht
        Dim strDum As String
        Dim aktX As Integer

        'Check Shift/Strg-Click:
        x = registerIndex_aus_Bez(aktReg.Text)
        y = tab_scr.TabPages.Count

        ' ModifierKeys is compared for equality, so Ctrl+Shift or Ctrl+Alt counts as neither Ctrl
        ' nor Shift.
        If System.Windows.Forms.Control.ModifierKeys = Keys.Control Or _
           System.Windows.Forms.Control.ModifierKeys = Keys.ControlKey Then 'Mehrfachmarktierung
            If x <> e.TabPageIndex Then
                ' The last tab only creates new tabs and never holds an image, so a Ctrl-click on
                ' it is cancelled.
                If e.TabPageIndex = y - 1 Then 'Neues Register Registerindex hat nie einen Bildinhalt
                    e.Cancel = True
                    Exit Sub
                End If
                Dim tp As TabPage = tab_scr.TabPages(e.TabPageIndex)
                ' A tab without controls is let through here without further checks.
                If tp.Controls.Count <= 0 Then
                    Exit Sub
                End If
                Dim pnl As Panel = CType(tp.Controls(0), Panel)   'auf 0 setzen???
                Dim p As PictureBox = CType(pnl.Controls(0), PictureBox)
                ' A Ctrl-click on a marked tab that holds an image only removes its mark and
                ' cancels the switch, so the shown tab stays.
                If Not p.Image Is Nothing Then
                    'Strg+Click**************************************
                    strDum = tp.Text
                    If strDum.StartsWith("[") Then
                        strDum = strDum.Substring(1, strDum.Length - 2)
                        tp.Text = strDum
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If

        '*** nur, wenn auch zuweisbare Objekte anwesend sind?
        'Status ändern (zoomwert sichern)****************************************
        regInfo(4, x) = tb_ScrZoomWert.Text

        strAkt = ""

        'selektiertes Register auch als aktuelles Register setzen
        aktReg = e.TabPage
        aktX = regInfoIndex_Ermitteln(aktReg)

        'zum letzten Register springen
        If e.TabPageIndex = y - 1 Then
            If System.Windows.Forms.Control.ModifierKeys = Keys.Shift Or _
                System.Windows.Forms.Control.ModifierKeys = Keys.ShiftKey Or _
                System.Windows.Forms.Control.ModifierKeys = Keys.Control Or _
                System.Windows.Forms.Control.ModifierKeys = Keys.ControlKey Then

                aktReg = tab_scr.TabPages(x)
                e.Cancel = True
                Exit Sub

            Else

                ' neuesRegister selects the new tab itself, so these tab events run again, nested,
                ' before it returns. It returns False once the session limit is reached.
                If Not neuesRegister(y, 0) Then
                    Exit Sub
                End If

                'Anzeige 'markiert' oder 'unmarkiert' aktualisieren
                If aktReg.Text.StartsWith("[") Then
                    strAkt = aktReg.Text
                    strAkt = strAkt.Substring(1, strAkt.Length - 2)
                    aktReg.Text = strAkt
                Else
                    'alle anderen Markierungen zurücksetzen, obwohl nicht schön?
                    For Each r In tab_scr.TabPages
                        strAkt = r.text
                        If strAkt.StartsWith("[") Then 'Markierungen zurücksetzen
                            strAkt = strAkt.Substring(1, strAkt.Length - 2)
                            r.text = strAkt
                        End If
                    Next

                    strAkt = "[" & aktReg.Text & "]"
                    aktReg.Text = strAkt
                End If

            End If
            'Mehrfachmarkierung mit Shift
        ElseIf System.Windows.Forms.Control.ModifierKeys = Keys.Shift Or _
               System.Windows.Forms.Control.ModifierKeys = Keys.ShiftKey Then

            Dim vonIndex, bisIndex As Integer
            vonIndex = x
            bisIndex = e.TabPageIndex

            ' The last tab was handled above, so the range never reaches it. Only tabs holding an
            ' image are marked, and marks outside the range are kept.
            If vonIndex > bisIndex Then
                vonIndex = e.TabPageIndex
                bisIndex = x
            End If

            For i As Integer = vonIndex To bisIndex
                Dim tp As TabPage = tab_scr.TabPages(i)
                Dim pnl As Panel = CType(tp.Controls(0), Panel)    'Optimierung 
                Dim p As PictureBox = CType(pnl.Controls(0), PictureBox)
                'Mehrfachmarkierung in Abhängigkeit von Bildinhalt zulässig
                If Not p.Image Is Nothing Then
                    strAkt = tp.Text
                    If strAkt.StartsWith("[") = False Then
                        strAkt = "[" & strAkt & "]"
                        tp.Text = strAkt
                    End If
                End If
            Next

            ' Strg-Click für Mehrfachmarkierung
        ElseIf System.Windows.Forms.Control.ModifierKeys = Keys.Control Or _
            System.Windows.Forms.Control.ModifierKeys = Keys.ControlKey Then
            strAkt = aktReg.Text
            ' Ctrl toggles the mark of the tab being selected. Unmarking exits before the zoom and
            ' frame handling below.
            If aktReg.Text.StartsWith("[") Then 'Markierungen umdrehen
                strAkt = strAkt.Substring(1, strAkt.Length - 2)
                aktReg.Text = strAkt
                Exit Sub
            Else
                strAkt = "[" & strAkt & "]"
                aktReg.Text = strAkt
            End If

        Else  'kein Control, Shift oder Strg, einfacher click

            'alle anderen Markierungen zurücksetzen, obwohl nicht schön?
            For Each r In tab_scr.TabPages
                strAkt = r.text
                If strAkt.StartsWith("[") Then 'Markierungen zurücksetzen
                    strAkt = strAkt.Substring(1, strAkt.Length - 2)
                    r.text = strAkt
                End If
            Next

            strAkt = aktReg.Text

            If strAkt.StartsWith("[") Then
                strAkt = strAkt.Substring(1, strAkt.Length - 2)
            Else
                strAkt = "[" & strAkt & "]"
            End If

            aktReg.Text = strAkt


        End If


        'Anzeigeoptionen übernehmen*********************************************
        'hier: Zoomwert aktualisieren
        tb_ScrZoomWert.Text = regInfo(4, aktX)

        'Ist beim Wechsel auf das aktuelle Blatt ein Auswahlrahmenoptionsobjekt aktiviert?
        'Wenn ja, übernehmen und kein Zoomen sowie Rahmenmarkierung durchführen (aus Fehlervermeidungsgründen)
        If objRb.Status = 2 Then
            strAkt = tab_scr.SelectedTab.Text
            If strAkt.StartsWith("[") Then
                strAkt = strAkt.Substring(1, strAkt.Length - 2)
            End If
            If strAkt.EndsWith("*") Then
                strAkt = strAkt.Substring(0, 3)   'nur die Zahl im [001*]
            End If
            aktRhmReg = strAkt
            objRb.Status = 0
            boolRb = False
        End If

        If sett.RegVorschau Then frmPic.BringToFront()

    End Sub

    Private Function neuesRegister(ByVal anz As Integer, ByVal nr As Integer) As Boolean
        'nr: Wert ist variabel und muss der Wert NACH tab_scr.tabpages.count sein bzw. 0
        '0=irgendwo am Ende selbst wählen
        'anz: vormalige Anzahl an Tabpages (vor Neuanlage)
        'neue ID (kein anderes Register darf denselben Wert haben)
        Dim newTab As System.Windows.Forms.TabPage
        Dim newPnl As Panel
        Dim newPic As PictureBox
        Dim regID As String

        Dim mid As String

        neuesRegister = True

        'Obergrenze der zu erzeugenden Register
        regNr += 1 'global

        ' The counter rises before the check, so the call that would reach 500 is refused.
        ' Clamping to 500 keeps every later call refused as well. The limit also keeps IDs at
        ' three digits, which the Substring(0, 3) cuts in the tab handlers rely on.
        If regNr >= 500 Then
            mid = "In einer Sitzung von 'JaldaVo' dürfen maximal 500 Register neu erzeugt worden sein." & vbLf
            mid &= "Diese Zahl gilt auch dann, wenn aktuell nur wenige Register vorhanden sind." & vbLf & vbLf
            mid &= "Beenden Sie bitte 'JaldaVo' und starten Sie das Programm gegebenenfalls neu."
            MessageBox.Show(mid, "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            regNr = 500
            neuesRegister = False
            Exit Function
        End If

        regID = String.Empty
        newTab = New System.Windows.Forms.TabPage()

        'Name des Tabpages
        If nr = 0 Then
            tab_scr.TabPages.Insert(anz - 1, newTab)
            regID = regNr.ToString("000")
        Else
            'kleiner als neues Register, bei Überfließen auf neues Register
            If nr < anz - 1 Then
                tab_scr.TabPages.Insert(nr, newTab)
            Else
                tab_scr.TabPages.Insert(anz - 1, newTab)
            End If
            regID = nr.ToString("000")
        End If

        'Panel für Scrollfunktion
        newPnl = New Panel
        newTab.Controls.Add(newPnl)
        ' The panel must be Controls(0) of the tab and the PictureBox Controls(0) of the panel,
        ' because the tab handlers and save routines read them by that index.
        neuesGrafikPanel(newPnl)

        newPic = New PictureBox
        newPnl.Controls.Add(newPic)
        neueGrafikPictureBox(newPic)

        newTab.Text = regID
        registerInfo_Erzeugen(newTab)
        '************************************************************************

        '*** Event für Bilddarstellung neu hinzufügen

        AddHandler newPnl.Resize, AddressOf pnl_pic_Resize
        AddHandler newPic.Paint, AddressOf pic_scr_Paint
        AddHandler newPic.MouseDown, AddressOf pic_scr_MouseDown
        AddHandler newPic.MouseLeave, AddressOf pic_scr_MouseLeave
        AddHandler newPic.MouseMove, AddressOf pic_scr_MouseMove
        AddHandler newPic.MouseUp, AddressOf pic_Scr_MouseUp

        'Register selektieren, hier wird das Tab-Ereignis ausgelöst
        'muss also ganz am Ende passieren
        aktReg = newTab
        ' SelectTab raises Selecting and SelectedIndexChanged at once. Those handlers cast
        ' Controls(0) of the tab to Panel and its Controls(0) to PictureBox, so both must already
        ' be added.
        tab_scr.SelectTab(aktReg)    'Ereignis auslösen

        Exit Function

    End Function


    Private Sub neuesGrafikPanel(ByRef pnl As Panel)
        '--> no need for pnl.visible ist immer automatisch sichtbar

        pnl.AutoScroll = True
        pnl.BackColor = Color.Transparent
        pnl.Location = New System.Drawing.Point(3, 3)
        ' With Dock Fill the Location above has no effect. AutoScroll gives scroll bars when the
        ' picture is larger than the tab.
        pnl.Dock = DockStyle.Fill

    End Sub

    Private Sub neueGrafikPictureBox(ByRef pic As PictureBox)

        pic.BackColor = Color.White
        pic.BorderStyle = BorderStyle.FixedSingle
        ' StretchImage draws the image at the box size, so the box dimensions decide the shown
        ' zoom. The box starts hidden at 5 x 5 pixels.
        pic.SizeMode = PictureBoxSizeMode.StretchImage
        pic.Cursor = Cursors.Default
        pic.Width = 5
        pic.Height = 5
        pic.Location = New Point(0, 0)
        pic.Visible = False

    End Sub


    'Menu_Datei***********************************************************************

    Private Sub DatOeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_DatOeff.Click, tb_DatOeff.Click
        '=======================================================================
        Dim fd As New OpenFileDialog
        Dim oeffnArr As ArrayList
        Dim al As String
        Dim dp As String = CStr(39)

        fd.Title = "Gespeicherte Datei(en) öffnen ..."
        fd.Filter = "Grafikformate (*.bmp/*.png/*.gif/*.jpg/*.jpeg/*.tif/*.tiff)|*.bmp;*.png;*.gif;*.jpg;*.jpeg;*.tif;*.tiff|Bitmap (*.bmp)|*.bmp|Portable Network Graphics (*.png)|*.png|Graphics Interchange Format (*.gif)|*.gif|Joint Photographic Experts Group (*.jpg/*.jpeg)|*.jpg;*.jpeg|Tagged Image File Format (*.tif/*.tiff)|*.tif;*.tiff|Alle Dateien (*.*)|*.*"
        fd.FilterIndex = 1
        fd.InitialDirectory = dp
        'Enable multiple file selection to import
        fd.Multiselect = True

        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then

            oeffnArr = New ArrayList
            oeffnArr.AddRange(fd.FileNames)

            For Each al In oeffnArr
                ' Each file is opened with multi = True, so a file goes into a new tab whenever
                ' the current tab already holds an image. A failing file shows its own message and
                ' the loop goes on.
                dateiOeffnen(al, True)
            Next

        End If

    End Sub

    Private Function dateiOeffnen(ByVal pfad As String, ByVal multi As Boolean) As Boolean
        'multi=True: Multi-Modus geöffnet, Grafik wird bei vorhandenem Bild in neues Register geladen

        Dim file As System.IO.FileStream = Nothing   'file stream für Grafikdaten
        Dim reader As System.IO.BinaryReader  'reader für Grafikdaten File-Stream
        Dim data As Byte()                    'Dateistream

        Dim aText As String                    'für Meldungen
        Dim newImg As Image                    'falls kein vorhandenes Bild überschrieben wird
        Dim rh As DialogResult                 'Buttonhandler für Dialog
        Dim sInx As Integer                    'registerInfoIndex der Bezeichnung
        Dim sBez As String                     'Bezeichnung des Registers
        Dim neuesReg As Boolean                'Grafik wird in neues Register geladen

        dateiOeffnen = True

        Me.Cursor = Cursors.WaitCursor
        Try

            file = New System.IO.FileStream(pfad, IO.FileMode.Open)
            reader = New System.IO.BinaryReader(file)
            ' Reads the whole file into memory and closes it, because an image from
            ' Image.FromStream needs its stream for as long as the image lives; this way the file
            ' is not kept locked. ms is therefore left open. CInt overflows for files over 2 GB,
            ' which lands in the Catch.
            data = reader.ReadBytes(CInt(file.Length))
            Dim ms As New System.IO.MemoryStream(data)
            reader.Close()
            newImg = System.Drawing.Image.FromStream(ms)
            file.Close()
            neuesReg = False
            sBez = aktReg.Text

            sInx = 0 'immer Standardregisterindex = 0 (aktReg.Text)

            'Nachfragemöglichkeit einbauen, überschreiben, neues Register
            If Not aktPic.Image Is Nothing Then   'Standard-Hauptregister Index 0
                If Not multi Then

                    aText = "Soll die im Register bereits vorhandene Grafik" & vl & _
                            "überschrieben werden?" & vl2 & _
                            "Ja: Vorhandene Grafik wird durch neue Grafik ersetzt" & vl & _
                            "Nein: Neues Register wird erzeugt und Grafik eingefügt" & vl & _
                            "Abbrechen: Aktion wird abgebrochen"
                    rh = New DialogResult
                    rh = MessageBox.Show(aText, "Grafik überschreiben?", _
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If rh = System.Windows.Forms.DialogResult.Cancel Then
                        ' The Finally still runs and restores the cursor.
                        Return False
                    ElseIf rh = System.Windows.Forms.DialogResult.No Then
                        neuesReg = True
                    End If
                Else
                    neuesReg = True
                End If

                If neuesReg Then
                    ' With no modifier key held, selecting the last tab makes Selecting create a
                    ' new tab through neuesRegister and select it. aktReg and aktPic then refer to
                    ' the new tab, so its label is read again.
                    tab_scr.SelectedIndex = tab_scr.TabCount - 1
                    sBez = aktReg.Text
                    sInx = regInfoIndex_Ermitteln(aktReg)
                    regInfo(3, sInx) = pfad
                    'File-Path-Sicherung
                    undo_speichern(6, sBez, Nothing)
                End If

            End If

            If Not neuesReg Then
                sInx = regInfoIndex_Ermitteln(aktReg)
                regInfo(3, sInx) = pfad
                'savepath eintragen und Sicherungsoperation durchführen
                If aktPic.Image Is Nothing Then
                    undo_speichern(5, sBez, Nothing)
                Else
                    undo_speichern(5, sBez, aktPic.Image)
                End If
            End If
            aktPic.Image = newImg
            aktReg.Tag = GrafikStatus.GEOEFFNET
            strDatNamReg = pfad
            Menue_Toolbar_GrafikSteuerung(Nothing)

        Catch e As Exception
            dateiOeffnen = False
            aText = ""
            ' Err.Number is 5 when the exception is an ArgumentException, which Image.FromStream
            ' raises for data it cannot decode.
            If Err.Number = 5 Then  'Prozedurenaufrufsfehler, weil falsches Dateiformat übergeben wurde
                aText = "Problem beim Einlesen der Datei." & vbCrLf & vbCrLf & _
                        "Dateiformat '" & IO.Path.GetExtension(pfad) & "' kann möglicherweise nicht verarbeitet werden" & vbCrLf & _
                        "oder Zugriff verweigert."
            Else
                aText = "Problem beim Einlesen der Datei." & vbCrLf & vbCrLf & _
                        "Originalfehlermeldung:" & vbCrLf & e.Message
            End If

            MessageBox.Show(aText, "Dateiproblem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Closes the file when an exception came before the Close above; closing it twice does
            ' no harm.
            If Not file Is Nothing Then file.Close()
            Me.Cursor = Cursors.Default
        End Try

        Exit Function

    End Function

    Private Sub mnu_DatSpeich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_DatSpeich.Click, tb_DatSpeich.Click
        '=======================================================================

        Dim aText As String       'Textvariable zur Verwendung von Message-Boxen
        Dim sepInx As Integer     'Indexwert zur trennung von Verzeichnis und Dateiname

        Dim strVz As String       'Verzeichnis der Grafikdatei
        Dim strDn As String       'Dateiname der Grafikdatei

        If Mehrfachmarkierung_vorhanden() Then
            aText = "Mehrfachmarkierung wird für das Speichern unter demselben" & vl & _
                     "Dateinamen nicht unterstützt." & vl2 & _
                     "Wollen Sie die markierten Dateien über den 'Speichern unter'-Dialog" & vl & _
                     "nach Festlegung eines eigenen Benennungskriteriums speichern?"
            If MessageBox.Show(aText, "Markierte Grafiken speichern?", MessageBoxButtons.OKCancel, _
                           MessageBoxIcon.Question) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If


        If aktPic Is Nothing Then Exit Sub

        'Bildnamen der Datei auslesen
        'Include edited and not saved part
        'Signal without filename... in which directory to save...
        If (aktReg.Tag = GrafikStatus.GEOEFFNET) Or _
            (aktReg.Tag = GrafikStatus.GEAENDERT) Or _
            (aktReg.Tag = GrafikStatus.GESPEICHERT) Then

            strDn = ""
            strVz = ""
            ' 11 is the length of "Dateipfad: ", the prefix in the tooltip before the path.
            sepInx = aktReg.ToolTipText.IndexOf("Dateipfad: ")

            If sepInx >= 0 Then
                'SaveDialog ausgewählt?
                strVz = aktReg.ToolTipText.Substring(sepInx + 11)
                ' An empty path means the picture has no file yet, so Save As takes over.
                If strVz = "" Then

                    mnu_DatSpeichUnterAls_Click(mnu_DatSpeichUnt, Nothing)
                    Exit Sub
                End If
                strDn = IO.Path.GetFileName(strVz)
                strVz = IO.Path.GetDirectoryName(strVz)    'Verzeichnis sichern
                ' The extension kept here becomes the default offered by Save As.
                tb_DatSpeichUnt.Tag = IO.Path.GetExtension(strDn)   'Extension sichern

            Else
                aText = "Dateipfad konnte nicht ermittelt werden"
                MessageBox.Show(aText, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Try
                'Speichern im richtigen Bildformat
                aktPic.Image.Save(strVz & vtr & strDn)
                stb_Allg.Text = "Grafik gespeichert"

                aktReg.Tag = GrafikStatus.GESPEICHERT
                Menue_Toolbar_GrafikSteuerung(Nothing)

            Catch ex As System.Exception
                aText = "Grafik konnte nicht gespeichert werden" & vbCrLf & vbCrLf & _
                "Original-Fehlermeldung:" & vbCrLf & ex.Message
                MessageBox.Show(aText, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Else
            mnu_DatSpeichUnterAls_Click(mnu_DatSpeichUnt, Nothing)
        End If

    End Sub

    Private Sub mnu_DatSpeichUnterAls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_DatSpeichUnt.Click, tb_DatSpeichUnt.Click, cnm_SpUnter.Click
        '=======================================================================
        Dim tmpBmp As Bitmap                 'falls Einzelbild kopiert wird, muss Image der PictureBox freigegeben werden
        'sonst tritt Fehler auf.

        Mehrfachmarkierung_vorhanden()
        'Initialisierungen
        If aktPic Is Nothing Then Exit Sub
        If regArrSaveImg.Count = 0 Then Exit Sub

        tmpBmp = Nothing
        Dim strVz As String
        Dim strDn As String
        Dim strEx As String   'Extension vergleichen (Bitmap etc. unterstützt, Problem mit JPEg)
        Dim dummyBmp As Rectangle
        Dim messtr As String   'Meldungstext in MessageBoxen etc.

        dummyBmp = New Rectangle(0, 0, 0, 0)  '--> Dummy für Routinenübergabe

        strVz = sett.StandardVerzeichnis
        strDn = ""
        strEx = CType(tb_DatSpeichUnt.Tag, String)

        Try

            If aktReg.ToolTipText.StartsWith("Dateipfad: ") Then
                strVz = aktReg.ToolTipText.Substring(11)
                strDn = IO.Path.GetFileName(strVz)
                strVz = IO.Path.GetDirectoryName(strVz)
                strEx = IO.Path.GetExtension(strDn)
            End If

            ' An unmarked tab saves the first collected image; a marked one saves the shown
            ' picture.
            If aktReg.Text.StartsWith("[") = False Then
                'keine Mehrfachmarkierung (nur das gewählte unmarkierte Bild abspeichern)
                tmpBmp = CType(regArrSaveImg.Item(0), Bitmap)
            Else
                'Mehrfachmarkierung: aktuelles Bild übernehmen
                tmpBmp = CType(aktPic.Image, Bitmap)
            End If


        Catch ex As Exception
            messtr = "Problem beim Speichern der Grafik." & vbCrLf & vbCrLf & _
                        "Originalfehlermeldung:" & vbCrLf & ex.Message

            MessageBox.Show(messtr, "Problem beim Speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End Try

        If tmpBmp Is Nothing Then Exit Sub
        speichernUnterDialogAufrufen(tmpBmp, strVz, strDn, strEx, True, arrFavAlle)

    End Sub

    Private Sub tb_DatSpeichAlle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_DatSpeichAlle.Click, tb_DatSpeichAlle.Click

        Dim multi As Boolean
        Dim tmpBmp As Bitmap,
                msgBxtn As String

        'Einstellungen für die in der Dialogbox angezeigten Werte
        Dim strVz As String
        Dim strDn As String
        Dim strEx As String

        msgBxtn = ""
        regArrSaveImg.Clear()
        regArrSaveID.Clear()
        regArrSavePath.Clear()

        multi = False

        For Each r In tab_scr.TabPages
            Dim tmp As Panel
            Dim tp As PictureBox
            Dim i As Integer
            'tp ermöglicht die Information, ob ein Bild geladen ist oder nicht
            strDn = r.text
            ' Scanning stops at the first tab with an empty label, so tabs after it are not
            ' collected.
            If strDn = "" Then Exit For

            tmp = CType(r.Controls(0), Panel)    'Optimierung 
            tp = CType(tmp.Controls(0), PictureBox)

            If tp.Image Is Nothing Then
                'nichts machen, leeres Bild steht drinnen
            Else
                i = regInfoIndex_Ermitteln(r)
                regArrSaveImg.Add(tp.Image)
                regArrSaveID.Add(strDn)
                regArrSavePath.Add(regInfo(3, i))

            End If

        Next

        'Keine Registar vorhanden oder diese Register entsprechen nicht der Bedingung der nicht leeren Bilder
        If regArrSaveImg.Count = 0 Then Exit Sub

        tmpBmp = Nothing
        Dim dummyBmp As Rectangle    'Dummy für Aufruf von Speichern Routine
        dummyBmp = New Rectangle(0, 0, 0, 0)
        strVz = sett.StandardVerzeichnis
        strDn = ""
        strEx = CType(tb_DatSpeichUnt.Tag, String)

        tmpBmp = CType(regArrSaveImg.Item(0), Bitmap)

        If tmpBmp Is Nothing Then Exit Sub
        speichernUnterDialogAufrufen(tmpBmp, strVz, strDn, strEx, True, arrFavAlle)


    End Sub

    Private Sub mnu_DatRhmSpeich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_DatSpeichRhm.Click, cnm_SpRhm.Click
        'Rahmen speichern (kompletten Orientierungsrahmen speichern)
        'Bilder speichern, nicht ausschneiden!
        Dim tmpBmp As Bitmap

        If Mehrfachmarkierung_vorhanden() = True Then   'checken, ob überhaupt markiert wird (nicht mit Strg, Shift)

            Dim text As String
            text = "Mehrfachmarkierung wird für das Speichern des Inhalts eines " & vl & _
                    "Markierungsrahmens nicht unterstützt"
            MessageBox.Show(text, "Nicht unterstützte Speicheroption", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If
        If aktPic Is Nothing Then Exit Sub
        ' Saving a frame needs an active frame (Status 2) on the shown tab.
        If objRb.Status <> 2 Then Exit Sub

        tmpBmp = Nothing
        Dim strVz As String
        Dim strDn As String
        Dim strEx As String
        Dim dummyBmp As Rectangle
        Dim messtr As String   'Meldungstext in MessageBoxen etc.

        dummyBmp = New Rectangle(0, 0, 0, 0)  '--> Dummy für Routinenübergabe

        strVz = sett.StandardVerzeichnis
        strDn = ""
        ' A frame cut is offered as BMP by default.
        strEx = ".bmp"

        Try
            Dim dum As String = ""
            Dim stream As MemoryStream

            ' A False result stops here without a message of its own.
            If auswahlrahmenInhaltUebernehmen(dummyBmp, objRb.DickeRhm, dum, Nothing, Nothing, Nothing, Nothing) = False Then
                Exit Sub
            End If
            auswahlrahmen_Pruefen(dummyBmp)

            stream = New MemoryStream
            aktPic.Image.Save(stream, System.Drawing.Imaging.ImageFormat.Bmp)
            ' Saving to BMP and reading it back gives a separate Bitmap, so Clone never works on
            ' the displayed image. Clone throws OutOfMemoryException when dummyBmp lies outside
            ' the bitmap, which the Catch reports. The stream stays open because the bitmap needs
            ' it.
            tmpBmp = CType(System.Drawing.Bitmap.FromStream(stream), Bitmap)
            tmpBmp = tmpBmp.Clone(dummyBmp, System.Drawing.Imaging.PixelFormat.DontCare)

        Catch ex As Exception

            messtr = "Problem beim Speichern der Ausschnitts." & vbCrLf & vbCrLf & _
                    "Originalfehlermeldung:" & vbCrLf & ex.Message

            MessageBox.Show(messtr, "Problem beim Speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End Try

        If tmpBmp Is Nothing Then Exit Sub
        speichernUnterDialogAufrufen(tmpBmp, strVz, strDn, strEx, True, arrFavAlle)

    End Sub


End Class
