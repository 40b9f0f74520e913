' Handles the main window's image editing, view, capture-mode, mouse, info, backup-restore and
' options events, all working on the current tab's picture box (aktPic), its scroll panel
' (aktPnl), its tab page (aktReg), the settings object sett and the frame helper objRb. The crop
' handler copies the current image, cuts the framed region out of the copy, stores the old image
' for undo and only then swaps in the result before switching the frame off. Paint, mouse-leave,
' mouse-up and magnet logic share the fields boolFKAkt, boolRb, rbPos, mP, mPFK, intZoom and
' objRb.Maus, so paint draws whatever those fields hold when it runs. Scaling, rotating and
' cropping each end with the same optional automatic copy and save-as steps taken from the
' settings.
Imports System.IO
Imports System.Text

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form


#Region " MENÜ: BEARBEITUNGEN "

    '=====================================================================================
    ' Rahmenausschnitt horizontal bzw. vertikal übernehmen
    '=====================================================================================
    Private Sub tb_ScrRbHoriVert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrRbHori.Click, tb_ScrRbVert.Click, mnu_ScrRbHori.Click, mnu_ScrRbVert.Click, cnm_RhmHori.Click, cnm_RhmVert.Click

        ' With no image there is nothing to cut, so the handler returns before changing any tool
        ' state.
        If Me.aktPic.Image Is Nothing Then Exit Sub

        ' If hand-cursor mode is active it is unchecked and its click handler is run, so the mode
        ' is left through the same code a user click would use before the frame is evaluated.
        If tb_AnsCursorHand.Checked Then
            tb_AnsCursorHand.Checked = False
            tb_AnsCursorHand_Click(tb_AnsCursorHand, Nothing)
        End If
        ' Declared outside the Try so that Finally can dispose them on every exit path, including
        ' the early Exit Sub after a failed extraction.
        Dim mstream As MemoryStream = Nothing
        Dim bmpKopiequelle As System.Drawing.Bitmap = Nothing
        Try

            Dim intWidth As Integer = Me.aktPic.Image.Width

            '-----------------------------------------------------------------------------
            ' NEU
            '-----------------------------------------------------------------------------
            Dim strItem As String
            Dim bmpNeuScr As System.Drawing.Bitmap
            ' The marking rectangle starts at 0,0 and spans the whole image; it is handed to the
            ' extraction routine and afterwards to auswahlrahmen_Pruefen.
            Dim rctAusschnittsMarkierung As System.Drawing.Rectangle
            ' Rahmbereich bestimmen, Start links, oben
            rctAusschnittsMarkierung = New Rectangle(0, 0, Me.aktPic.Image.Width, Me.aktPic.Image.Height)
            '-----------------------------------------------------------------------------
            strItem = ""
            Dim strZoom As String
            ' Despite its prefix this is an Integer: 11 for a vertical cut, 9 for a horizontal
            ' one, and it is passed to undo_speichern as the first argument.
            Dim strIndex As Integer = 0

            ' The direction comes from the late-bound control name: tb_ScrRbVert, mnu_ScrRbVert
            ' and cnm_RhmVert end in "Vert" and give "v" with 11; the three Hori controls fall to
            ' the Else branch and give "h" with 9.
            If sender.name.ToString.EndsWith("Vert") Then
                strItem = "v"
                strIndex = 11
            Else
                strItem = "h"
                strIndex = 9
            End If

            If strItem = "" Then Exit Sub

            '-----------------------------------------------------------------------------
            ' Aktuelle Grafik als Arbeitskopie speichern
            '-----------------------------------------------------------------------------
            mstream = New MemoryStream()
            ' The current image is encoded as BMP into a memory stream and read back, giving a
            ' separate bitmap to cut from; an image made by Image.FromStream needs its stream kept
            ' open, so the stream is disposed only in Finally.
            aktPic.Image.Save(mstream, Imaging.ImageFormat.Bmp)
            bmpKopiequelle = Image.FromStream(mstream)
            '-----------------------------------------------------------------------------
            ' Selektierten Ausschnitt bestimmen und speichern
            bmpNeuScr = Nothing
            Dim strRiss As String = ""
            ' The Tag of tb_ScrRbRiss is passed as a string, together with the frame thickness and
            ' the direction letter, to the routine that builds the new bitmap.
            Dim strTagInfosRiss As String = CType(tb_ScrRbRiss.Tag, String)
            ' A False result shows the message the routine put into strRiss and leaves everything
            ' untouched: no undo entry is written and the displayed image stays.
            If auswahlrahmenInhaltUebernehmen(rctAusschnittsMarkierung, objRb.DickeRhm, strItem, strTagInfosRiss, bmpKopiequelle, bmpNeuScr, strRiss) = False Then
                MessageBox.Show(strRiss, "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If bmpNeuScr Is Nothing Then Exit Sub
            '-----------------------------------------------------------------------------
            strZoom = Me.tb_ScrZoomWert.Text
            Call auswahlrahmen_Pruefen(rctAusschnittsMarkierung)
            '-----------------------------------------------------------------------------
            ' Aktuelle Grafik in Undo sichern
            Dim strRegUndo As String = Me.aktReg.Text
            ' The undo copy must be taken from the image still shown, together with the tab text
            ' and the direction index; storing it after the swap would save the cut result
            ' instead.
            undo_speichern(strIndex, strRegUndo, aktPic.Image)
            '-----------------------------------------------------------------------------
            ' Bild im Zeichenbereich übernehmen
            aktPic.Image = Nothing
            ' The tab's Tag is set to GEAENDERT to mark the picture as changed, and the
            ' menu/toolbar state is then refreshed for the new image.
            aktPic.Image = bmpNeuScr
            aktReg.Tag = GrafikStatus.GEAENDERT
            Call Menue_Toolbar_GrafikSteuerung(Nothing)
            '-----------------------------------------------------------------------------
            ' Rahmeneinstellungen löschen (erst am Schluss, damit alterRahmen Pos noch da ist)
            tb_ScrRbRhm.Checked = False
            ' Setting Checked to False and calling the click handler switches the frame off
            ' through its normal handler.
            tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
            '-----------------------------------------------------------------------------
            ' Automatische Prozeduren auf Tabelleneinträge
            If sett.AutoKopie = True Then BearbKopie_Click(mnu_BearbKopie, Nothing)
            If sett.AutoSpeichernDialog = True Then mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)

        Catch ex As Exception
            ' Any exception in the steps above ends in a warning that includes the original
            ' exception text; nothing is rethrown.
            MessageBox.Show("Problem beim Übernehmen der Ausschnitts." & vbNewLine & vbNewLine & _
            "Originalfehlermeldung:" & vbNewLine & ex.Message, "Problem bei der Übernahme", MessageBoxButtons.OK, _
                MessageBoxIcon.Warning)
        Finally
            ' The working copy is disposed unless it is the bitmap now shown; the stream is
            ' released after it because the copy was read from that stream.
            If bmpKopiequelle IsNot Nothing AndAlso bmpKopiequelle IsNot aktPic.Image Then bmpKopiequelle.Dispose()
            If mstream IsNot Nothing Then mstream.Dispose()
        End Try

    End Sub


