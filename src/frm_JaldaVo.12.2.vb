' Controls how the current tab's picture is shown and cut. It zooms that picture, shows or hides
' the selection frame, picks the break-line style, and crops the frame's content either into the
' current tab or into the last tab. Every zoom route ends in zoomEinstellen: the zoom box, the +/-
' buttons, the auto-fit toggle and the one-off fit. zoomEinstellen reads or receives a percentage,
' limits it, resizes aktPic, rescales the frame points and refreshes the display. The handlers
' share state through sett, intZoom, zoomOptTemp, boolRb, objRb, byteMagnet, aktPic and aktReg.
' Several handlers are called directly with a control as sender, so that control's Checked state
' must be set before the call.
Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "1. Fenster- und Mausklickereignisfunktionen"
#Region "Strip.Scr - Zoom"
    ''' <summary>
    ''' When the box has focus, the user picked an entry, so permanent auto-fit is switched off
    ''' through its own handler (which also zooms). Otherwise the change came from code and
    ''' zoomEinstellen runs directly.
    ''' </summary>
    Private Sub tb_ScrZoomWert_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrZoomWert.SelectedIndexChanged
        '20151117
        If tb_ScrZoomWert.Focused Then
            ' Must come before the call, because tb_ScrZoomOptAuto_Click copies sender.Checked
            ' into sett.ZoomOptimal.
            tb_ScrZoomOptAuto.Checked = False
            tb_ScrZoomOptAuto_Click(tb_ScrZoomOptAuto, Nothing)
        Else
            zoomEinstellen()
        End If
    End Sub
    Private Sub tb_ScrZoomWert_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tb_ScrZoomWert.KeyDown

        ' Enter applies the typed value. Plus and minus keys are swallowed so they never reach the
        ' text. Backspace is rebuilt by hand. E and R toggle byteMagnet between off (0) and mode 1
        ' or mode 2.
        Select Case e.KeyCode
            Case Keys.Enter
                ' Auto-fit is cleared in the setting and in both controls first; otherwise
                ' zoomEinstellen would replace the typed value with the fit value.
                sett.ZoomOptimal = False
                tb_ScrZoomOptAuto.Checked = False
                mnu_ScrZoomEinpAuto.Checked = False
                zoomEinstellen()

            Case Keys.Oemplus
                '20140217 neu
                e.SuppressKeyPress = True

            Case Keys.Add
                '20140217 neu
                e.SuppressKeyPress = True

            Case Keys.OemMinus
                e.SuppressKeyPress = True

            Case Keys.Subtract
                '20140217 neu
                e.SuppressKeyPress = True

            Case Keys.Back
                ''20101110 manuell einfügen
                e.SuppressKeyPress = True

                ' Backspace is done manually on the text. Example without a selection: "150%" with
                ' the caret at 3 gives "15" + "%" = "15%", and the caret goes to 2.
                Dim st As String = tb_ScrZoomWert.Text
                If st = "" Then Exit Sub
                Dim sl As Integer = tb_ScrZoomWert.SelectionStart
                Dim sle As Integer = tb_ScrZoomWert.SelectionLength
                ' Caret at the very start with nothing selected: there is nothing to delete.
                If sl = 0 And sle = 0 Then
                    Exit Sub
                End If
                ' A selection is removed as a whole. Example: "150%" with start 1 and length 2
                ' gives "1%". sl is raised by one so that sl - 1 below puts the caret back at 1.
                If sle >= 1 Then
                    Dim einsbis As Integer = sl + sle

                    st = st.Substring(0, sl) + st.Substring(einsbis)
                    sl = sl + 1
                Else
                    Dim einsbis As Integer = sl

                    st = st.Substring(0, sl - 1) + st.Substring(einsbis)
                End If
                tb_ScrZoomWert.Text = st
                tb_ScrZoomWert.SelectionStart = sl - 1
            Case Keys.E
                '20150313
                e.SuppressKeyPress = True
                ' Pressing E while mode 1 is on turns it off and restores the cross cursor.
                ' Pressing E from off or from mode 2 switches straight to mode 1, with the first
                ' flag of magnetStatusAnzeige set.
                If byteMagnet = 1 Then
                    byteMagnet = 0
                    magnetStatusAnzeige(False, False, True)
                    aktPic.Cursor = Cursors.Cross
                Else
                    byteMagnet = 1
                    magnetStatusAnzeige(True, False, True)
                End If
            Case Keys.R
                e.SuppressKeyPress = True
                ' Same toggle as E, but for mode 2, with the second flag of magnetStatusAnzeige
                ' set.
                If byteMagnet = 2 Then
                    byteMagnet = 0
                    magnetStatusAnzeige(False, False, True)
                    aktPic.Cursor = Cursors.Cross
                Else
                    byteMagnet = 2
                    magnetStatusAnzeige(False, True, True)
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Only acts when the box was left empty. zoomEinstellen then sees the empty text and reloads
    ''' the value stored for the current register.
    ''' </summary>
    Private Sub tb_ScrZoomWert_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrZoomWert.Leave
        ''Zoom behandeln, wenn das Textfeld den Fokus verliert und leer ist

        If tb_ScrZoomWert.Text <> "" Then Exit Sub
        zoomEinstellen()
    End Sub
    ''' <summary>
    ''' Shared by the toolbar button and the menu item. The sender's Checked becomes the setting,
    ''' and the other control is made to match. The late-bound sender.checked and sender.name need
    ''' an object that has those members.
    ''' </summary>
    Private Sub tb_ScrZoomOptAuto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrZoomOptAuto.Click, mnu_ScrZoomEinpAuto.Click
        sett.ZoomOptimal = sender.checked
        If sender.name.startswith("mnu") Then
            tb_ScrZoomOptAuto.Checked = sett.ZoomOptimal
        Else
            mnu_ScrZoomEinpAuto.Checked = sett.ZoomOptimal
        End If
        zoomEinstellen()
    End Sub
    ''' <summary>
    ''' One-off fit that leaves permanent auto-fit off. zoomOptTemp is set twice because the nested
    ''' call's zoomEinstellen consumes and clears it. The second set makes the final zoomEinstellen
    ''' fit again.
    ''' </summary>
    Private Sub tb_ScrZoomOptAkt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrZoomOptAkt.Click, cnm_ZEinpAkt.Click, mnu_ScrZEinpAkt.Click
        zoomOptTemp = True
        tb_ScrZoomOptAuto.Checked = False
        tb_ScrZoomOptAuto_Click(tb_ScrZoomOptAuto, Nothing)
        zoomOptTemp = True
        zoomEinstellen()
    End Sub
    ''' <summary>
    ''' With wert = 0 the value comes from the zoom box; a passed value skips parsing. The value is
    ''' limited by image area, may be replaced by the fit factor, and is clamped to 5..1000. Only
    ''' after a successful parse is the picture box resized and the frame rescaled; otherwise focus
    ''' returns to the box for correction.
    ''' </summary>
    Private Sub zoomEinstellen(Optional ByRef wert As Integer = 0)
        '0. Wert für Zoom muss übergeben werden
        '1. Wert bearbeiten
        '3. Dimensionen der Picturebox, die im Reiter angelegt wurde anpassen
        '4. Zoom abspeichern

        Dim boolzps As Boolean = True
        If wert = 0 Then
            Dim sWert As String = Me.tb_ScrZoomWert.Text
            If sWert.EndsWith("%") Then
                sWert = sWert.Substring(0, sWert.Length - 1)
            End If
            ' Int16.TryParse bounds the text to Short. A failed parse leaves boolzps False, so the
            ' resize block below is skipped and only focus moves.
            boolzps = Int16.TryParse(sWert, wert)
            If boolzps = False Then
                wert = 100
            End If
        End If
        '20110313 neu Text aus register holen, falls Wert in Zoom Box gelöscht wurde
        If Me.tb_ScrZoomWert.Text = "" Or wert < 5 Or wert > 1000 Then
            Dim indexReg As Integer = registerIndex_aus_Bez(aktReg)
            Me.tb_ScrZoomWert.Text = regInfo(4, indexReg)
        End If

        ' Keeps the "%" suffix so later reads can strip exactly one trailing character.
        If Me.tb_ScrZoomWert.Text.EndsWith("%") = False Then Me.tb_ScrZoomWert.Text &= "%"

        If aktPic Is Nothing Then Exit Sub

        If aktPic.Image Is Nothing Then Exit Sub

        Dim breiteBild As Integer = aktPic.Image.Width
        Dim hoeheBild As Integer = aktPic.Image.Height
        ''20130702 Grenzen für Zoom festsetzen
        Dim maxFl As Integer = 20000000
        ' Cap on image area times percent. Example: a 4000 x 3000 image at 200 gives 12,000,000 /
        ' 100 * 200 = 24,000,000, which is above the cap, so wert becomes 20,000,000 / 4000 / 3000
        ' * 100, about 166.7, stored as 167.
        If (breiteBild * hoeheBild) / 100 * wert > maxFl Then
            wert = maxFl / breiteBild / hoeheBild * 100
        End If
        ' Fit mode takes the smaller of the width and height factors so the whole image fits the
        ' panel. Example: panel 800 x 600 and image 1600 x 400 give 50 and 150, so wert = 50.
        If sett.ZoomOptimal Or zoomOptTemp Then
            Dim faktorBreite As Single = Int(pnlW / breiteBild * 100)
            Dim faktorHoehe As Single = Int(pnlH / hoeheBild * 100)
            If faktorBreite > faktorHoehe Then
                wert = faktorHoehe
            Else
                wert = faktorBreite
            End If
        End If
        ' The one-off flag is cleared here, so only a single zoomEinstellen call fits.
        If zoomOptTemp = True Then
            zoomOptTemp = False
        End If

        '' 20160218 Bug in Zoomberechnung begegnet
        ''   wenn die Oberfläche nach einer Optmierung vergrößert wurde
        If sett.ZoomOptimal And sett.ZoomOptimal_bis100 Then
            If wert > 100 Then wert = 100
        End If

        If boolzps = True Then
            ' At or beyond either limit, the matching +/- button is disabled so stepping cannot
            ' push past 5 or 1000.
            If wert <= 5 Then
                wert = 5
                Me.tb_ScrZoomMinus.Enabled = False
                Me.tb_ScrZoomPlus.Enabled = True
            ElseIf wert >= 1000 Then
                wert = 1000
                Me.tb_ScrZoomMinus.Enabled = True
                Me.tb_ScrZoomPlus.Enabled = False
            Else
                Me.tb_ScrZoomMinus.Enabled = True
                Me.tb_ScrZoomPlus.Enabled = True
            End If
            Me.tb_ScrZoomWert.Text = wert.ToString & "%"

            intZoom = wert

            ' Integer division plus 2 extra pixels. Example: width 1600 at 50 % gives 1600 * 50 \
            ' 100 + 2 = 802. StretchImage then scales the image into that size.
            aktPic.Width = breiteBild * intZoom \ 100 + 2
            aktPic.Height = hoeheBild * intZoom \ 100 + 2
            aktPic.SizeMode = PictureBoxSizeMode.StretchImage
            '20110529 neu
            ''Rahmen das Zooms anpassen

            If boolRb = True And Not objRb.ID = 0 Then
                Dim zoomFaktor As Single = intZoom / intZoomRb
                rbPos.X = CInt(rbPos_Ori.X * zoomFaktor)
                rbPos.Y = CInt(rbPos_Ori.Y * zoomFaktor)
                mP.X = CInt(mp_Ori.X * zoomFaktor)
                mP.Y = CInt(mp_Ori.Y * zoomFaktor)
                ''20151106 neu
                Dim ec As New cls_std
                ' If the two points cannot be made into a valid rectangle, the method stops before
                ' the magnet coordinates and the display are refreshed.
                If ec.Rechteckpunkte_vereinheitlichen_2Punkte(rbPos, mP) = False Then
                    Exit Sub
                End If
            End If
            Call magnetKoordinatenDefinieren()
            anzeigeAktualisieren()
            tb_ScrZoomWert.SelectionLength = 0
            aktReg.Focus()

        Else
            tb_ScrZoomWert.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Steps the value in the box by 5 and clamps it to 5..1000. If parsing fails, TryParse leaves
    ''' zoom at 0, so Minus gives -5 and Plus gives 5, and both end at 5. The value is passed in, so
    ''' zoomEinstellen does not parse the text again.
    ''' </summary>
    Private Sub tb_ScrZoomMinusPlus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrZoomMinus.Click, tb_ScrZoomPlus.Click
        Dim zoom As Integer = intZoom
        Dim boolucs As Boolean = True
        Dim sWert As String = tb_ScrZoomWert.Text
        If sWert.EndsWith("%") Then
            sWert = sWert.Substring(0, sWert.Length - 1)
        End If
        boolucs = Int16.TryParse(sWert, zoom)
        '20100729
        Select Case sender.name.ToString

            Case "tb_ScrZoomMinus"
                zoom -= 5
            Case "tb_ScrZoomPlus"
                zoom += 5
        End Select
        If zoom < 5 Then zoom = 5
        If zoom > 1000 Then zoom = 1000

        tb_ScrZoomWert.Text = zoom.ToString & "%"
        ' A manual step ends auto-fit in the setting and in both controls; otherwise
        ' zoomEinstellen would override the stepped value.
        sett.ZoomOptimal = False
        tb_ScrZoomOptAuto.Checked = False
        mnu_ScrZoomEinpAuto.Checked = False
        zoomEinstellen(zoom)
    End Sub
