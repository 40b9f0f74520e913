' Applies a drawn selection frame to the current picture, keeps the view and capture-mode toggles
' in step, and drives the selection frame through mouse events on the picture box. The apply
' handlers copy aktPic.Image through a BMP memory stream and build a new bitmap from that copy.
' They put the result into aktPic, mark the tab as changed in aktReg.Tag and switch the frame tool
' off again. The frame is a small state machine in objRb.Status. At 0 it waits for the first
' click, at 1 the second corner follows the mouse, and at 2 the frame is finished and its handles
' or body can be dragged. Paint reads the shared fields (rbPos, mP, mPFK, boolFKAkt, intZoom) that
' the mouse handlers write, which is why those handlers call AnzeigeAktualisieren after changing
' them.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "##### Window-Screenshot aufnehmen #####"

    ''' <summary>
    ''' Crops the current image to the selection frame in place: the old image goes to undo first,
    ''' then the crop replaces it, then the optional copy and save-dialog steps run.
    ''' </summary>
    Private Sub Tb_ScrRbAusschn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrRbAusschn.Click, mnu_ScrRbAusschn.Click, cnm_RhmAusschn.Click
        'Ausschnitt exakt an der Auswahl vornehmen. --> komplett eingerahmt!
        '-----------------------------------------------------------------------------------
        If tb_AnsCursorHand.Checked = True Then
            ' Hand mode is switched off by unchecking its button and running its click handler, so
            ' whatever that handler does on a click also runs here.
            tb_AnsCursorHand.Checked = False
            Call Tb_AnsCursorHand_Click(tb_AnsCursorHand, Nothing)
        End If

        'Zweiten RB handeln
        Dim objRB2 As New Rectangle
        Dim reg As New Region
        Dim strZoom As String = String.Empty
        Dim strInfo As String = String.Empty
        Dim pic2 As Bitmap = Nothing
        'Eigenschaften des Auswahl-Rahmens für "Ausschneiden" ermitteln!
        If AuswahlrahmenInhaltUebernehmen(objRB2, objRB.DickeRhm, strZoom, Nothing, Nothing, pic2, strInfo) = False Then
            ' When the frame data can't be taken, the call returns False and the message it left
            ' in strInfo is shown; objRB2 is the rectangle Clone uses below.
            MessageBox.Show(strInfo, "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'Auswahlrahmen Prüfen auf Gültigkeit
        Call Auswahlrahmen_Pruefen(objRB2)
        'Den Grafikinhalt in eine Variable speichern
        Dim ms As New MemoryStream()
        ' Saving to a BMP stream and loading it back gives a separate bitmap, so the crop is taken
        ' from that copy and not from the image on display.
        aktPic.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
        Dim picVoll As Bitmap = Bitmap.FromStream(ms)
        'Grafik im Picturebox ausschneiden!
        'Zuerst Stream dim-en und die Größe bestimmen!
        Dim picAusschn As Bitmap = picVoll.Clone(objRB2, System.Drawing.Imaging.PixelFormat.DontCare)
        ' Clone throws an OutOfMemoryException when objRB2 reaches outside picVoll; picVoll and
        ' the stream are released only after the crop exists.
        picVoll.Dispose()
        ms.Dispose()
        'hier Ausschnitt behandeln!
        '#######################################################
        'Ausschnitt fertig in picAusschn
        Dim strZoomLevel As String = tb_ScrZoomWert.Text
        ' The undo entry is written before aktPic.Image is replaced, because it is handed the
        ' image still on display; this crop uses undo number 7, the horizontal and vertical
        ' handler uses 9 and 11.
        Dim strRegInfo As String = aktReg.Text
        'Array sichern, Parameter: Nummer,Infotext,aktPic.Image!
        Call Undo_speichern(7, strRegInfo, aktPic.Image)
        'Neues Bild zuweisen
        aktPic.Image = Nothing
        aktPic.Image = picAusschn
        ' Marks the current tab as changed through its Tag before the menus and toolbar are
        ' refreshed from the new state.
        aktReg.Tag = GrafikStatus.GEAENDERT
        Call Menue_Toolbar_GrafikSteuerung(Nothing)
        ' Unchecking the frame button and calling its handler turns the selection frame off the
        ' same way a user click would.
        tb_ScrRbRhm.Checked = False
        Call Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
        ' Optional follow-ups from the settings: run the copy command and open the save-as dialog
        ' on the new image.
        If sett.AutoKopie = True Then Call BearbKopie_Click(mnu_BearbKopie, Nothing)
        If sett.AutoSpeichernDialog = True Then Call Mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
        'Auswahlrahmen nach setzen wieder deaktivieren
        tb_ScrRbRhm.Checked = False
        Call Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
    End Sub

#End Region

#Region "##### Window-Screenshot neues Tab #####"

    ''' <summary>
    ''' Same crop as the in-place version, but the result goes to the last tab instead of replacing
    ''' the current image, no undo entry is written, and any exception is shown in a message box.
    ''' </summary>
    Private Sub Tb_ScrRbTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrRbTab.Click, mnu_ScrRbTab.Click, cnm_RhmTab.Click
        'Ausschnitt exakt an der Auswahl vornehmen. --> komplett eingerahmt!
        If aktPic.Image Is Nothing Then Exit Sub
        Try
            Dim intW As Integer = aktPic.Image.Width   ' .Width
            Dim objRB2 As New Rectangle
            Dim strZoom As String = String.Empty
            Dim strInfo As String = String.Empty
            Dim pic2 As Bitmap = Nothing

            'Eigenschaften des Auswahl-Rahmens für "Ausschneiden" ermitteln!
            If AuswahlrahmenInhaltUebernehmen(objRB2, objRB.DickeRhm, strZoom, Nothing, Nothing, pic2, strInfo) = False Then
                MessageBox.Show(strInfo, "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            'Auswahlrahmen Prüfen auf Gültigkeit
            Call Auswahlrahmen_Pruefen(objRB2)
            'Den Grafikinhalt in eine Variable speichern
            Dim ms As New MemoryStream()
            aktPic.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
            Dim picVoll As Bitmap = Bitmap.FromStream(ms)
            'Grafik im Picturebox ausschneiden!
            'Zuerst Stream dim-en und die Größe bestimmen!
            Dim picAusschn As Bitmap = picVoll.Clone(objRB2, System.Drawing.Imaging.PixelFormat.DontCare)
            picVoll.Dispose()
            ms.Dispose()
            'Neues Tab anlegen und Bild einsetzen!
            tab_scr.SelectedIndex = (tab_scr.TabCount - 1)
            aktPic.Image = picAusschn
            aktReg.Tag = GrafikStatus.GEAENDERT
            ' Unlike the in-place crop, the current zoom text is passed on to the menu and toolbar
            ' refresh.
            Call Menue_Toolbar_GrafikSteuerung(tb_ScrZoomWert.Text)
            tb_ScrRbRhm.Checked = False
            Call Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
            If sett.AutoKopie = True Then Call BearbKopie_Click(mnu_BearbKopie, Nothing)
            If sett.AutoSpeichernDialog = True Then Call Mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
            If Not aktPic.Image Is Nothing Then
                ' Wraps the tab text in square brackets once, e.g. Shot1 becomes [Shot1]; text
                ' that already starts with [ is left as is.
                If aktReg.Text.StartsWith("[") = False Then aktReg.Text = "[" & aktReg.Text & "]"
            End If
        Catch ex As Exception
            ' Any exception from the steps above, including Clone rejecting the rectangle, is
            ' reported with its message instead of being raised further.
            MessageBox.Show("Problem beim Übernehmen der Ausschnitts." & vbNewLine & vbNewLine & _
                            "Originalfehlermeldung:" & vbNewLine & ex.Message, "Problem bei der Übernahme", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "##### Bildausschnitt HORIZONTAL/VERTIKAL übernehmen #####"

    ''' <summary>
    ''' Den RB Horizontal/Vertikal übernehmen und mit der ausgewählten möglichkeit weiterverarbeiten. (Ausschneiden/Hochkopieren etc.)
    ''' </summary>
    Private Sub Tb_ScrRbHoriVert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrRbHori.Click, tb_ScrRbVert.Click, mnu_ScrRbHori.Click, mnu_ScrRbVert.Click, cnm_RhmHori.Click, cnm_RhmVert.Click
        'RB Horizont/Vertikal anpacken
        '###########################################################################
        If aktPic.Image Is Nothing Then Exit Sub
        ' Hand mode is switched off through its own handler before the frame is applied.
        If tb_AnsCursorHand.Checked = True Then
            tb_AnsCursorHand.Checked = False
            Call Tb_AnsCursorHand_Click(tb_AnsCursorHand, Nothing)
        End If
        Try
            Dim intW As Integer = aktPic.Image.Width   ' .Width
            ' The rectangle starts as the whole image and is handed to
            ' AuswahlrahmenInhaltUebernehmen together with the direction and the tag of
            ' tb_ScrRbRiss.
            Dim objRB2 As New Rectangle(0, 0, aktPic.Image.Width, aktPic.Image.Height)
            Dim strZoom As String = String.Empty
            Dim strInfo As String = String.Empty
            Dim strArt As String = String.Empty
            Dim intUndoID As Integer = 0
            ' Late-bound name check: every source whose name ends in Vert (toolbar, menu and
            ' context entry) selects v with undo number 11; all other sources take h with 9.
            If sender.name.ToString.EndsWith("Vert") = True Then
                strArt = "v"
                intUndoID = 11
            Else
                'Horizontales Element anpacken
                strArt = "h"
                intUndoID = 9
            End If
            If strArt = String.Empty Then Exit Sub

            'Den Grafikinhalt in eine Variable speichern
            Dim ms As New MemoryStream()
            aktPic.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
            ' A separate copy of the displayed image is the source given to
            ' AuswahlrahmenInhaltUebernehmen, and its result comes back in pic2; a True result
            ' with pic2 still Nothing ends the handler with image and undo untouched.
            Dim picAusschn As Bitmap = Bitmap.FromStream(ms)
            'Grafik im Picturebox teilen!
            'Zuerst Stream dim-en und die Größe bestimmen!
            Dim pic2 As Bitmap = Nothing

            'Eigenschaften des Auswahl-Rahmens für "Ausschneiden" ermitteln!
            If AuswahlrahmenInhaltUebernehmen(objRB2, objRB.DickeRhm, strArt, tb_ScrRbRiss.Tag, picAusschn, pic2, strInfo) = False Then
                MessageBox.Show(strInfo, "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Wenn es NULL ist, dann scheint es Probleme gegeben zu haben!
            If pic2 Is Nothing Then Exit Sub
            'Auswahlrahmen Prüfen auf Gültigkeit
            Dim strZoomLevel As String = tb_ScrZoomWert.Text
            ' Reaching this point means pic2 holds the result that will replace the image.
            Call Auswahlrahmen_Pruefen(objRB2)
            'Array sichern, Parameter: Nummer,Infotext,aktPic.Image!
            Dim strRegInfo As String = aktReg.Text
            ' Undo receives the image still on display, before pic2 takes its place.
            Call Undo_speichern(intUndoID, strRegInfo, aktPic.Image)
            'Neues Bild zuweisen
            aktPic.Image = Nothing
            aktPic.Image = pic2
            aktReg.Tag = GrafikStatus.GEAENDERT
            Call Menue_Toolbar_GrafikSteuerung(Nothing)
            tb_ScrRbRhm.Checked = False
            Call Tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
            '#######################################################
            If sett.AutoKopie = True Then Call BearbKopie_Click(mnu_BearbKopie, Nothing)
            If sett.AutoSpeichernDialog = True Then Call Mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
        Catch ex As Exception
            MessageBox.Show("Problem beim Übernehmen der Ausschnitts." & vbNewLine & vbNewLine & _
                            "Originalfehlermeldung:" & vbNewLine & ex.Message, "Problem bei der Übernahme", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "##### Ansicht - Einstellungen checken #####"

    ''' <summary>
    ''' The menu item and the toolbar button share this handler; the clicked control's Checked state
    ''' becomes the grid flag and the setting, and the other control is set to match.
    ''' </summary>
    Private Sub Tb_AnsGitter_Click(sender As Object, e As EventArgs) Handles mnu_AnsGitter.Click, tb_AnsGitter.Click
        ' sender is read late bound (checked, name), which compiles only with Option Strict Off.
        boolGitterAnzeigen = sender.checked
        sett.GitterAuto = boolGitterAnzeigen
        ' A sender whose name starts with mnu means the menu was clicked, so the toolbar button is
        ' updated, and the other way round.
        If sender.name.startswith("mnu") Then
            tb_AnsGitter.Checked = boolGitterAnzeigen
        Else
            mnu_AnsGitter.Checked = boolGitterAnzeigen
        End If
        ' Redraws so Paint draws or leaves out the grid according to the new flag.
        Call AnzeigeAktualisieren()
    End Sub

    Private Sub Mnu_AnsLupe_Click(sender As Object, e As EventArgs) Handles mnu_AnsLupe.Click
        boolLupeAnzeigen = sender.checked
        sett.Lupe = CBool(boolLupeAnzeigen)
        ' The magnifier group is shown or hidden only while the display is not minimised; in
        ' minimised mode only the flag and the setting change.
        If sett.Anzeige_Minimieren = False Then grp_Lupe.Visible = CBool(boolLupeAnzeigen)
    End Sub

#End Region

#Region "##### Screenshotart Datei wenn andere Elemente einen CLick erhalten - ANSICHT #####"

    ''' <summary>
    ''' Keeps the four capture modes exclusive across option buttons and toolbar buttons and stores
    ''' the chosen mode in sett.ScreenshotArt.
    ''' </summary>
    Private Sub ScreenshotArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_ScrScreen.Click, opt_ScrArea.Click, opt_ScrWindow.Click, opt_ScrElem.Click, tb_ScrScreen.Click, tb_ScrWindow.Click, tb_ScrArea.Click, tb_ScrElem.Click
        'Die Dateiart-Optionen auf KLICK mitschreiben / einstellen.
        If sender.checked = False Then sender.checked = True

        ' The sender has just been forced back to checked, so clicking an active mode never turns
        ' it off and boolChecked is True at this point.
        Dim strName As String = sender.name.ToString
        Dim boolChecked As Boolean = sender.checked
        ' The case is chosen by control name, so a control whose name isn't listed here changes
        ' nothing.
        Select Case strName
            Case "tb_ScrScreen", "opt_ScrScreen"
                If boolChecked = True Then
                    'SENDER ist SCREEN
                    sett.ScreenshotArt = "Screen"
                    opt_ScrScreen.Checked = True
                    tb_ScrScreen.Checked = True
                    tb_ScrWindow.Checked = False
                    tb_ScrArea.Checked = False
                    tb_ScrElem.Checked = False
                    ' The capture settings group is visible only when the display is not
                    ' minimised.
                    If sett.Anzeige_Minimieren = False Then
                        grp_EinstScreenshot.Visible = True
                    Else
                        grp_EinstScreenshot.Visible = False
                    End If
                    lbl_InfoElemAusgeblendet.Visible = False
                    stb_ScrCur.Visible = True
                    stb_ScrCD.Visible = True
                    stb_ScrCDSek.Visible = True
                    stb_ScrCDAnz.Visible = True
                End If
            Case "tb_ScrWindow", "opt_ScrWindow"
                ' With Ctrl held while choosing the window mode the mode is stored as HTML instead
                ' of Window; the controls shown are the same in both cases.
                If boolChecked = True Then
                    'SENDER ist WINDOW
                    If (System.Windows.Forms.Control.ModifierKeys = Keys.Control) Or (System.Windows.Forms.Control.ModifierKeys = Keys.ControlKey) Then
                        sett.ScreenshotArt = "HTML"
                    Else
                        sett.ScreenshotArt = "Window"
                    End If
                    opt_ScrWindow.Checked = True
                    tb_ScrScreen.Checked = False
                    tb_ScrWindow.Checked = True
                    tb_ScrArea.Checked = False
                    tb_ScrElem.Checked = False
                    If sett.Anzeige_Minimieren = False Then
                        grp_EinstScreenshot.Visible = True
                    Else
                        grp_EinstScreenshot.Visible = False
                    End If
                    lbl_InfoElemAusgeblendet.Visible = False
                    stb_ScrCur.Visible = True
                    stb_ScrCD.Visible = True
                    stb_ScrCDSek.Visible = True
                    stb_ScrCDAnz.Visible = True
                End If
            Case "tb_ScrArea", "opt_ScrArea"
                If boolChecked = True Then
                    'SENDER ist AREA
                    sett.ScreenshotArt = "Area"
                    opt_ScrArea.Checked = True
                    tb_ScrScreen.Checked = False
                    tb_ScrWindow.Checked = False
                    tb_ScrArea.Checked = True
                    tb_ScrElem.Checked = False
                    If sett.Anzeige_Minimieren = False Then
                        grp_EinstScreenshot.Visible = True
                    Else
                        grp_EinstScreenshot.Visible = False
                    End If
                    lbl_InfoElemAusgeblendet.Visible = False
                    stb_ScrCur.Visible = True
                    stb_ScrCD.Visible = True
                    stb_ScrCDSek.Visible = True
                    stb_ScrCDAnz.Visible = True
                End If
            Case "tb_ScrElem", "opt_ScrElem"
                If boolChecked = True Then
                    'SENDER ist ELEMENT
                    sett.ScreenshotArt = "Element"
                    opt_ScrElem.Checked = True
                    tb_ScrScreen.Checked = False
                    tb_ScrWindow.Checked = False
                    tb_ScrArea.Checked = False
                    tb_ScrElem.Checked = True
                    ' Element mode hides the capture settings and the cursor and countdown status
                    ' items and shows the info label, regardless of the minimised setting.
                    grp_EinstScreenshot.Visible = False
                    lbl_InfoElemAusgeblendet.Visible = True
                    stb_ScrCur.Visible = False
                    stb_ScrCD.Visible = False
                    stb_ScrCDSek.Visible = False
                    stb_ScrCDAnz.Visible = False
                End If
        End Select
    End Sub

#End Region

#Region "##### Pic_scr-Einstellungen #####"

    ''' <summary>
    ''' Draws the overlays on the picture in a fixed order: grid, crosshair, then selection frame,
    ''' all from the state the mouse handlers set.
    ''' </summary>
    Private Sub Pic_scr_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        'Das Paint-Event liegt nur im Picbox-Bereich. Also alles, was im Anzeigeranum liegt, wird noch als andere Objekte erscheinen.
        Dim g As Graphics = e.Graphics
        ' Nearest-neighbour interpolation applies to everything this handler draws on e.Graphics
        ' below.
        g.InterpolationMode = InterpolationMode.NearestNeighbor

        'Gitter zeichnen, wenn aktiv!
        If boolGitterAnzeigen = True And Me.intZoom >= sett.GitterProzent Then
            objRb.FarbeGitter = sett.GitterFarbe
            objRb.Gitter_Zeichnen(g, aktPic.Width, aktPic.Height, objRb.FarbeGitter, intZoom)
        End If
        'Fadenkreuz zeichnen
        If boolFKAkt = True Then
            Dim p1 As New Point(0, mPFK.Y)
            Dim p2 As New Point(aktPic.Width, mPFK.Y)
            Dim p3 As New Point(mPFK.X, 0)
            Dim p4 As New Point(mPFK.X, aktPic.Height)
            Dim intLW As Integer = 1
            If Me.intZoom <> 100 Then
                ' Line width follows the zoom, e.g. 300% gives 3; the Double result is rounded to
                ' even when stored as Integer, so 250% gives 2 and 50% gives 0, which the next
                ' line raises to 1.
                intLW = Math.Abs(Me.intZoom / 100)
                If intLW < 1 Then intLW = 1
            End If
            'DickeRhm
            objRb.DickeRhm = intLW
            'für Richtung
            Dim strArt As String = String.Empty
            ' While a middle handle is dragged the crosshair gets a direction: handles 2 and 7
            ' (top and bottom middle) give h, handles 4 and 5 (left and right middle) give v, all
            ' other values give none.
            Select Case objRb.Maus
                Case 2, 7
                    'vertikales Element kopieren
                    strArt = "h"
                Case 4, 5
                    'horizontales Element kopieren
                    strArt = "v"
            End Select
            Me.objRb.Fadenkreuz_Zeichnen(g, p1, p2, p3, p4, objRb.DickeRhm, sett.FadenkreuzFarbe, Drawing2D.DashStyle.Dot, strArt)
        End If

        ' The frame is drawn only while the frame tool is on and a frame has been started;
        ' MouseDown sets ID to 1 on the first click.
        If Me.boolRB = True Then
            'RubberBox ist AKTIV
            If Me.objRb.ID <> Nothing Then
                'RubberBox aufgezogen
                Dim intLW As Integer = 1
                If Me.intZoom <> 100 Then
                    intLW = Math.Abs(Me.intZoom / 100)
                    If intLW < 1 Then intLW = 1
                End If
                'DickeRhm
                objRb.DickeRhm = intLW

                ' The frame is drawn between rbPos (first corner) and mP (second corner or live
                ' mouse point), and strFrInfo is then shown in the status bar.
                objRb.Punkt1 = rbPos
                objRb.Punkt2 = mP
                objRb.RubberBox_Zeichnen(g, objRb.Punkt1, objRb.Punkt2, objRb.DickeRhm, sett.RahmenFarbe, objRb.LinienArt, strFrInfo, Me.intZoom, sett.RahmenTransparent, sett.RahmenAusschnittOhneLinien)
                stb_InfoRe.Text = strFrInfo
            End If
        End If
    End Sub

#End Region

#Region "####### Pic_scr MOUSE Events #######"

    ''' <summary>
    ''' [EVENT] MOUSEDOWN --> Punkte erzeugen
    ''' </summary>
    Private Sub Pic_scr_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        kontextMenue = False
        Dim _Fkt As New Cls_std
        Dim X As Integer = e.X
        Dim Y As Integer = e.Y
        ' In hand mode a press only records the anchor point in mPFK, which MouseMove uses to
        ' scroll the panel while the left button is held.
        If Me.cursorHand = True Then
            aktPic.Cursor = System.Windows.Forms.Cursors.Hand
            Me.mPFK = New System.Drawing.Point(X, Y)
            Exit Sub
        End If

        If boolRB = True Then
            'RubberBox ist AKTIV
            'X und Y bestimmen (passend nach MagnetMachen)
            aktPic.Cursor = System.Windows.Forms.Cursors.Cross
            ' Status 0: the first click fixes the start corner in rbPos and rbPos_Ori and moves
            ' the frame to status 1.
            If objRb.Status = 0 Then
                'RB NEU aufziehen
                objRb.ID = 1
                Me.rbPos_Ori = New Point(X, Y)
                Me.rbPos = New Point(X, Y)
                ' A pending magnet is applied to X and Y and then used up: byteMagnet goes back to
                ' 0 and both start points are built again from X and Y.
                If byteMagnet > 0 Then
                    MagnetWirkung(X, Y, e.X, e.Y, True)
                    Me.byteMagnet = 0
                    Call MagnetStatusAnzeige(False, False, True)
                    Me.rbPos_Ori = New Point(X, Y)
                    Me.rbPos = New Point(X, Y)
                End If

                objRb.Status = 1
                ' intZoomRb records the zoom at which the points were taken; MouseMove divides by
                ' intZoom/intZoomRb to get back to these coordinates.
                Me.intZoomRb = Me.intZoom
                Me.boolFKAkt = True
                strFrInfo = "[-/-]"
                stb_InfoRe.Text = strFrInfo
            ElseIf objRb.Status = 1 Then
                'Ersten Punkt verschieben
                Me.mP = New Point(Me.mP.X, Me.mP.Y)
                ' Status 1: the second click keeps the end corner mP last set by MouseMove, copies
                ' it to mp_Ori and finishes the frame as status 2.
                Me.mp_Ori = New Point(Me.mP.X, Me.mP.Y)
                If byteMagnet > 0 Then
                    ' For the second corner the magnet's last argument is the inverse of
                    ' sett.MagnetMax_2terPunkt, while the first corner always passes True.
                    MagnetWirkung(mP.X, mP.Y, e.X, e.Y, Not sett.MagnetMax_2terPunkt)
                    Me.byteMagnet = 0
                    Call MagnetStatusAnzeige(False, False, True)
                    Me.mP = New Point(Me.mP.X, Me.mP.Y)
                    Me.mp_Ori = New Point(Me.mP.X, Me.mP.Y)
                    objRb.Punkt1 = rbPos
                    objRb.Punkt2 = mP
                End If
                aktPic.Cursor = System.Windows.Forms.Cursors.Default
                objRb.Status = 2
                Me.intZoomRb = Me.intZoom
                Me.boolFKAkt = False
                Call Rahmen_Anzeige()
                ' When the helper returns True the corners are written back, so Punkt1 and Punkt2
                ' match rbPos and mP again.
                If _Fkt.Rechteckpunkte_vereinheitlichen_2Punkte(rbPos, mP) = True Then
                    objRb.Punkt1 = rbPos
                    objRb.Punkt2 = mP
                End If
            ElseIf objRb.Status = 2 Then
                ' Status 2: mPos holds the press point as the starting reference when the whole
                ' frame is moved in MouseMove.
                mPos = New Point(e.X, e.Y)
                ' A result of 0 or more means the press hit the frame and becomes objRb.Maus, the
                ' handle number MouseMove acts on (1 to 8 edges and corners, 9 the whole frame).
                If objRb.RubberBox_unterMaus(X, Y, Nothing) >= 0 Then
                    'Maus innerhalb des hinzugefügten Rahmens ist gerade RbID aus Block anklicken - RahmenAktionen.vb
                    objRb.Maus = objRb.RubberBox_unterMaus(X, Y, Nothing)
                Else
                    'Auswahlrahmen wird neu gesetzt, alter wird gelöscht.
                    Call AnzeigeAktualisieren()
                    ' A press outside the frame redraws the view and resets the size text.
                    strFrInfo = "[-/-]"
                    stb_InfoRe.Text = strFrInfo
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the picture clears the magnifier, turns off the crosshair, drops any handle in use
    ''' and redraws.
    ''' </summary>
    Private Sub Pic_scr_MouseLeave(sender As Object, e As EventArgs)
        'Wenn die Maus nicht auf dem PIC_SCR behandelt wird, die Lupe leeren
        '###############################################################
        pic_zoom.Image = Nothing
        Me.boolFKAkt = False
        objRb.Maus = 0
        Call AnzeigeAktualisieren()
        stb_Allg.Text = "-"
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' [EVENT] MOUSEMOVE
    ''' </summary>
    Private Sub Pic_scr_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Auf diese Aktionen wird bei MouseMove abgefragt:
        '-) Frage ob Lupe aktiv --> Lupe bei Rechteck mitbewegen
        '-) Ansonsten Koordinaten anzeigen
        '________________________________________________________
        'X und Y bestimmen (passend nach MagnetMachen)
        Dim X As Integer = e.X
        Dim Y As Integer = e.Y

        ' Panning: while hand mode is on and the left button is held, the panel scrolls by the
        ' distance from the anchor stored on MouseDown.
        If cursorHand And Control.MouseButtons = MouseButtons.Left Then
            aktPic.Cursor = System.Windows.Forms.Cursors.Hand
            'xyNeu laden
            Dim xx As Integer = Me.mPFK.X - X
            ' AutoScrollPosition reads back negative offsets but is set with positive ones, hence
            ' the subtraction: scrolled 100 (reads -100), anchor x 50, mouse x 30 gives xx 20 and
            ' a new position of 120.
            Dim yy As Integer = Me.mPFK.Y - Y
            'Alte xy ist unbekannt.....
            aktPnl.AutoScrollPosition = New System.Drawing.Point(xx - aktPnl.AutoScrollPosition.X, yy - aktPnl.AutoScrollPosition.Y)
            Call AnzeigeAktualisieren()

        Else
            ' Cursor choice: hand in hand mode, otherwise the cross while the frame tool is on,
            ' otherwise the default.
            If cursorHand Then
                aktPic.Cursor = System.Windows.Forms.Cursors.Hand
            ElseIf boolRB = True Then
                aktPic.Cursor = System.Windows.Forms.Cursors.Cross
            ElseIf cursorHand = True Then
                aktPic.Cursor = System.Windows.Forms.Cursors.Hand
            Else
                aktPic.Cursor = System.Windows.Forms.Cursors.Default
            End If

            ' The frame status decides what the mouse moves: the crosshair (0), the open second
            ' corner (1) or a handle of the finished frame (2).
            If boolRb = True Then
                'RubberBox ist AKTIV
                If objRb.Status = 0 Then
                    'Rahmen wird neu aufgezogen
                    If byteMagnet > 0 Then MagnetWirkung(X, Y, e.X, e.Y, True)
                    ' Until the first corner is set, the crosshair simply follows the mouse.
                    Me.boolFKAkt = True
                    Me.mPFK = New Point(X, Y)
                    Call AnzeigeAktualisieren()
                ElseIf objRb.Status = 1 Then
                    'ersten Punkt bewegen
                    If byteMagnet > 0 Then MagnetWirkung(X, Y, e.X, e.Y, Not sett.MagnetMax_2terPunkt)
                    Me.boolFKAkt = True
                    ' mP follows the mouse, so Paint shows the frame growing from rbPos; its value
                    ' at the next click becomes the second corner.
                    Me.mP = New Point(X, Y)
                    Me.mPFK = New Point(X, Y)
                    Call AnzeigeAktualisieren()
                ElseIf objRb.Status = 2 Then
                    'fertiger Rahmen
                    If cursorHand = True Then Exit Sub
                    ' A handle is dragged only while Maus is above 0; MouseUp clears it.
                    If objRb.Maus > 0 Then
                        ' When the whole frame is moved (9) the crosshair stays where it is.
                        If Not Me.objRb.Maus = 9 Then
                            Me.boolFKAkt = True
                            Me.mPFK = New Point(X, Y)
                        End If
                        ' rX and rY are the mouse position in image pixels, e.g. X 150 at 200%
                        ' zoom gives 75, with fractions dropped by integer division.
                        Dim rX As Integer = (X * 100) \ (intZoom)
                        Dim rY As Integer = (Y * 100) \ (intZoom)
                        'Nur wenn Maus wirklich geklickt ist und sich der Rahmen ändern soll!
                        Dim Bx As Integer = aktPic.Width
                        Dim By As Integer = aktPic.Height
                        Dim minX As Integer = 0
                        Dim maxY As Integer = By
                        Dim maxX As Integer = Bx
                        ' Limits in display pixels from the picture box size: without frame lines
                        ' X and Y may go from -1 to size-1, otherwise from 0 to size-2, e.g. 398
                        ' for a box 400 wide.
                        If sett.RahmenAusschnittOhneLinien = True Then
                            minX = -1
                            maxY = By - 1
                            maxX = Bx - 1
                        Else
                            maxY = By - 2
                            maxX = Bx - 2
                        End If

                        ' The lower limit is checked against the image coordinates rX and rY, the
                        ' upper limits against X and Y; minX is the lower limit for both axes.
                        If rX < minX Then
                            'x links
                            X = minX
                        End If
                        If rY < minX Then
                            'y oben
                            Y = minX
                        End If
                        If X > maxX Then
                            'x rechts
                            X = maxX
                        End If
                        If Y > maxY Then
                            Y = maxY
                        End If

                        ' newWidth and newHeight stay positive while the mouse is left of or above
                        ' the right or bottom corner, dWidth and dHeight while it is right of or
                        ' below the left or top corner; each case below exits when its move would
                        ' make the frame zero-sized or turn it inside out.
                        Dim newWidth As Integer = mP.X - X
                        Dim newHeight As Integer = mP.Y - Y
                        Dim dWidth As Integer = X - rbPos.X
                        Dim dHeight As Integer = Y - rbPos.Y
                        Dim relZoom As Single
                        Select Case objRb.Maus
                            ' Handles run row by row: 1 to 3 along the top, 4 and 5 at the sides,
                            ' 6 to 8 along the bottom; each one moves only the coordinates of the
                            ' edges it touches.
                            Case 1
                                'links oben
                                If newWidth <= 0 Or newHeight <= 0 Then Exit Sub
                                rbPos = New Point(X, Y)
                            Case 2
                                'mitte oben
                                If newHeight <= 0 Then Exit Sub
                                rbPos = New Point(rbPos.X, Y)
                            Case 3
                                'rechts oben
                                If dWidth <= 0 Or newHeight <= 0 Then Exit Sub
                                rbPos = New Point(rbPos.X, Y)
                                mP = New Point(X, mP.Y)
                            Case 4
                                'links mitte
                                If newWidth <= 0 Then Exit Sub
                                rbPos = New Point(X, rbPos.Y)
                            Case 5
                                'rechts mitte
                                If dWidth <= 0 Then Exit Sub
                                mP = New Point(X, mP.Y)
                            Case 6
                                'links unten
                                If newWidth <= 0 Or dHeight <= 0 Then Exit Sub
                                rbPos = New Point(X, rbPos.Y)
                                mP = New Point(mP.X, Y)
                            Case 7
                                'mitte unten
                                If dHeight <= 0 Then Exit Sub
                                mP = New Point(mP.X, Y)
                            Case 8
                                'rechts unten
                                If dWidth <= 0 Or dHeight <= 0 Then Exit Sub
                                mP = New Point(X, Y)
                            ' Moving the whole frame: the offset is the distance from mPos, the
                            ' previous mouse point, e.g. mPos.X 100 and X 110 give -10 and shift
                            ' both corners 10 to the right.
                            Case 9
                                'ganzen Rahmen bewegen
                                newWidth = mPos.X - X
                                newHeight = mPos.Y - Y
                                ' A move past the left or top limit replaces the offset with minX,
                                ' and one that would put the far corner at or past maxX or maxY
                                ' sets it to 0, so the frame stops at the edge.
                                If rbPos.X - newWidth < minX Then newWidth = minX
                                If mP.X - newWidth >= maxX Then newWidth = 0
                                If rbPos.Y - newHeight < minX Then newHeight = minX
                                If mP.Y - newHeight >= maxY Then newHeight = 0

                                rbPos = New Point(rbPos.X - newWidth, rbPos.Y - newHeight)
                                mP = New Point(mP.X - newWidth, mP.Y - newHeight)
                        End Select
                        ' Converts the corners back to the zoom at which the frame was set: made
                        ' at 100% and now at 200% gives relZoom 2, so rbPos (80,40) becomes
                        ' rbPos_Ori (40,20).
                        relZoom = (intZoom / intZoomRb)
                        Me.rbPos_Ori = New Point((rbPos.X / relZoom), (rbPos.Y / relZoom))
                        Me.mp_Ori = New Point((mP.X / relZoom), (mP.Y / relZoom))
                        objRb.Punkt1 = rbPos
                        objRb.Punkt2 = mP
                        ' mPos moves to the current point so the next case 9 move uses only the
                        ' new distance.
                        mPos = New Point(X, Y)
                        Call Me.AnzeigeAktualisieren()
                    ElseIf Me.objRb.RubberBox_unterMaus(X, Y, Nothing) >= 0 Then
                        'Mauszeiger ist im InnerRect des Rahmen, RB wird markiert
                        Dim g As Graphics = aktPic.CreateGraphics
                        ' Hovering inside the finished frame highlights it by drawing straight
                        ' onto the picture box; this mark is not part of Paint and goes away at
                        ' the next repaint.
                        Me.objRb.RubberBox_Markieren(g, 1, sett.RahmenFarbe)
                        g.Dispose()
                    Else
                        Call Me.AnzeigeAktualisieren()
                    End If
                    ' The crosshair is turned off after each move over a finished frame.
                    boolFKAkt = False
                End If
            End If

            'LUPE BEWEGEN: Immer wenn die Maus bewegt wird
            Dim pbW As Integer = pic_zoom.Width
            Dim pbH As Integer = pic_zoom.Height
            ' The magnifier shows a fifth of pic_zoom's size enlarged five times, e.g. a 200 by
            ' 150 box shows a 40 by 30 area.
            Dim intLupenZoom As Integer = 5 'Dim der Lupe prozentual
            'Zoombereich noch vorgeben / manuell überschreiben!
            If sett.Lupe = True And sett.Anzeige_Minimieren = False Then
                Dim xxx As Integer = pbW \ intLupenZoom
                Dim yyy As Integer = pbH \ intLupenZoom

                ' xy is the mouse point in this form's client coordinates, and it is used as the
                ' source point in the device context of the foreground window.
                Dim xy As System.Drawing.Point = Me.PointToClient(System.Windows.Forms.Control.MousePosition)
                Dim desk As IntPtr = Cls_API.GetForegroundWindow
                Dim dc As IntPtr = Cls_API.GetDC(desk)
                Dim picLu As New Bitmap(pbW, pbH)
                Dim gR As Graphics = Graphics.FromImage(picLu)
                Dim pointHDcLu As IntPtr = gR.GetHdc

                ' BitBlt copies a block the size of the box into picLu, starting half the
                ' magnified area left of and above the mouse, so the area around the mouse lands
                ' at picLu's top left.
                Cls_API.BitBlt(pointHDcLu, 0, 0, pbW, pbH, dc, xy.X - (xxx / 2), xy.Y - (yyy / 2), &HCC0020)

                ' GetDC is paired with ReleaseDC, and GetHdc with ReleaseHdc, before the graphics
                ' are used again or disposed.
                Cls_API.ReleaseDC(desk, dc)
                gR.ReleaseHdc(pointHDcLu)
                Dim gZoom As Graphics = pic_zoom.CreateGraphics
                ' Only the top-left xxx by yyy part of picLu is scaled up to fill pic_zoom; it is
                ' drawn directly, so it isn't kept across repaints.
                gZoom.DrawImage(picLu, New Rectangle(0, 0, pbW, pbH), New Rectangle(0, 0, xxx, yyy), GraphicsUnit.Pixel)
                gZoom.Dispose()
                gR.Dispose()
                picLu.Dispose()
            End If
            ' The status bar shows the mouse in image pixels, e.g. X 300 at 150% zoom shows 200.
            stb_Allg.Text = "Cursorposition: x=" & (X * 100) \ (intZoom) & " / y=" & (Y * 100) \ (intZoom)
        End If
    End Sub

    ''' <summary>
    ''' [EVENT] MOUSEUP
    ''' </summary>
    Private Sub Pic_Scr_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        '#####################################################
        objRb.Maus = Nothing
        ' Clearing Maus above ends any handle drag, so later moves stop changing the frame; the
        ' cursor returns to hand or default.
        If cursorHand = True Then
            aktPic.Cursor = System.Windows.Forms.Cursors.Hand
        Else
            aktPic.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' [EVENT] Panel wird geresized
    ''' </summary>
    Private Sub Pnl_pic_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' The panel's client size is kept in pnlW and pnlH, and with optimal zoom switched on
        ' ZoomEinstellen(0) recalculates the zoom after every resize.
        pnlW = aktPnl.ClientSize.Width
        pnlH = aktPnl.ClientSize.Height
        'Neuzoomen, wenn die Option angegeben ist.
        If sett.ZoomOptimal = True Then Call ZoomEinstellen(0)
    End Sub

#End Region

End Class