#End Region

#Region " MENÜ: ANSICHT "

    '=====================================================================================
    ' Gitter ein- bzw. ausblenden
    '=====================================================================================
    Private Sub tb_AnsGitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AnsGitter.Click, tb_AnsGitter.Click

        ' Menu item and toolbar button share this handler: the state is read from the sender's
        ' Checked, stored in the field and in sett.GitterAuto, and copied to the other control so
        ' both stay in step.
        boolGitterAnzeigen = sender.checked
        sett.GitterAuto = boolGitterAnzeigen
        If sender.name.startswith("mnu") Then
            Me.tb_AnsGitter.Checked = boolGitterAnzeigen
        Else
            Me.mnu_AnsGitter.Checked = boolGitterAnzeigen
        End If
        ' The redraw lets the paint handler add or drop the grid layer straight away.
        anzeigeAktualisieren()

    End Sub
    Private Sub mnu_AnsLupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AnsLupe.Click

        ' The setting is always stored, but the magnifier group is only shown or hidden while the
        ' display is not minimised.
        boolLupeAnzeigen = sender.checked
        sett.Lupe = boolLupeAnzeigen
        If sett.Anzeige_Minimieren = False Then
            Me.grp_Lupe.Visible = boolLupeAnzeigen
        End If

    End Sub

#End Region