#End Region
#Region "Strip.Scr - BereichRisslinieEinstellung"

#Region "Strip.Scr - Rahmen"
    ''' <summary>
    ''' Shared by toolbar, menu and context-menu entries. The sender's Checked becomes boolRb and
    ''' the other two controls are made to match; a name starting with neither "tb" nor "mnu" is
    ''' treated as the context-menu entry.
    ''' </summary>
    Private Sub tb_ScrRbRhm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrRbRhm.Click, mnu_ScrRbRhm.Click, cnm_RhmAnz.Click
        ''20120625
        If tb_AnsCursorHand.Checked = True Then
            tb_AnsCursorHand.Checked = False
            tb_AnsCursorHand_Click(tb_AnsCursorHand, Nothing)
        End If

        boolRb = sender.checked
        If sender.name.ToString.StartsWith("tb") Then
            mnu_ScrRbRhm.Checked = boolRb
            cnm_RhmAnz.Checked = boolRb
        ElseIf sender.name.ToString.StartsWith("mnu") Then
            tb_ScrRbRhm.Checked = boolRb
            cnm_RhmAnz.Checked = boolRb
        Else
            mnu_ScrRbRhm.Checked = boolRb
            tb_ScrRbRhm.Checked = boolRb
        End If

        ' Turning the frame off deletes the rubber box and resets its status and ID. It also
        ' resets the frame info text and clears the magnet display.
        If boolRb = False Then
            objRb.RubberBox_Loeschen()
            objRb.Status = 0
            objRb.ID = 0
            strFrInfo = "[-/-]"
            stb_InfoRe.Text = strFrInfo

            '20150314
            ''Magnetartenanzeige löschen
            magnetStatusAnzeige(False, False, True)
            aktPic.Cursor = Cursors.Default
        End If
        objRb.Sichtbar = boolRb
        rahmen_Anzeige()
    End Sub
    ''' <summary>
    ''' Commands that work on a finished frame are enabled only when objRb.Status is 2: crop, new
    ''' tab, horizontal, vertical, break line and save frame. In any other state, the frame toggle
    ''' itself is enabled only when the picture has an image. The magnet display then follows the
    ''' toggle's Checked state. The display is refreshed at the end.
    ''' </summary>
    Private Sub rahmen_Anzeige()
        Dim rahmenElemente_aktiv As Boolean = False

        If objRb.Status = 2 Then
            rahmenElemente_aktiv = True
        End If
        Me.mnu_ScrRbAusschn.Enabled = rahmenElemente_aktiv
        Me.tb_ScrRbAusschn.Enabled = rahmenElemente_aktiv
        Me.cnm_RhmAusschn.Enabled = rahmenElemente_aktiv
        Me.mnu_ScrRbTab.Enabled = rahmenElemente_aktiv
        Me.tb_ScrRbTab.Enabled = rahmenElemente_aktiv
        Me.cnm_RhmTab.Enabled = rahmenElemente_aktiv
        Me.mnu_ScrRbHori.Enabled = rahmenElemente_aktiv
        Me.tb_ScrRbHori.Enabled = rahmenElemente_aktiv
        Me.cnm_RhmHori.Enabled = rahmenElemente_aktiv
        Me.mnu_ScrRbVert.Enabled = rahmenElemente_aktiv
        Me.tb_ScrRbVert.Enabled = rahmenElemente_aktiv
        Me.mnu_ScrBereichLinie.Enabled = rahmenElemente_aktiv
        Me.tb_ScrRbRiss.Enabled = rahmenElemente_aktiv
        Me.cnm_RhmVert.Enabled = rahmenElemente_aktiv
        Me.mnu_DatSpeichRhm.Enabled = rahmenElemente_aktiv
        Me.cnm_SpRhm.Enabled = rahmenElemente_aktiv
        ' Note that aktPic itself must not be Nothing here; only its Image is checked.
        If objRb.Status = 2 Then
            magnetStatusAnzeige(False, False, False)
        Else
            ''20150316
            magnetStatusAnzeige(True, True, False)

            If aktPic.Image Is Nothing Then
                mnu_ScrRb.Enabled = False
                mnu_ScrRbRhm.Enabled = False
                tb_ScrRbRhm.Enabled = False
                cnm_Rhm.Enabled = False
                cnm_RhmAnz.Enabled = False
                ''20150316
                magnetStatusAnzeige(False, False, False)
            Else
                mnu_ScrRb.Enabled = True
                mnu_ScrRbRhm.Enabled = True
                tb_ScrRbRhm.Enabled = True
                cnm_Rhm.Enabled = True
                cnm_RhmAnz.Enabled = True
                If tb_ScrRbRhm.Checked = True Then
                    ''20150316
                    magnetStatusAnzeige(True, True, False)
                Else
                    magnetStatusAnzeige(False, False, False)
                End If
            End If

        End If
        anzeigeAktualisieren()
    End Sub
    ''' <summary>
    ''' Shows sett.AutoRegister in the status label: normal text colour when on, grey when off, with
    ''' a matching tooltip.
    ''' </summary>
    Private Sub autoReg_umschalten()
        If sett.AutoRegister Then
            stb_AutoReg.ForeColor = SystemColors.ControlText
            stb_AutoReg.ToolTipText = "Screenshot automatisch in neues Register überführen (Doppelklick aktiviert Übernahme in eigenes Register)"
        Else
            stb_AutoReg.ForeColor = System.Drawing.Color.Gray
            stb_AutoReg.ToolTipText = "Screenshot im eigenen Register anzeigen (Doppelklick aktiviert Übernahme in neues Register)"
        End If
    End Sub
    ''' <summary>
    ''' Same display pattern as autoReg_umschalten, for sett.AutoKopie.
    ''' </summary>
    Private Sub autoKopie_umschalten()
        If sett.AutoKopie Then
            stb_AutoKopie.ForeColor = SystemColors.ControlText
            stb_AutoKopie.ToolTipText = "Bearbeitungsergebnis automatisch in Zwischenablage kopieren (Doppelklick deaktiviert AutoKopie)"
        Else
            stb_AutoKopie.ForeColor = System.Drawing.Color.Gray
            stb_AutoKopie.ToolTipText = "Bearbeitungsergebnis NICHT automatisch in Zwischenablage kopieren (Doppelklick aktiviert AutoKopie)"
        End If
    End Sub
    ''' <summary>
    ''' Same three-way sync as the frame toggle. The sender's Checked becomes cursorHand, and the
    ''' other two controls copy it.
    ''' </summary>
    Private Sub tb_AnsCursorHand_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_AnsCursorHand.Click, mnu_AnsCursorHand.Click, cnm_CursorHannd.Click

        cursorHand = sender.checked
        If sender.name.ToString.StartsWith("tb") Then
            mnu_AnsCursorHand.Checked = cursorHand
            cnm_CursorHannd.Checked = cursorHand
        ElseIf sender.name.ToString.StartsWith("mnu") Then
            tb_AnsCursorHand.Checked = cursorHand
            cnm_CursorHannd.Checked = cursorHand
        Else
            mnu_AnsCursorHand.Checked = cursorHand
            tb_AnsCursorHand.Checked = cursorHand
        End If
    End Sub

