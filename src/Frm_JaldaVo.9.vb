' Handles the zoom controls, the selection-frame (rubber band) toggle, the hand-cursor toggle and
' the break-line style choice for the picture shown in aktPic. Menu, context-menu and toolbar
' handlers mostly set the zoom text box or a flag on sett and then call ZoomEinstellen.
' ZoomEinstellen parses the text, applies the 5–1000 limits, an optional fit-to-panel and a pixel
' cap, resizes aktPic and rescales any frame points. Toggles shared by several controls read the
' sender's Checked state and copy it to the sibling controls, chosen by the sender's name prefix.
' Rahmen_Anzeige enables the frame-dependent commands from objRb.Status, and the break-line dialog
' writes its results back into sett.
Option Explicit On
Option Infer Off

Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all twenty preset menu and context-menu items; the preset is taken from
    ''' the last four characters of the sender's name, so a new preset item must follow the same
    ''' naming and match a list position.
    ''' </summary>
    Private Sub Mnu_ScrZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ScrZ0025.Click, mnu_ScrZ0050.Click, mnu_ScrZ0075.Click, mnu_ScrZ0100.Click, mnu_ScrZ0150.Click, mnu_ScrZ0200.Click, mnu_ScrZ0300.Click, mnu_ScrZ0500.Click, mnu_ScrZ0750.Click, mnu_ScrZ1000.Click, cnm_Z0025.Click, cnm_Z0050.Click, cnm_Z0075.Click, cnm_Z0100.Click, cnm_Z0150.Click, cnm_Z0200.Click, cnm_Z0300.Click, cnm_Z0500.Click, cnm_Z0750.Click, cnm_Z1000.Click
        Dim strWert As String = sender.name.ToString
        ' Example: "cnm_Z0150" gives "0150", which selects index 4; the indexes assume the
        ' drop-down lists the ten presets in this order.
        strWert = strWert.Substring(strWert.Length - 4)
        ' Focus is set before the index changes so that Tb_ScrZoomWert_SelectedIndexChanged treats
        ' the choice as a user choice and switches automatic fitting off.
        tb_ScrZoomWert.Focus()
        Select Case strWert
            Case "0025" : tb_ScrZoomWert.SelectedIndex = 0
            Case "0050" : tb_ScrZoomWert.SelectedIndex = 1
            Case "0075" : tb_ScrZoomWert.SelectedIndex = 2
            Case "0100" : tb_ScrZoomWert.SelectedIndex = 3
            Case "0150" : tb_ScrZoomWert.SelectedIndex = 4
            Case "0200" : tb_ScrZoomWert.SelectedIndex = 5
            Case "0300" : tb_ScrZoomWert.SelectedIndex = 6
            Case "0500" : tb_ScrZoomWert.SelectedIndex = 7
            Case "0750" : tb_ScrZoomWert.SelectedIndex = 8
            Case "1000" : tb_ScrZoomWert.SelectedIndex = 9
        End Select
    End Sub

    Private Sub Tb_ScrZoomWert_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_ScrZoomWert.KeyPress
        '############################################
        'nur Ziffern zulassen
        '############################################
        If Char.IsDigit(e.KeyChar) = False Then e.Handled = True
    End Sub

    ''' <summary>
    ''' A change while the box has focus (user pick or a preset menu item, which focuses first)
    ''' turns automatic fitting off through the auto handler, which itself applies the zoom; any
    ''' other change only applies the zoom.
    ''' </summary>
    Private Sub Tb_ScrZoomWert_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ScrZoomWert.SelectedIndexChanged
        If tb_ScrZoomWert.Focused Then
            tb_ScrZoomOptAuto.Checked = False
            Tb_ScrZoomOptAuto_Click(tb_ScrZoomOptAuto, Nothing)
        Else
            ZoomEinstellen(0)
        End If
    End Sub

    Private Sub Tb_ScrZoomWert_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tb_ScrZoomWert.KeyDown
        Select Case e.KeyCode
            ' Return applies whatever was typed and switches both the persistent automatic fit and
            ' its two check marks off first, so the typed value is not overridden by the fit
            ' calculation.
            Case 13    'Return
                'wenn Return, zu Wertänderung wechseln
                sett.ZoomOptimal = False
                tb_ScrZoomOptAuto.Checked = False
                mnu_ScrZoomEinpAuto.Checked = False
                ZoomEinstellen(0)

            ' Plus, minus and Backspace are suppressed so the box does not consume them; Backspace
            ' is then carried out by hand below.
            Case Keys.Add, Keys.Oemplus
                'Edit um Plus durch Code nicht zu sperren
                e.SuppressKeyPress = True
            Case Keys.Subtract, Keys.OemMinus
                'Edit um Minus durch Code nicht zu sperren
                e.SuppressKeyPress = True

            ' Backspace with the caret at position 0 and no selection changes nothing. Example
            ' with "150%": caret at 3 deletes one character to "15%" with caret 2; selection start
            ' 1 length 2 gives "1" + "0%" = "10%", and the caret ends at 1.
            Case 8    'Backspace
                'Edit um Backspac nicht zu sperren
                e.SuppressKeyPress = True

                Dim strWert As String = CStr(tb_ScrZoomWert.Text)
                If strWert <> String.Empty Then
                    Dim intPos As Integer = tb_ScrZoomWert.SelectionStart
                    Dim intLen As Integer = tb_ScrZoomWert.SelectionLength
                    If (intPos = 0 And intLen = 0) = False Then
                        Dim intEnd As Integer = intPos + intLen
                        If intLen >= 1 Then
                            'Durchstreichen bis markiertes Ende
                            strWert = strWert.Substring(0, intPos) + strWert.Substring(intEnd)
                            ' Raising intPos here makes the shared "intPos - 1" below put the
                            ' caret back at the selection start.
                            intPos += 1 'nötig für das Ende dieser If-Verschachtlung
                        Else
                            'eine Stelle zurück löschen
                            strWert = strWert.Substring(0, intPos - 1) + strWert.Substring(intEnd)
                        End If
                        tb_ScrZoomWert.Text = strWert
                        tb_ScrZoomWert.SelectionStart = intPos - 1
                    End If
                End If

            ' E toggles byteMagnet between 1 and 0 and R between 2 and 0; pressing E while the
            ' value is 2 switches straight to 1, and vice versa. Only switching off resets the
            ' picture cursor to a cross.
            Case Keys.E
                'Edit um Beep bei automatischen Tasten nicht zu provozieren
                e.SuppressKeyPress = True

                If byteMagnet = 1 Then
                    byteMagnet = 0
                    MagnetStatusAnzeige(False, False, True)
                    aktPic.Cursor = Cursors.Cross
                Else
                    byteMagnet = 1
                    MagnetStatusAnzeige(True, False, True)
                End If
            Case Keys.R
                'Edit um Beep bei automatischen Tasten nicht zu provozieren
                e.SuppressKeyPress = True

                If byteMagnet = 2 Then
                    byteMagnet = 0
                    MagnetStatusAnzeige(False, False, True)
                    aktPic.Cursor = Cursors.Cross
                Else
                    byteMagnet = 2
                    MagnetStatusAnzeige(False, True, True)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' An emptied box is not left blank: ZoomEinstellen refills it from the current register's
    ''' stored zoom value.
    ''' </summary>
    Private Sub Tb_ScrZoomWert_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrZoomWert.Leave
        'wenn textfeld leer, zum aktuellen Zoomfaktor zurückkehren
        If tb_ScrZoomWert.Text = String.Empty Then ZoomEinstellen(0)
    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and the menu item; the new state is read late-bound from the
    ''' sender's Checked property, and the sibling is chosen by the "mnu" name prefix. Other
    ''' handlers call it with tb_ScrZoomOptAuto after unchecking it, which switches automatic
    ''' fitting off and reapplies the zoom.
    ''' </summary>
    Private Sub Tb_ScrZoomOptAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrZoomOptAuto.Click, mnu_ScrZoomEinpAuto.Click
        '############################################
        'sett.ZoomOptimal und entsprechenden Button/Menüpunkt setzen
        '############################################
        sett.ZoomOptimal = CBool(sender.checked)

        If CBool(sender.name.startswith("mnu")) Then
            tb_ScrZoomOptAuto.Checked = sett.ZoomOptimal
        Else
            mnu_ScrZoomEinpAuto.Checked = sett.ZoomOptimal
        End If

        '############################################
        'Zoom einstellen/ setzen
        '############################################
        ZoomEinstellen(0)
    End Sub

    ''' <summary>
    ''' Fits the picture to the panel once without turning persistent auto-fit on. zoomOptTemp is
    ''' set again after the nested call because the ZoomEinstellen run inside it clears the flag
    ''' when a picture is loaded, so the final call still fits.
    ''' </summary>
    Private Sub Tb_ScrZoomOptAkt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrZoomOptAkt.Click, cnm_ZEinpAkt.Click, mnu_ScrZEinpAkt.Click
        zoomOptTemp = True
        tb_ScrZoomOptAuto.Checked = False
        Tb_ScrZoomOptAuto_Click(tb_ScrZoomOptAuto, Nothing)
        zoomOptTemp = True
        ZoomEinstellen(0)
    End Sub

    ''' <summary>
    ''' A wert of 0 means "read the value from the text box"; any other value is used directly. The
    ''' result ends up in intZoom and in the sizes of aktPic. Callers pass literal 0 or a local, so
    ''' the ByRef changes made here are not relied on afterwards.
    ''' </summary>
    Private Sub ZoomEinstellen(ByRef wert As Integer)
        '############################################
        'Aufnahmegrösse aus Register
        '############################################
        Dim wertOK As Boolean = True
        If wert = 0 Then
            Dim strWert As String = CStr(tb_ScrZoomWert.Text)
            If strWert.EndsWith("%") Then strWert = strWert.Substring(0, strWert.Length - 1)
            ' On a failed parse wertOK stays False, which later skips resizing and returns focus
            ' to the text box; the fallback 100 then only feeds the pixel cap and fit steps.
            wertOK = Int16.TryParse(strWert, wert)
            If wertOK = False Then wert = 100
        End If

        '############################################
        'Wert an Vorgaben anpassen
        '############################################
        If CStr(tb_ScrZoomWert.Text) = String.Empty Or wert < 5 Or wert > 1000 Then tb_ScrZoomWert.Text = regInfo(4, RegisterIndex_aus_Bez(aktReg))
        If CStr(tb_ScrZoomWert.Text).EndsWith("%") = False Then tb_ScrZoomWert.Text += "%"

        '############################################
        'aktPic nur einstellen, wenn Bild vorhanden!
        '############################################
        If Not aktPic Is Nothing AndAlso Not aktPic.Image Is Nothing Then
            ' The original image size is used, not the box size, so repeated zooming does not
            ' compound rounding.
            Dim aktPicWid As Integer = aktPic.Image.Width
            Dim aktPicHei As Integer = aktPic.Image.Height

            '############################################
            'wenn mehr als X Millionen Pixel --> runter rechnen
            '############################################
            Dim pixMax As Integer = 20000000 '20 MegaPixel
            ' The cap compares image area times the zoom percentage with 20 million. Example:
            ' 4000×3000 at 200 gives 12,000,000/100×200 = 24,000,000, so wert becomes
            ' CInt(20,000,000/4000/3000×100) = 167.
            If ((aktPicWid * aktPicHei) / 100 * wert) > pixMax Then wert = CInt(pixMax / aktPicWid / aktPicHei * 100)

            '#########################################################
            'aktPic auf alle sichtbaren Bildinhalte skalieren?
            '#########################################################
            If sett.ZoomOptimal = True Or zoomOptTemp = True Then
                'höhere Differenz zwischen Sichtbereich und Ausgabegrösse berechnen
                Dim WithoutRest_X As Single = Int(pnlW / aktPicWid * 100)
                Dim WithoutRest_Y As Single = Int(pnlH / aktPicHei * 100)

                'weniger zoomen
                If WithoutRest_X > WithoutRest_Y Then
                    wert = CInt(WithoutRest_Y)
                Else
                    wert = CInt(WithoutRest_X)
                End If
            End If

            ' The one-off fit flag is consumed here, so only the call that follows a fit request
            ' fits; it is not cleared when no picture is loaded.
            If zoomOptTemp = True Then zoomOptTemp = False
            ' The 100 % ceiling applies only to persistent auto-fit together with its setting, not
            ' to the one-off fit.
            If sett.ZoomOptimal = True And sett.ZoomOptimal_bis100 = True Then
                If wert > 100 Then wert = 100
            End If

            If wertOK = True Then
                '############################################
                'Grenzen Plus Minus einziehen
                '############################################
                If wert <= 5 Then
                    wert = 5
                    tb_ScrZoomMinus.Enabled = False
                    tb_ScrZoomPlus.Enabled = True
                ElseIf wert >= 1000 Then
                    wert = 1000
                    tb_ScrZoomMinus.Enabled = True
                    tb_ScrZoomPlus.Enabled = False
                Else 'zPlus & zMinus an
                    tb_ScrZoomMinus.Enabled = True
                    tb_ScrZoomPlus.Enabled = True
                End If
                tb_ScrZoomWert.Text = wert.ToString + "%"

                '############################################
                'aktPic vergrössern
                '############################################
                intZoom = wert
                ' Integer division, plus two pixels per axis. Example: 1600×900 at 50 % gives
                ' 802×452.
                aktPic.Width = aktPicWid * intZoom \ 100 + 2
                aktPic.Height = aktPicHei * intZoom \ 100 + 2
                aktPic.SizeMode = PictureBoxSizeMode.StretchImage

                '############################################
                'mögliche Rechtecke und Tip rausrechnen
                '############################################
                If boolRb = True And objRb.ID <> 0 Then
                    Dim intZoomWert As Single = (intZoom / intZoomRb)
                    rbPos.X = rbPos_Ori.X * intZoomWert
                    rbPos.Y = rbPos_Ori.Y * intZoomWert
                    mP.X = mp_Ori.X * intZoomWert
                    mP.Y = mp_Ori.Y * intZoomWert

                    Dim objStd As New Cls_std
                    'Rechtecke vereinheitlichen und wenn falsch rum aufspannen zurück gehen
                    If objStd.Rechteckpunkte_vereinheitlichen_2Punkte(rbPos, mP) = False Then Exit Sub
                End If

                MagnetKoordinatenDefinieren()
                AnzeigeAktualisieren()
                tb_ScrZoomWert.SelectionLength = 0
                aktReg.Focus()  'Kursor aus Textfeld nehmen (da sonst Plus/Minus nicht mehr geht!)
            Else
                tb_ScrZoomWert.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Steps the value shown in the box (not intZoom, unless parsing fails) by 5 in either
    ''' direction, then clamps to 5..1000. Example: "100%" plus gives 105, "5%" minus stays 5. A
    ''' nonzero value is passed on, so ZoomEinstellen skips its own parsing.
    ''' </summary>
    Private Sub Tb_ScrZoomMinusPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrZoomMinus.Click, tb_ScrZoomPlus.Click
        '############################################
        'Aufnahmegrösse aus Register
        '############################################
        Dim wert As Integer = intZoom
        Dim strWert As String = tb_ScrZoomWert.Text
        If strWert.EndsWith("%") Then strWert = strWert.Substring(0, strWert.Length - 1)
        ' On a failed parse TryParse writes 0 into wert, so intZoom is set again as the value.
        ' A result under 5 is raised to 5 below.
        If Int16.TryParse(strWert, wert) = False Then wert = intZoom

        Select Case sender.name.ToString
            Case "tb_ScrZoomMinus" : wert -= 5
            Case "tb_ScrZoomPlus" : wert += 5
        End Select

        '############################################
        'Grenzen checken einziehen
        '############################################
        If wert < 5 Then wert = 5
        If wert > 1000 Then wert = 1000
        tb_ScrZoomWert.Text = wert.ToString + "%"

        '############################################
        'Auto-Optimieren aus
        '############################################
        sett.ZoomOptimal = False
        tb_ScrZoomOptAuto.Checked = False
        mnu_ScrZoomEinpAuto.Checked = False

        '############################################
        'Zoom einstellen/ setzen
        '############################################
        ZoomEinstellen(wert)
    End Sub

    ''' <summary>
    ''' The hand cursor is switched off before the frame state changes, so the two modes are not
    ''' active together.
    ''' </summary>
    Private Sub Tb_ScrRbRhm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ScrRbRhm.Click, mnu_ScrRbRhm.Click, cnm_RhmAnz.Click
        '############################################
        'Toggle Rechteck da Enabled-Toggle erfolgt
        '############################################
        If tb_AnsCursorHand.Checked = True Then
            tb_AnsCursorHand.Checked = False
            Tb_AnsCursorHand_Click(tb_AnsCursorHand, Nothing)
        End If

        '############################################
        'an der Werten und Checked-Flags nach click orientieren
        '############################################
        boolRb = CBool(sender.checked)
        If CStr(sender.name.ToString).StartsWith("tb") Then
            mnu_ScrRbRhm.Checked = boolRb
            cnm_RhmAnz.Checked = boolRb
        ElseIf CStr(sender.name.ToString).StartsWith("mnu") Then
            tb_ScrRbRhm.Checked = boolRb
            cnm_RhmAnz.Checked = boolRb
        Else
            mnu_ScrRbRhm.Checked = boolRb
            tb_ScrRbRhm.Checked = boolRb
        End If

        '############################################
        'RubberBand ausblenden
        '############################################
        If boolRb = False Then
            objRb.RubberBox_Loeschen()
            objRb.Status = 0
            objRb.ID = 0
            strFrInfo = "[-/-]"
            stb_InfoRe.Text = strFrInfo
            MagnetStatusAnzeige(False, False, True)
            aktPic.Cursor = Cursors.Default
        End If

        '############################################
        'Rahmenstatus aktualisieren
        '############################################
        objRb.Sichtbar = boolRb
        Rahmen_Anzeige()
    End Sub

    ''' <summary>
    ''' Status 2 enables crop, table, horizontal/vertical distribution, break line and frame saving
    ''' in menu, toolbar and context menu alike; any other status disables them.
    ''' </summary>
    Private Sub Rahmen_Anzeige()
        '############################################
        'Rahmenstatus je nach Vorgaben und Status rübermelden
        '############################################
        Dim b As Boolean = False
        If objRb.Status = 2 Then b = True
        mnu_ScrRbAusschn.Enabled = b    'Bereich zuschneiden Anzeige
        tb_ScrRbAusschn.Enabled = b     'Bereich zuschneiden Toolbar
        cnm_RhmAusschn.Enabled = b      'Bereich zuschneiden contextmenu

        mnu_ScrRbTab.Enabled = b        'Tabelle erzeugen Anzeige
        tb_ScrRbTab.Enabled = b         'Tabelle erzeugen Toolbar
        cnm_RhmTab.Enabled = b          'Tabelle erzeugen contextmenu

        mnu_ScrRbHori.Enabled = b       'Horizontale Verteilung Anzeige
        tb_ScrRbHori.Enabled = b        'Horizontale Verteilung Toolbar
        cnm_RhmHori.Enabled = b         'Horizontale Verteilung contextmenu

        mnu_ScrRbVert.Enabled = b       'Vertikale Verteilung Anzeige
        tb_ScrRbVert.Enabled = b        'Vertikale Verteilung Toolbar
        mnu_ScrBereichLinie.Enabled = b
        tb_ScrRbRiss.Enabled = b
        cnm_RhmVert.Enabled = b         'Vertikale Verteilung contextmenu

        mnu_DatSpeichRhm.Enabled = b    'Rechteck in Datei speichern Anzeige
        cnm_SpRhm.Enabled = b           'Rechteck in Datei speichern contextmenu

        If objRb.Status = 2 Then
            MagnetStatusAnzeige(False, False, False)
        Else
            ' This first call is overridden by one of the calls in the branch below, which decide
            ' the final magnet display from image presence and the frame button.
            MagnetStatusAnzeige(True, True, False)
            ' Without a loaded image the frame commands themselves are disabled as well.
            If aktPic.Image Is Nothing Then
                mnu_ScrRb.Enabled = False       'Rubberbound Anzeige
                mnu_ScrRbRhm.Enabled = False    'Rubberbound Anzeige
                tb_ScrRbRhm.Enabled = False     'Rubberbound Toolbar
                cnm_Rhm.Enabled = False         'Rubberbound contextmenu
                cnm_RhmAnz.Enabled = False      'Rubberbound Anzeige contextmenu
                MagnetStatusAnzeige(False, False, False)
            Else
                mnu_ScrRb.Enabled = True         'Rubberbound Anzeige
                mnu_ScrRbRhm.Enabled = True      'Rubberbound Anzeige
                tb_ScrRbRhm.Enabled = True       'Rubberbound Toolbar
                cnm_Rhm.Enabled = True           'Rubberbound contextmenu
                cnm_RhmAnz.Enabled = True        'Rubberbound Anzeige contextmenu
                If tb_ScrRbRhm.Checked = True Then
                    MagnetStatusAnzeige(True, True, False)
                Else
                    MagnetStatusAnzeige(False, False, False)
                End If
            End If
        End If

        AnzeigeAktualisieren()
    End Sub

    ''' <summary>
    ''' The status-bar label stays visible in both states; gray text marks the setting as off, and
    ''' the tooltip describes what a double click would switch to.
    ''' </summary>
    Private Sub AutoReg_umschalten()
        If sett.AutoRegister = True Then
            stb_AutoReg.ForeColor = SystemColors.ControlText
            stb_AutoReg.ToolTipText = "Screenshot automatisch in neues Register überführen (Doppelklick aktiviert Übernahme in eigenes Register)"
        Else
            stb_AutoReg.ForeColor = Color.Gray
            stb_AutoReg.ToolTipText = "Screenshot im eigenen Register anzeigen (Doppelklick aktiviert Übernahme in neues Register)"
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as AutoReg_umschalten, driven by sett.AutoKopie.
    ''' </summary>
    Private Sub AutoKopie_umschalten()
        If sett.AutoKopie = True Then
            stb_AutoKopie.ForeColor = SystemColors.ControlText
            stb_AutoKopie.ToolTipText = "Bearbeitungsergebnis automatisch in Zwischenablage kopieren (Doppelklick deaktiviert AutoKopie)"
        Else
            stb_AutoKopie.ForeColor = Color.Gray
            stb_AutoKopie.ToolTipText = "Bearbeitungsergebnis NICHT automatisch in Zwischenablage kopieren (Doppelklick aktiviert AutoKopie)"
        End If
    End Sub

    ''' <summary>
    ''' Same sync scheme as the frame toggle: cursorHand takes the sender's Checked state and the
    ''' other two controls are set by name prefix.
    ''' </summary>
    Private Sub Tb_AnsCursorHand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_AnsCursorHand.Click, mnu_AnsCursorHand.Click, cnm_CursorHannd.Click
        '############################################
        'an der Werten und Checked-Flags nach click orientieren
        '############################################
        cursorHand = CBool(sender.checked)
        If CStr(sender.name.ToString).StartsWith("tb") Then
            mnu_AnsCursorHand.Checked = cursorHand
            cnm_CursorHannd.Checked = cursorHand
        ElseIf CStr(sender.name.ToString).StartsWith("mnu") Then
            tb_AnsCursorHand.Checked = cursorHand
            cnm_CursorHannd.Checked = cursorHand
        Else
            mnu_AnsCursorHand.Checked = cursorHand
            tb_AnsCursorHand.Checked = cursorHand
        End If
    End Sub

    ''' <summary>
    ''' Clamps the rectangle into the loaded image; aktPic.Image must be set. Negative X or Y is
    ''' moved to 0 without changing the size, then width and height are cut to fit. Example: image
    ''' 800×600, rectangle (-10, 50, 900, 600) becomes (0, 50, 800, 550).
    ''' </summary>
    Private Sub Auswahlrahmen_Pruefen(ByRef rec As System.Drawing.Rectangle)
        Dim ausBer As Boolean = sett.RahmenAusschnittOhneLinien    'ausBer = Ausschnitt ohne Bereichslinien
        Dim minKoor As Integer = 0
        Dim maxWidth As Integer = aktPic.Image.Width
        Dim maxHeight As Integer = aktPic.Image.Height

        If rec.X < minKoor Then rec.X = minKoor
        If rec.Y < minKoor Then rec.Y = minKoor
        If rec.Width > maxWidth Then rec.Width = maxWidth
        If rec.X + rec.Width > maxWidth Then rec.Width = maxWidth - rec.X
        If rec.Height > maxHeight Then rec.Height = maxHeight
        If rec.Y + rec.Height > maxHeight Then rec.Height = maxHeight - rec.Y
    End Sub

    Private Sub Tb_ScrRbRiss_AuswahlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    tb_ScrTbRiss_LinieZacke.Click, tb_ScrTbRiss_LinieStri.Click, tb_ScrTbRiss_LinieLinear.Click,
    tb_ScrTbRiss_LinieKeine.Click, tb_ScrTbRiss_LinieWelle.Click, tb_ScrTbRissOhneBereich.Click,
    mnu_ScrBereichLinieOhneBer.Click, mnu_ScrBereichLinieKeine.Click, mnu_ScrBereichLinieLinear.Click,
    mnu_ScrBereichLinieStri.Click, mnu_ScrBereichLinieZacke.Click, mnu_ScrBereichLinieWelle.Click,
    tb_ScrTbRiss_LiniePunkt.Click, tb_ScrTbRiss_LinieStriPu.Click, mnu_ScrBereichLiniePunkt.Click, mnu_ScrBereichLinieStriPu.Click
        ' The style is identified by the sender's displayed text including its "&" accelerator, so
        ' toolbar and menu items must carry exactly the strings compared below. The text is kept
        ' in the Tag of tb_ScrRbRiss for later use.
        Dim lineName As String = sender.text
        tb_ScrRbRiss.Tag = lineName
        tb_ScrRbRiss.Image = sender.image
        ' Each menu item is checked only when its text matches, so at most one ends up checked,
        ' and the toolbar tooltip is copied from the matching menu item. Unmatched text leaves all
        ' unchecked and the previous tooltip in place.
        If lineName = "&Ohne Bereich und Linie" Then
            mnu_ScrBereichLinieOhneBer.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieOhneBer.ToolTipText
        Else
            mnu_ScrBereichLinieOhneBer.Checked = False
        End If
        If lineName = "&Keine Linie" Then
            mnu_ScrBereichLinieKeine.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieKeine.ToolTipText
        Else
            mnu_ScrBereichLinieKeine.Checked = False
        End If
        If lineName = "&Durchgehende Linie" Then
            mnu_ScrBereichLinieLinear.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieLinear.ToolTipText
        Else
            mnu_ScrBereichLinieLinear.Checked = False
        End If
        If lineName = "Ge&strichelte Linie" Then
            mnu_ScrBereichLinieStri.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieStri.ToolTipText
        Else
            mnu_ScrBereichLinieStri.Checked = False
        End If
        If lineName = "Ge&punktete Linie" Then
            mnu_ScrBereichLiniePunkt.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLiniePunkt.ToolTipText
        Else
            mnu_ScrBereichLiniePunkt.Checked = False
        End If
        If lineName = "St&richpunktierte Linie" Then
            mnu_ScrBereichLinieStriPu.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieStriPu.ToolTipText
        Else
            mnu_ScrBereichLinieStriPu.Checked = False
        End If

        If lineName = "Ge&zackte Linie" Then
            mnu_ScrBereichLinieZacke.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieZacke.ToolTipText
        Else
            mnu_ScrBereichLinieZacke.Checked = False
        End If
        If lineName = "Ge&wellte Linie" Then
            mnu_ScrBereichLinieWelle.Checked = True
            tb_ScrRbRiss.ToolTipText = mnu_ScrBereichLinieWelle.ToolTipText
        Else
            mnu_ScrBereichLinieWelle.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Preselects the dialog from the current Tag, with the "&amp;" removed to match the list
    ''' entries; an unknown Tag leaves the list selection unchanged. Dialog fields are filled from
    ''' sett before showing.
    ''' </summary>
    Private Sub Tb_ScrTbRiss_Einst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_ScrTbRiss_Einst.Click, mnu_ScrBereichLinieEinst.Click
        Dim frm_Risszeichen As New frm_risslinie
        Select Case tb_ScrRbRiss.Tag
            Case "&Ohne Bereich und Linie" : frm_Risszeichen.lst_RissAuswahl.SelectedItem = "Ohne Bereich und Linie"
            Case "&Keine Linie" : frm_Risszeichen.lst_RissAuswahl.SelectedItem = "Keine Linie"
            Case "&Durchgehende Linie" : frm_Risszeichen.lst_RissAuswahl.SelectedItem = "Durchgehende Linie"
            Case "Ge&strichelte Linie" : frm_Risszeichen.lst_RissAuswahl.SelectedItem = "Gestrichelte Linie"
            Case "Ge&punktete Linie" : frm_Risszeichen.lst_RissAuswahl.SelectedItem = "Gepunktete Linie"
            Case "St&richpunktierte Linie" : frm_Risszeichen.lst_RissAuswahl.SelectedItem = "Strichpunktierte Linie"
            Case "Ge&zackte Linie" : frm_Risszeichen.lst_RissAuswahl.SelectedItem = "Gezackte Linie"
            Case "Ge&wellte Linie" : frm_Risszeichen.lst_RissAuswahl.SelectedItem = "Gewellte Linie"
        End Select
        frm_Risszeichen.opt_Hori.Checked = True
        frm_Risszeichen.nup_BereichGroesse.Value = sett.RissBereichGroesse
        frm_Risszeichen.nup_LinieDicke.Value = sett.RissLinieDicke
        frm_Risszeichen.lbl_FarbeRisslinieBsp.BackColor = sett.RissLinieFarbe
        frm_Risszeichen.lbl_FarbeBereichBsp.BackColor = sett.RissLinieFuell
        frm_Risszeichen.chk_EinstSpeichern.Checked = sett.RissEinstSpeichern
        ' Only OK writes back. The plain list text stored first is replaced by the "&" form, and
        ' the style handler is called with the matching toolbar item, so Tag, image, tooltip and
        ' menu checks follow the dialog.
        If frm_Risszeichen.ShowDialog = Windows.Forms.DialogResult.OK Then
            '################################
            'Risseinstellungen speichern
            '################################
            sett.RissLinieAuswahl = CStr(frm_Risszeichen.lst_RissAuswahl.SelectedItem)
            Select Case frm_Risszeichen.lst_RissAuswahl.SelectedItem
                Case "Ohne Bereich und Linie"
                    sett.RissLinieAuswahl = "&Ohne Bereich und Linie"
                    Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRissOhneBereich, Nothing)
                Case "Keine Linie"
                    sett.RissLinieAuswahl = "&Keine Linie"
                    Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieKeine, Nothing)
                Case "Durchgehende Linie"
                    sett.RissLinieAuswahl = "&Durchgehende Linie"
                    Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieLinear, Nothing)
                Case "Gestrichelte Linie"
                    sett.RissLinieAuswahl = "Ge&strichelte Linie"
                    Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieStri, Nothing)
                Case "Gepunktete Linie"
                    sett.RissLinieAuswahl = "Ge&punktete Linie"
                    Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LiniePunkt, Nothing)
                Case "Strichpunktierte Linie"
                    sett.RissLinieAuswahl = "St&richpunktierte Linie"
                    Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieStriPu, Nothing)
                Case "Gezackte Linie"
                    sett.RissLinieAuswahl = "Ge&zackte Linie"
                    Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieZacke, Nothing)
                Case "Gewellte Linie"
                    sett.RissLinieAuswahl = "Ge&wellte Linie"
                    Tb_ScrRbRiss_AuswahlClick(tb_ScrTbRiss_LinieWelle, Nothing)
            End Select
            sett.RissBereichGroesse = CInt(frm_Risszeichen.nup_BereichGroesse.Value)
            sett.RissLinieDicke = CInt(frm_Risszeichen.nup_LinieDicke.Value)
            sett.RissLinieFarbe = frm_Risszeichen.lbl_FarbeRisslinieBsp.BackColor
            sett.RissLinieFuell = frm_Risszeichen.lbl_FarbeBereichBsp.BackColor
            sett.RissEinstSpeichern = frm_Risszeichen.chk_EinstSpeichern.Checked
        End If
        ' The dialog is disposed after both OK and cancel.
        frm_Risszeichen.Dispose()
    End Sub
End Class