#Region " MENÜ: GRAFIK - Scan "

    '=====================================================================================
    '=====================================================================================
    Private Sub ScreenshotArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_ScrScreen.Click, opt_ScrArea.Click, opt_ScrWindow.Click, opt_ScrElem.Click, tb_ScrScreen.Click, tb_ScrWindow.Click, tb_ScrArea.Click, tb_ScrElem.Click

        ' Clicking an item that is already checked would uncheck it; forcing it back keeps one
        ' capture mode selected at all times, so blnCheck is True in every branch below.
        If sender.checked = False Then
            sender.checked = True
        End If

        Dim strNamefrei As String = sender.name.ToString
        Dim blnCheck As Boolean = sender.checked

        ' Each branch writes the mode string into sett.ScreenshotArt, checks its option item and
        ' leaves exactly one of the four toolbar buttons checked.
        Select Case strNamefrei

            Case "tb_ScrScreen", "opt_ScrScreen"
                If blnCheck Then

                    sett.ScreenshotArt = "Screen"

                    opt_ScrScreen.Checked = True

                    tb_ScrScreen.Checked = True
                    tb_ScrWindow.Checked = False
                    tb_ScrArea.Checked = False
                    tb_ScrElem.Checked = False

                    ' In minimised display the capture settings group stays hidden; otherwise it
                    ' is shown for this mode.
                    If sett.Anzeige_Minimieren Then
                        Me.grp_EinstScreenshot.Visible = False
                    Else
                        Me.grp_EinstScreenshot.Visible = True
                    End If
                    lbl_InfoElemAusgeblendet.Visible = False

                    stb_ScrCur.Visible = True

                    stb_ScrCD.Visible = True
                    stb_ScrCDSek.Visible = True
                    stb_ScrCDAnz.Visible = True

                End If

            Case "tb_ScrWindow", "opt_ScrWindow"
                If blnCheck Then
                    ' Holding only Ctrl while choosing window capture stores "HTML" instead of
                    ' "Window"; the window button is checked either way. With Ctrl plus another
                    ' modifier, ModifierKeys no longer equals Keys.Control and "Window" is stored.
                    If Control.ModifierKeys = Keys.Control Or Control.ModifierKeys = Keys.ControlKey Then
                        sett.ScreenshotArt = "HTML"
                    Else
                        sett.ScreenshotArt = "Window"
                    End If

                    opt_ScrWindow.Checked = True

                    tb_ScrScreen.Checked = False
                    tb_ScrWindow.Checked = True
                    tb_ScrArea.Checked = False
                    tb_ScrElem.Checked = False

                    If sett.Anzeige_Minimieren Then
                        Me.grp_EinstScreenshot.Visible = False
                    Else
                        Me.grp_EinstScreenshot.Visible = True
                    End If
                    lbl_InfoElemAusgeblendet.Visible = False

                    stb_ScrCur.Visible = True

                    stb_ScrCD.Visible = True
                    stb_ScrCDSek.Visible = True
                    stb_ScrCDAnz.Visible = True
                End If

            Case "tb_ScrArea", "opt_ScrArea"
                If blnCheck Then

                    sett.ScreenshotArt = "Area"

                    opt_ScrArea.Checked = True

                    tb_ScrScreen.Checked = False
                    tb_ScrWindow.Checked = False
                    tb_ScrArea.Checked = True
                    tb_ScrElem.Checked = False

                    If sett.Anzeige_Minimieren Then
                        Me.grp_EinstScreenshot.Visible = False
                    Else
                        Me.grp_EinstScreenshot.Visible = True
                    End If
                    lbl_InfoElemAusgeblendet.Visible = False

                    stb_ScrCur.Visible = True

                    stb_ScrCD.Visible = True
                    stb_ScrCDSek.Visible = True
                    stb_ScrCDAnz.Visible = True
                End If


            Case "tb_ScrElem", "opt_ScrElem"
                If blnCheck Then

                    sett.ScreenshotArt = "Element"

                    opt_ScrElem.Checked = True

                    tb_ScrScreen.Checked = False
                    tb_ScrWindow.Checked = False
                    tb_ScrArea.Checked = False
                    tb_ScrElem.Checked = True

                    ' Element capture hides the settings group even when the display is not
                    ' minimised, shows the notice label and hides the cursor and countdown status
                    ' items that the other three modes show.
                    Me.grp_EinstScreenshot.Visible = False
                    lbl_InfoElemAusgeblendet.Visible = True

                    stb_ScrCur.Visible = False

                    stb_ScrCD.Visible = False
                    stb_ScrCDSek.Visible = False
                    stb_ScrCDAnz.Visible = False
                End If


        End Select

    End Sub

#End Region