#End Region
#Region "Strip.Scr - Ausschnitt"
    ''' <summary>
    ''' Clamps the rectangle in place to the image, in image pixels. Example: image 800 x 600 with X
    ''' = 700 and Width = 200 gives Width = 100. X = -10 becomes 0.
    ''' </summary>
    Private Sub auswahlrahmen_Pruefen(ByRef rec As Rectangle)
        ''holt das Auswahlrechteck in den Bereich des Bildes,
        ''falls es aus ihm herausragt
        Dim schatten As Boolean = sett.RahmenAusschnittOhneLinien

        '20110118 neu Ränder zulassen
        Dim randLi_ As Integer = 0
        Dim randOb_ As Integer = 0

        Dim maxWidth As Integer = aktPic.Image.Width
        Dim maxHeight As Integer = aktPic.Image.Height

        If rec.X < randLi_ Then rec.X = randLi_
        If rec.Y < randOb_ Then rec.Y = randOb_

        If rec.Width > maxWidth Then rec.Width = maxWidth
        If rec.X + rec.Width > maxWidth Then rec.Width = maxWidth - rec.X

        If rec.Height > maxHeight Then rec.Height = maxHeight
        If rec.Y + rec.Height > maxHeight Then rec.Height = maxHeight - rec.Y
    End Sub

    ''' <summary>
    ''' Each toolbar item and menu item carries the same text, mnemonic "&amp;" included. That text
    ''' is the key: it goes into tb_ScrRbRiss.Tag and is compared with each menu caption. Only the
    ''' matching menu item ends up checked and gives its tooltip to the dropdown. Text that matches
    ''' nothing leaves every item unchecked and the tooltip unchanged.
    ''' </summary>
    Private Sub tb_ScrRbRiss_AuswahlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            tb_ScrTbRiss_LinieZacke.Click, tb_ScrTbRiss_LinieStri.Click, tb_ScrTbRiss_LinieLinear.Click, tb_ScrTbRiss_LinieKeine.Click, tb_ScrTbRiss_LinieWelle.Click, _
            tb_ScrTbRissOhneBereich.Click, mnu_ScrBereichLinieOhneBer.Click, mnu_ScrBereichLinieKeine.Click, mnu_ScrBereichLinieLinear.Click, mnu_ScrBereichLinieStri.Click, _
            mnu_ScrBereichLinieZacke.Click, mnu_ScrBereichLinieWelle.Click, tb_ScrTbRiss_LiniePunkt.Click, tb_ScrTbRiss_LinieStriPu.Click, mnu_ScrBereichLiniePunkt.Click, mnu_ScrBereichLinieStriPu.Click

        Dim sEin As String = sender.text
        tb_ScrRbRiss.Tag = sEin
        tb_ScrRbRiss.Image = sender.image
        If sEin = "&Ohne Bereich und Linie" Then
            mnu_ScrBereichLinieOhneBer.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieOhneBer.ToolTipText
        Else
            mnu_ScrBereichLinieOhneBer.Checked = False
        End If
        If sEin = "&Keine Linie" Then
            mnu_ScrBereichLinieKeine.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieKeine.ToolTipText
        Else
            mnu_ScrBereichLinieKeine.Checked = False
        End If
        If sEin = "&Durchgehende Linie" Then
            mnu_ScrBereichLinieLinear.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieLinear.ToolTipText
        Else
            mnu_ScrBereichLinieLinear.Checked = False
        End If
        If sEin = "Ge&strichelte Linie" Then
            mnu_ScrBereichLinieStri.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieStri.ToolTipText
        Else
            mnu_ScrBereichLinieStri.Checked = False
        End If
        If sEin = "Ge&punktete Linie" Then
            mnu_ScrBereichLiniePunkt.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLiniePunkt.ToolTipText
        Else
            mnu_ScrBereichLiniePunkt.Checked = False
        End If
        If sEin = "St&richpunktierte Linie" Then
            mnu_ScrBereichLinieStriPu.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieStriPu.ToolTipText
        Else
            mnu_ScrBereichLinieStriPu.Checked = False
        End If

        If sEin = "Ge&zackte Linie" Then
            mnu_ScrBereichLinieZacke.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieZacke.ToolTipText
        Else
            mnu_ScrBereichLinieZacke.Checked = False
        End If
        If sEin = "Ge&wellte Linie" Then
            mnu_ScrBereichLinieWelle.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieWelle.ToolTipText
        Else
            mnu_ScrBereichLinieWelle.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the settings dialog pre-filled from sett and from the current Tag. Tag values carry
    ''' "&amp;" while the dialog's list entries do not, so each direction maps the names explicitly.
    ''' </summary>
    Private Sub tb_ScrTbRiss_Einst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrTbRiss_Einst.Click
        Dim frm As frm_risslinie = New frm_risslinie
        Select Case tb_ScrRbRiss.Tag
            Case "&Ohne Bereich und Linie"
                frm.lst_RissAuswahl.SelectedItem = "Ohne Bereich und Linie"
            Case "&Keine Linie"
                frm.lst_RissAuswahl.SelectedItem = "Keine Linie"
            Case "&Durchgehende Linie"
                frm.lst_RissAuswahl.SelectedItem = "Durchgehende Linie"
            Case "Ge&strichelte Linie"
                frm.lst_RissAuswahl.SelectedItem = "Gestrichelte Linie"
            Case "Ge&punktete Linie"
                frm.lst_RissAuswahl.SelectedItem = "Gepunktete Linie"
            Case "St&richpunktierte Linie"
                frm.lst_RissAuswahl.SelectedItem = "Strichpunktierte Linie"
            Case "Ge&zackte Linie"
                frm.lst_RissAuswahl.SelectedItem = "Gezackte Linie"
            Case "Ge&wellte Linie"
                frm.lst_RissAuswahl.SelectedItem = "Gewellte Linie"
        End Select

        frm.opt_Hori.Checked = True

        ' NumericUpDown.Value raises an exception if the stored setting lies outside the control's
        ' Minimum..Maximum.
        frm.nup_BereichGroesse.Value = sett.RissBereichGroesse
        frm.nup_LinieDicke.Value = sett.RissLinieDicke
        frm.lbl_FarbeRisslinieBsp.BackColor = sett.RissLinieFarbe
        frm.lbl_FarbeBereichBsp.BackColor = sett.RissLinieFuell
        frm.chk_EinstSpeichern.Checked = sett.RissEinstSpeichern
        Dim dlgReturn As System.Windows.Forms.DialogResult = frm.ShowDialog()
        If dlgReturn = Windows.Forms.DialogResult.OK Then
            ' This raw list text stays only if none of the cases below match. Each case replaces
            ' it with the "&" form and replays the matching toolbar item through
            ' tb_ScrRbRiss_AuswahlClick, so toolbar and menus show the choice.
            sett.RissLinieAuswahl = CType(frm.lst_RissAuswahl.SelectedItem, String)
            Select Case frm.lst_RissAuswahl.SelectedItem
                Case "Ohne Bereich und Linie"
                    sett.RissLinieAuswahl = "&Ohne Bereich und Linie"
                    tb_ScrRbRiss_AuswahlClick(tb_ScrTbRissOhneBereich, Nothing)
                Case "Keine Linie"
                    sett.RissLinieAuswahl = "&Keine Linie"
                    tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieKeine, Nothing)
                Case "Durchgehende Linie"
                    sett.RissLinieAuswahl = "&Durchgehende Linie"
                    tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieLinear, Nothing)
                Case "Gestrichelte Linie"
                    sett.RissLinieAuswahl = "Ge&strichelte Linie"
                    tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieStri, Nothing)
                Case "Gepunktete Linie"
                    sett.RissLinieAuswahl = "Ge&punktete Linie"
                    tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LiniePunkt, Nothing)
                Case "Strichpunktierte Linie"
                    sett.RissLinieAuswahl = "St&richpunktierte Linie"
                    tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieStriPu, Nothing)
                Case "Gezackte Linie"
                    sett.RissLinieAuswahl = "Ge&zackte Linie"
                    tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieZacke, Nothing)
                Case "Gewellte Linie"
                    sett.RissLinieAuswahl = "Ge&wellte Linie"
                    tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieWelle, Nothing)
            End Select

            sett.RissBereichGroesse = CType(frm.nup_BereichGroesse.Value, Integer)
            sett.RissLinieDicke = CType(frm.nup_LinieDicke.Value, Integer)
            sett.RissLinieFarbe = frm.lbl_FarbeRisslinieBsp.BackColor
            sett.RissLinieFuell = frm.lbl_FarbeBereichBsp.BackColor
            sett.RissEinstSpeichern = frm.chk_EinstSpeichern.Checked
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is released here after its
        ' values have been read.
        frm.Dispose()
    End Sub