#Region " Grafik bearbeiten "

    '=====================================================================================
    ' Tritt bei jedem Neuzeichnen auf.
    ' und hat damit reihenweise Auswirkungen
    '=====================================================================================
    Private Sub pic_scr_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Layers are drawn bottom to top: grid, then crosshair, then the selection frame, so the
        ' frame ends up over the other two.
        Dim bmpAktPic As Graphics
        bmpAktPic = e.Graphics

        ' 1. Ebene = GITtER
        If boolGitterAnzeigen = True And intZoom >= sett.GitterProzent Then
            ' The grid is drawn only while it is switched on and the zoom is at or above the
            ' percentage in sett.GitterProzent.
            objRb.FarbeGitter = sett.GitterFarbe
            objRb.Gitter_Zeichnen(bmpAktPic, Me.aktPic.Width, Me.aktPic.Height, objRb.FarbeGitter, intZoom)
        End If

        ' FADENKREUZ Anzeigen
        If boolFKAkt Then
            ' The two crosshair lines run across the full picture box through the stored mouse
            ' point mPFK.
            Dim pa1 As Point = New Point(0, mPFK.Y), pa2 As Point = New Point(Me.aktPic.Width, mPFK.Y)
            Dim pa3 As Point = New Point(mPFK.X, 0), pa4 As Point = New Point(mPFK.X, Me.aktPic.Height)

            ' Line thickness follows the zoom factor through CInt, which rounds halves to even:
            ' zoom 50 gives 0.5, then 0, clamped to 1; zoom 150 gives 2; zoom 250 gives 2.5, then
            ' 2; zoom 300 gives 3.
            Dim intTemp As Integer = 1
            If intZoom <> 100 Then
                intTemp = CInt(Math.Abs(intZoom / 100))
                If intTemp < 1 Then intTemp = 1
            End If
            objRb.DickeRhm = intTemp

            Dim strLinienArt As String = ""
            ' Mouse states 2 and 7 select style "h" and states 4 and 5 select "v"; any other state
            ' passes an empty style.
            Select Case objRb.Maus
                Case 2, 7
                    strLinienArt = "h"
                Case 4, 5
                    strLinienArt = "v"
            End Select

            objRb.Fadenkreuz_Zeichnen(bmpAktPic, pa1, pa2, pa3, pa4, objRb.DickeRhm, sett.FadenkreuzFarbe, Drawing2D.DashStyle.Dot, strLinienArt)

        End If

        If boolRb = True Then
            ' Frame ID 0 means no frame to draw; because this is the last layer, returning here
            ' skips only the frame.
            If objRb.ID = 0 Then Exit Sub
            Dim intTemp As Integer = 1
            If intZoom <> 100 Then
                intTemp = CInt(Math.Abs(intZoom / 100))
                If intTemp < 1 Then intTemp = 1
            End If

            objRb.DickeRhm = intTemp
            ' The frame runs from the anchor rbPos to the current mouse point mP; the text left in
            ' strFrInfo after drawing is shown in the status bar.
            objRb.Punkt1 = rbPos
            objRb.Punkt2 = mP
            objRb.RubberBox_Zeichnen(bmpAktPic, objRb.Punkt1, objRb.Punkt2, objRb.DickeRhm, sett.RahmenFarbe, objRb.LinienArt, strFrInfo, intZoom, sett.RahmenTransparent, sett.RahmenAusschnittOhneLinien)
            Me.stb_InfoRe.Text = strFrInfo
        End If

    End Sub

#End Region

#Region " Zeichenbereich: My.."
    '=====================================================================================
    ' Mausbewegungen:  Standard
    '=====================================================================================
    Private Sub pic_scr_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Leaving the picture clears the magnifier, turns the crosshair off, resets the mouse
        ' state and repaints so the crosshair disappears, then resets the status text and cursor.
        pic_Zoom.Image = Nothing

        boolFKAkt = False
        objRb.Maus = 0
        anzeigeAktualisieren()
        stb_Allg.Text = "-"
        Me.Cursor = Cursors.Default

    End Sub
    '=====================================================================================
    ' Mauspunkt wieder loslassen: auf die Standardwerte zurücksetzen
    '=====================================================================================
    Private Sub pic_Scr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Resetting the mouse state ends any drag; the cursor goes back to the hand when hand mode
        ' is on, otherwise to the default.
        objRb.Maus = 0
        If cursorHand Then
            Me.aktPic.Cursor = Cursors.Hand
        Else
            Me.aktPic.Cursor = Cursors.Default
        End If

    End Sub

    '=====================================================================================
    ' Panel wurde größenverändert
    '=====================================================================================
    Private Sub pnl_pic_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The panel's client size is cached in pnlW and pnlH; with optimal zoom on,
        ' zoomEinstellen(0) recomputes the zoom for the new size.
        pnlW = Me.aktPnl.ClientSize.Width
        pnlH = Me.aktPnl.ClientSize.Height

        If sett.ZoomOptimal = True Then
            zoomEinstellen(0)
        End If

    End Sub

    '=====================================================================================
    ' Magnet-Effekt
    '=====================================================================================
    Private Sub magnetWirkung(ByRef x As Integer, ByRef y As Integer, ByRef M_x As Integer, ByRef M_y As Integer, ByVal BereichErfassen As Boolean)

        ' A magnet value of 0 or less disables snapping; value 2 snaps to edges and, in corners,
        ' to the nearer edge, while other positive values snap only in corner zones. x and y are
        ' overwritten only when a snap happens.
        If byteMagnet <= 0 Then Exit Sub

        ' Magnet Meßpunkte berechnen
        ' 0	1	2
        ' 3	4	5
        ' 6	7	8
        Dim byteMagnetErfassung As Byte
        Dim boolRhmPic As Boolean
        Dim intRangeH As Integer = Me.aktPic.Height
        Dim intRangeW As Integer = Me.aktPic.Width

        ' With BereichErfassen True the zone limits come from intMagnet(0) to intMagnet(3): rows
        ' split at 0 (top) and 1 (bottom), columns at 2 (left) and 3 (right), giving zones 0 to 8
        ' as in the table above.
        If BereichErfassen = True Then

            '=================================================================
            ' Nur Magnet berechnen, noch keine Bereichsanzeige
            ' Punkt wird festgehalten und mit Linken Maustaste richtig 
            ' übernommen.
            ' Wird z.B. auch für Fadenkreuz benötigt
            '=================================================================
            If M_y < intMagnet(0) Then
                byteMagnetErfassung = 1
                If M_x < intMagnet(2) Then byteMagnetErfassung = 0
                If M_x > intMagnet(3) Then byteMagnetErfassung = 2
            ElseIf M_y > intMagnet(1) Then
                byteMagnetErfassung = 7
                If M_x < intMagnet(2) Then byteMagnetErfassung = 6
                If M_x > intMagnet(3) Then byteMagnetErfassung = 8
            Else
                byteMagnetErfassung = 4
                If M_x < intMagnet(2) Then byteMagnetErfassung = 3
                If M_x > intMagnet(3) Then byteMagnetErfassung = 5
            End If
        Else

            '=================================================================
            ' Bereich erfassen: noch keine Magnetsuche, nur Bereich ziehen
            '=================================================================
            If M_y > 0 Then intMagnet(4) = rbPos.Y - 1
            ' While dragging, the limits are set one pixel around the anchor rbPos, so zones are
            ' measured from the anchor: anchor (100,50) gives 49, 51, 99 and 101, and mouse
            ' (120,30) lands in zone 2. A limit is only renewed while the mouse lies inside that
            ' side of the picture, otherwise its previous value stays.
            If M_y < intRangeH Then intMagnet(5) = rbPos.Y + 1
            If M_x > 0 Then intMagnet(6) = rbPos.X - 1
            If M_x < intRangeW Then intMagnet(7) = rbPos.X + 1

            If M_y < intMagnet(4) Then
                byteMagnetErfassung = 1
                If M_x < intMagnet(6) Then byteMagnetErfassung = 0
                If M_x > intMagnet(7) Then byteMagnetErfassung = 2
            ElseIf M_y > intMagnet(5) Then
                byteMagnetErfassung = 7
                If M_x < intMagnet(6) Then byteMagnetErfassung = 6
                If M_x > intMagnet(7) Then byteMagnetErfassung = 8
            Else
                byteMagnetErfassung = 4
                If M_x < intMagnet(6) Then byteMagnetErfassung = 3
                If M_x > intMagnet(7) Then byteMagnetErfassung = 5
            End If
        End If

        ' Snap targets depend on the frame style: without lines, edges are -1 and size-1; with
        ' lines, 0 and size-2. For an 800 pixel wide picture the right edge is 799 in the first
        ' case and 798 in the second.
        boolRhmPic = sett.RahmenAusschnittOhneLinien
        Dim IntOhneLin As Integer = 0
        If boolRhmPic = True Then
            IntOhneLin = -1
            intRangeH = intRangeH - 1
            intRangeW = intRangeW - 1
        Else
            intRangeH = intRangeH - 2
            intRangeW = intRangeW - 2
        End If

        ' Zone 4 never moves the point; edge zones 1, 3, 5 and 7 move only the coordinate across
        ' the edge, and only when the magnet value is 2.
        Select Case byteMagnetErfassung

            Case 4
                Me.aktPic.Cursor = Cursors.Cross

            Case 1
                If byteMagnet = 2 Then
                    Me.aktPic.Cursor = Cursors.PanNorth
                    x = M_x : y = IntOhneLin
                Else
                    Me.aktPic.Cursor = Cursors.Cross
                End If

            Case 3
                If byteMagnet = 2 Then
                    Me.aktPic.Cursor = Cursors.PanWest
                    x = IntOhneLin : y = M_y
                Else
                    Me.aktPic.Cursor = Cursors.Cross
                End If

            Case 5
                If byteMagnet = 2 Then
                    Me.aktPic.Cursor = Cursors.PanEast
                    x = intRangeW : y = M_y
                Else
                    Me.aktPic.Cursor = Cursors.Cross
                End If

            Case 7
                If byteMagnet = 2 Then
                    Me.aktPic.Cursor = Cursors.PanSouth
                    x = M_x : y = intRangeH
                Else
                    Me.aktPic.Cursor = Cursors.Cross
                End If

            ' In the top-left corner with value 2, the point snaps to whichever edge is closer:
            ' mouse (30,10) has x greater than y, so it snaps to the top edge and keeps x 30.
            ' Other magnet values snap straight to the corner.
            Case 0
                If byteMagnet = 2 Then
                    If M_x > M_y Then
                        Me.aktPic.Cursor = Cursors.PanNorth
                        x = M_x : y = IntOhneLin
                    Else
                        Me.aktPic.Cursor = Cursors.PanWest
                        x = IntOhneLin : y = M_y
                    End If
                Else
                    Me.aktPic.Cursor = Cursors.PanNW
                    x = IntOhneLin : y = IntOhneLin
                End If

            Case 2
                If byteMagnet = 2 Then
                    ' The distance to the right edge, intRangeW minus M_x, is compared with the
                    ' distance to the top, M_y, to pick between the top and right edges.
                    If intRangeW - M_x > M_y Then
                        Me.aktPic.Cursor = Cursors.PanNorth
                        x = M_x : y = IntOhneLin
                    Else
                        Me.aktPic.Cursor = Cursors.PanEast
                        x = intRangeW : y = M_y
                    End If
                Else
                    Me.aktPic.Cursor = Cursors.PanNE
                    x = intRangeW : y = IntOhneLin
                End If

            Case 6
                If byteMagnet = 2 Then
                    ' The distance to the left edge, M_x, is compared with the distance to the
                    ' bottom, intRangeH minus M_y.
                    If M_x > intRangeH - M_y Then
                        Me.aktPic.Cursor = Cursors.PanSouth
                        x = M_x : y = intRangeH
                    Else
                        Me.aktPic.Cursor = Cursors.PanWest
                        x = IntOhneLin : y = M_y
                    End If
                Else
                    Me.aktPic.Cursor = Cursors.PanSW
                    x = IntOhneLin : y = intRangeH
                End If

            Case 8
                If byteMagnet = 2 Then
                    ' Both distances are measured to the right and bottom limits; the smaller one
                    ' decides which edge the point snaps to.
                    If intRangeW - M_x > intRangeH - M_y Then
                        Me.aktPic.Cursor = Cursors.PanSouth
                        x = M_x : y = intRangeH
                    Else
                        Me.aktPic.Cursor = Cursors.PanEast
                        x = intRangeW : y = M_y
                    End If
                Else
                    Me.aktPic.Cursor = Cursors.PanSE
                    x = intRangeW : y = intRangeH
                End If

        End Select

    End Sub


    '=====================================================================================
    ' Mausrad -> eingescannte Grafik(en)
    '=====================================================================================
    Private Sub frm_JaldaVo_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Without an image the wheel does nothing.
        If Me.aktPic.Image Is Nothing Then Exit Sub

        Dim boolCtrl As Boolean = False
        ' Only Ctrl on its own switches the wheel to zoom; any other combination scrolls.
        If System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
            boolCtrl = True
        End If

        If e.Delta > 0 Then
            If Not boolCtrl Then
                ' AutoScrollPosition reads back negative offsets but is set with positive values,
                ' so negating the current value keeps the horizontal position and shifts the
                ' vertical one by 10 pixels: a read-back Y of -200 becomes 190, one step up.
                Me.aktPnl.AutoScrollPosition = New Point(0 - Me.aktPnl.AutoScrollPosition.X, -10 - Me.aktPnl.AutoScrollPosition.Y)
            Else
                ' Turning the wheel forward with Ctrl calls the zoom handler with the minus button
                ' as sender; turning it backward passes the plus button.
                Call tb_ScrZoomMinusPlus_Click(tb_ScrZoomMinus, Nothing)
            End If
        Else
            If Not boolCtrl Then
                Me.aktPnl.AutoScrollPosition = New Point(0 - Me.aktPnl.AutoScrollPosition.X, +10 - Me.aktPnl.AutoScrollPosition.Y)
            Else
                Call tb_ScrZoomMinusPlus_Click(tb_ScrZoomPlus, Nothing)
            End If
        End If
    End Sub