#End Region
#Region "Strip.Scr - Rahmen"
    ''' <summary>
    ''' Crops the current tab's picture to the frame. The rectangle comes from
    ''' auswahlrahmenInhaltUebernehmen; on failure its message is shown and nothing changes. The
    ''' rectangle is clamped to the image and cut from a BMP copy. The old image goes to undo with
    ''' code 7 before the new one replaces it, and the frame is then switched off.
    ''' </summary>
    Private Sub tb_ScrRbAusschn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrRbAusschn.Click, mnu_ScrRbAusschn.Click, cnm_RhmAusschn.Click
        ''20120625
        If tb_AnsCursorHand.Checked = True Then
            tb_AnsCursorHand.Checked = False
            tb_AnsCursorHand_Click(tb_AnsCursorHand, Nothing)
        End If
        '' 20121121 neu
        ''Übernehme den Rahmen in den Ausschnitt
        Dim rec As New Rectangle(0, 0, 0, 0)
        Dim reg As New Region
        Dim b64String As String = ""
        Dim meldung As String = ""
        If auswahlrahmenInhaltUebernehmen(rec, objRb.DickeRhm, b64String, Nothing, Nothing, Nothing, meldung) = False Then
            MessageBox.Show(meldung, "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        auswahlrahmen_Pruefen(rec)
        Dim msLok As New System.IO.MemoryStream
        ' The image is round-tripped through a BMP stream to get a separate Bitmap. Clone must run
        ' before the full bitmap and the stream are disposed, because a stream-loaded Bitmap
        ' depends on its stream.
        aktPic.Image.Save(msLok, Drawing.Imaging.ImageFormat.Bmp)
        Dim bmpImgLok As Bitmap = Bitmap.FromStream(msLok)
        Dim bmpVollLok As Bitmap = bmpImgLok
        bmpImgLok = bmpImgLok.Clone(rec, Drawing.Imaging.PixelFormat.DontCare)
        bmpVollLok.Dispose()
        msLok.Dispose()
        Dim zoomEinst As String = tb_ScrZoomWert.Text
        Dim regtext As String = aktReg.Text
        undo_speichern(7, regtext, aktPic.Image)
        ' The old image is already held by undo_speichern at this point, and the tab is then
        ' marked as changed.
        aktPic.Image = Nothing
        aktPic.Image = bmpImgLok
        aktReg.Tag = GrafikStatus.GEAENDERT

        Menue_Toolbar_GrafikSteuerung(Nothing)
        ' Checked is set first because tb_ScrRbRhm_Click reads it from the sender. Then AutoKopie
        ' and the save dialog run as the settings ask.
        tb_ScrRbRhm.Checked = False
        tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
        If sett.AutoKopie Then
            BearbKopie_Click(mnu_BearbKopie, Nothing)
        End If
        If sett.AutoSpeichernDialog Then
            mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
        End If
        tb_ScrRbRhm.Checked = False
        tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)
    End Sub
    ''' <summary>
    ''' Like tb_ScrRbAusschn_Click, but the cut goes into the last tab and no undo entry is written.
    ''' Errors while cutting or assigning are caught and shown as a warning.
    ''' </summary>
    Private Sub tb_ScrRbTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrRbTab.Click, mnu_ScrRbTab.Click, cnm_RhmTab.Click
        ''20150315
        If aktPic.Image Is Nothing Then Exit Sub
        Try
            Dim breite As Integer = aktPic.Image.Width
            ''20121121 komplett neu schreiben
            Dim rec As New Rectangle(0, 0, 0, 0)
            Dim b64String As String = ""
            Dim meldung As String = ""
            If auswahlrahmenInhaltUebernehmen(rec, objRb.DickeRhm, b64String, Nothing, Nothing, Nothing, meldung) = False Then
                MessageBox.Show(meldung, "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            auswahlrahmen_Pruefen(rec)
            Dim msLok As New System.IO.MemoryStream
            aktPic.Image.Save(msLok, Drawing.Imaging.ImageFormat.Bmp)
            Dim bmpImgLok As Bitmap = Bitmap.FromStream(msLok)
            Dim bmpVollLok As Bitmap = bmpImgLok

            bmpImgLok = bmpImgLok.Clone(rec, Drawing.Imaging.PixelFormat.DontCare)
            bmpVollLok.Dispose()
            msLok.Dispose()

            ' The last tab is selected before assigning. The cut therefore goes to aktPic as it
            ' stands after that tab change, and the zoom text read just before is passed on.
            tab_scr.SelectedIndex = tab_scr.TabCount - 1
            aktPic.Image = bmpImgLok
            aktReg.Tag = GrafikStatus.GEAENDERT
            Dim zoomEinst As String = Me.tb_ScrZoomWert.Text
            Menue_Toolbar_GrafikSteuerung(zoomEinst)

            tb_ScrRbRhm.Checked = False
            tb_ScrRbRhm_Click(tb_ScrRbRhm, Nothing)

            If sett.AutoKopie Then
                BearbKopie_Click(mnu_BearbKopie, Nothing)
            End If
            If sett.AutoSpeichernDialog Then
                mnu_DatSpeichUnterAls_Click(tb_DatSpeichUnt, Nothing)
            End If

            If aktPic.Image IsNot Nothing Then
                ' Square brackets mark the tab as edited; the StartsWith test keeps them from
                ' being added twice.
                If aktReg.Text.StartsWith("[") = False Then
                    aktReg.Text = "[" & aktReg.Text & "]"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Problem beim Übernehmen der Ausschnitts." &
                       vbCrLf & vbCrLf & "Originalfehlermeldung:" & vbCrLf & ex.Message,
                       "Problem bei der Übernahme",
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
#End Region
#End Region
#End Region
End Class