#End Region

#Region " Grafik skalieren oder rotieren"

    '=====================================================================================
    ' Wird von Rotiere (mit 1 für Rotieren) und Skalieren (mit 0 für Skalieren) aufgerufen
    '=====================================================================================
    Private Sub GrafSkal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GrafSkal.Click, tb_GrafSkal.Click

        ' The automatic copy and save-as steps only run when the scaling step reports success.
        If grafikUebernahmeNachBearbeitung(0) = False Then Exit Sub
        If sett.AutoKopie = True Then BearbKopie_Click(mnu_BearbKopie, Nothing)
        If sett.AutoSpeichernDialog = True Then mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)

    End Sub
    '=====================================================================================
    '=====================================================================================
    Private Sub GrafRot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_GrafRot.Click, mnu_GrafRot.Click
        ' Rotation takes the same path with argument 1; a False result skips the automatic
        ' follow-ups.
        If grafikUebernahmeNachBearbeitung(1) = False Then Exit Sub
        If sett.AutoKopie = True Then BearbKopie_Click(mnu_BearbKopie, Nothing)
        If sett.AutoSpeichernDialog = True Then mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
    End Sub

#End Region

#Region " MENÜ: INFO "

    '=====================================================================================
    '=====================================================================================
    Private Sub tb_GrafInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GrafInfo.Click, tb_GrafInfo.Click

        ' Klasse für allerlei Info
        Dim objStd As cls_std = New cls_std
        ' Informationsfenster erstellen
        Dim frmJcInfo As frm_InfoText = New frm_InfoText
        ' The text box is made editable and the yes/no buttons are hidden, so the dialog serves as
        ' a plain information window.
        frmJcInfo.txt_info.ReadOnly = False
        frmJcInfo.btn_Ja.Visible = False
        frmJcInfo.btn_Nein.Visible = False

        ' Untersuchen, ob zur Bearbeitung markierte(s) Register vorhanden sind
        Dim strRegLabel As String = ""
        Dim i As Integer = 0
        Dim sb As New StringBuilder

        ' Tabs whose caption begins with "[" are counted and their captions collected; the loop
        ' stops at the first tab with an empty caption, so tabs after it are never counted.
        For Each tabRegeInfo As Object In tab_scr.TabPages
            strRegLabel = tabRegeInfo.text
            If strRegLabel = "" Then Exit For

            ' Grafiken zählen
            If strRegLabel.StartsWith("[") Then
                i += 1
                sb.AppendLine(strRegLabel)
            End If
        Next

        ' Sollen Infos für alle markierten Register erscheinen?
        If i = 0 Then
            frmJcInfo.Text = "Informationen zu Registern in Applikation"
            frmJcInfo.txt_info.Text = "Keines der Register ist markiert bzw. aktuelles Register enthält keine Grafik"

        ElseIf i = 1 Then
            ' Infos zu einem Register abfragen
            Dim strTabTxt As String = Me.aktReg.Text
            ' With exactly one marked tab the current tab decides: if its caption starts with "["
            ' the graphic details are shown, with a trailing "*" removed from the title; otherwise
            ' the collected caption list is shown.
            If strTabTxt.StartsWith("[") Then
                ' hier ist eine Grafik enthalten
                If strTabTxt.EndsWith("*") Then strTabTxt = strTabTxt.Substring(0, strTabTxt.Length - 1)
                frmJcInfo.Text = "Informationen zu Grafik in Register '" & strTabTxt & "'"
                ' The index from regInfoIndex_Ermitteln selects this tab's entry in regInfo for
                ' the text built from the current image.
                Dim intKlick As Integer = regInfoIndex_Ermitteln(aktReg)
                frmJcInfo.txt_info.Text = objStd.grafikInfo_alsText(aktPic.Image, intKlick, regInfo)

            Else
                frmJcInfo.Text = "Information zu markiertem Register"
                frmJcInfo.txt_info.text = "Aktuell ist folgendes  Register zur (Sammel-)Bearbeitung markiert:" & vbNewLine & sb.ToString
            End If

        Else
            ' mehrere Register sind markiert
            frmJcInfo.Text = "Information zu markierten Registern"
            frmJcInfo.txt_info.Text = "Aktuell sind " & i.ToString & " Register zur Sammelbearbeitung markiert:" & vbNewLine & sb.ToString
        End If
        frmJcInfo.txt_info.BackColor = Color.White
        frmJcInfo.ShowDialog()
        ' ShowDialog does not dispose the form on closing, so it is disposed here after the modal
        ' dialog returns.
        frmJcInfo.Dispose()

    End Sub

#End Region

#Region " Beenden "

    '=====================================================================================
    '=====================================================================================
    Private Sub mnu_ExWarmstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExWarmstart.Click

        '-------------------------------------------------------------------------------
        ' Untersuchung, wie viele(n) Grafiken gefunden wurden
        '-------------------------------------------------------------------------------
        Dim i As Integer
        Dim strPf As String = undoPfadSic
        Dim oVzi As New DirectoryInfo(strPf)
        ' The number of files in the undo backup folder undoPfadSic decides between a plain notice
        ' and the restore question.
        i = oVzi.GetFiles().Length
        '-------------------------------------------------------------------------------
        ' Keine Datein gefunden, gleich kompletter Reset
        '-------------------------------------------------------------------------------
        Dim strSicDateien As New ArrayList
        Dim prMsgErg As DialogResult

        If i = 0 Then
            MessageBox.Show("Es wurden keine Dateien im Sicherungsverzeichnis" & _
                        vl & "'" & undoPfadSic & "'" & vl & "gefunden", "Info", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            ' Mindestens eine Datei wurde gefunden, es geht also los
            Do
                ' The question repeats until Yes or No. Cancel opens a file picker in the backup
                ' folder; choosing files adds them and sets the result to Yes to leave the loop,
                ' while closing the picker without a choice asks again.
                prMsgErg = MessageBox.Show("Es wurden " & i.ToString & _
                        " Dateien im Sicherungsverzeichnis" & _
                        vl & "'" & undoPfadSic & "'" & vl & "gefunden." & _
                        vl2 & "Sollen die Dateien in neuen Registern hinzugefügt werden?" & _
                        vl2 & " Ja = Alle Dateien werden hinzugefügt" & _
                        vl & " Nein = Dateien werden nicht hinzugefügt" & _
                        vl & " Abbrechen = Verzeichnis wird zur Dateiauswahl geöffnet", "Grafiken integrieren?", _
                        MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                ' Benutzer wählt, ob alle oder keine Dateien geöffnet werden sollen
                If prMsgErg = DialogResult.Cancel Then

                    '-----------------------------------------------------------------------
                    ' Andere Dateien öffnen
                    '-----------------------------------------------------------------------
                    Dim openFileDialog1 As New OpenFileDialog()
                    openFileDialog1.Title = "Dateien aus letzter Sitzung hinzufügen ..."
                    openFileDialog1.Filter = "Alle Dateien (*.*)|*.*"
                    openFileDialog1.Multiselect = True  ' Bei true können mehrere Dateien ausgewählt werden 
                    openFileDialog1.InitialDirectory = strPf
                    If openFileDialog1.ShowDialog() = DialogResult.OK Then
                        ' Alle ausgewählten Dateien zur Liste hinzufügen
                        strSicDateien.AddRange(openFileDialog1.FileNames)
                        prMsgErg = DialogResult.Yes ' Damit bei Yes abbruch
                    End If

                ElseIf prMsgErg = DialogResult.Yes Then

                    ' Dateien als System.IO.FileInfo an Liste anhängen
                    For Each fi As FileInfo In oVzi.GetFiles("*.*")
                        ' Yes adds the full path of every file in the backup folder, whatever its
                        ' type.
                        strSicDateien.Add(fi.FullName)
                    Next
                End If

            Loop Until prMsgErg = DialogResult.Yes Or prMsgErg = DialogResult.No

            '-----------------------------------------------------------------------
            ' Alte Sicherungsdateien öffnen
            '-----------------------------------------------------------------------
            If strSicDateien.Count > 0 Then
                For Each aktFile As Object In strSicDateien
                    ' Each collected path is opened in list order through dateiOeffnen with True
                    ' as second argument; after No the list is empty and nothing opens.
                    dateiOeffnen(CType(aktFile, String), True)
                Next
            End If

        End If

    End Sub

#End Region

#Region " Einstellungen "

    '=====================================================================================
    '=====================================================================================
    Private Sub mnu_ExOptionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExOptionen.Click

        Dim oOpt As New frm_Opt
        With oOpt
            ' Every hotkey key in sett.HotKeyListe is offered in all four hotkey combo boxes;
            ' selecting index 0 afterwards needs at least one entry, since an empty ComboBox
            ' throws on SelectedIndex 0.
            For Each hs As DictionaryEntry In sett.HotKeyListe
                .cbo_HKScrHotKey.Items.Add(hs.Key)
                .cbo_HKWindHotKey.Items.Add(hs.Key)
                .cbo_HKElemHotKey.Items.Add(hs.Key)
                .cbo_HKAreaHotKey.Items.Add(hs.Key)
            Next
            .cbo_HKScrHotKey.SelectedIndex = 0
            .cbo_HKWindHotKey.SelectedIndex = 0
            .cbo_HKElemHotKey.SelectedIndex = 0
            .cbo_HKAreaHotKey.SelectedIndex = 0

            ' Einstellungen in neues Optionsfenster übertragen
            Dim strFormularFeld As String = ""
            ' A True result signals a problem, with strFormularFeld naming the field; the warning
            ' is shown but the dialog still opens so the value can be corrected there.
            If settings_in_Optionsfenster_uebertragen(strFormularFeld, oOpt) = True Then
                MessageBox.Show("Probleme bei der Uebernahme der Einstellungen fuer '" & _
                                strFormularFeld & "'." & vbNewLine & _
                                "Bitte Daten im folgenden Fenster korrigieren, übernehmen und " & _
                                "Einstellungen erneut speichern beim Beenden des Programms", _
                                "Problem bei der Datenübernahme", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' Settings are taken back only when the dialog closes with OK; any other result
            ' discards the edits, and a True result again signals a transfer problem.
            If oOpt.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Einstellungen aus Optionsfenster übernehmen
                If settings_aus_Optionsfenster_uebernehmen(strFormularFeld, oOpt) = True Then
                    MessageBox.Show("Probleme bei der Uebernahme der Einstellungen aus dem Optionsfenster", _
                                    "Problem bei der Datenübernahme", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End With

    End Sub

#End Region
End Class
