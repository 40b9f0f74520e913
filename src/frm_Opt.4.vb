' Builds global hotkeys from the option dialog's hotkey controls, registers and releases them, and
' resets option categories to their defaults. For an index from 0 to 3, hotKeyExtrahieren turns
' one combo box and three check boxes into a key value and a modifier mask. RegisterGlobalHotKey
' takes such a key and mask, creates an atom, keeps it in _hotKeyID(ind) and registers it on this
' form's window handle. UnregisterGlobalHotKey releases both again. Registration failures go
' through fehlerAnzeigen, which shows a message and sets boolProblem. The reset buttons call
' standardSettings with category numbers taken from the option tree, and chk_RueckSetz switches
' the page layout between a compact and an expanded arrangement.
Imports System.Runtime.InteropServices

Partial Public Class frm_Opt
    Inherits System.Windows.Forms.Form

#Region "XXX Lokale Methoden XXX"

    ''' <summary>
    ''' Reads the controls of one capture type (ind 0 to 3) and returns the key value and the
    ''' modifier mask through the two ByRef parameters.
    ''' </summary>
    Private Sub hotKeyExtrahieren(ByVal ind As Integer, ByRef hotkey As Integer, ByRef zusatzTasten As Integer)

        Dim tasteAlt As Integer
        Dim tasteStrg As Integer
        Dim tasteUmsch As Integer
        Dim Taste As String
        Dim TasteZus As String


        ' These start values matter for an ind outside 0 to 3: the mask comes out as 0, and no
        ' list entry can match the empty code.
        tasteAlt = 0
        tasteStrg = 0
        tasteUmsch = 0
        Taste = ""
        TasteZus = ""

        Select Case ind
            Case 0
                ' Only the first two characters of the selected item's text are used as its code,
                ' so every item must be at least two characters long. A missing selection
                ' (Nothing) throws here.
                Taste = Me.cbo_HKScrHotKey.SelectedItem.ToString.Substring(0, 2)
                ' The three boxes map to separate bits: ALT gives 1, STRG gives 2 after the
                ' doubling below, UMSCH gives 4. For example, ALT plus UMSCH gives 1 Or 0 Or 4 =
                ' 5.
                If chk_HKScrALT.Checked = True Then tasteAlt = 1
                If chk_HKScrSTRG.Checked = True Then tasteStrg = 1
                If chk_HKScrUMSCH.Checked = True Then tasteUmsch = 4
            Case 1
                Taste = Me.cbo_HKWindHotKey.SelectedItem.ToString.Substring(0, 2)
                If chk_HKWindALT.Checked = True Then tasteAlt = 1
                If chk_HKWindSTRG.Checked = True Then tasteStrg = 1
                If chk_HKWindUMSCH.Checked = True Then tasteUmsch = 4
            Case 2
                Taste = Me.cbo_HKElemHotKey.SelectedItem.ToString.Substring(0, 2)
                If chk_HKElemALT.Checked = True Then tasteAlt = 1
                If chk_HKElemSTRG.Checked = True Then tasteStrg = 1
                If chk_HKElemUMSCH.Checked = True Then tasteUmsch = 4
            Case 3
                Taste = Me.cbo_HKAreaHotKey.SelectedItem.ToString.Substring(0, 2)
                If chk_HKAreaALT.Checked = True Then tasteAlt = 1
                If chk_HKAreaSTRG.Checked = True Then tasteStrg = 1
                If chk_HKAreaUMSCH.Checked = True Then tasteUmsch = 4

        End Select

        ' Die Zusatztasten immer addieren
        zusatzTasten = (tasteAlt Or (tasteStrg * 2) Or tasteUmsch)

        Dim item As DictionaryEntry

        ' Takes the first entry that the enumeration returns whose key has the same two-character
        ' prefix as the selected item.
        For Each item In sett.HotKeyListe

            ' Hotkey NUR über den Code suchen
            If item.Key.ToString.Substring(0, 2) = Taste Then
                ' hotkey is only written on a match, so without a match the caller's value stays
                ' as it was.
                hotkey = item.Value
                Exit For
            End If

        Next

    End Sub
#End Region

#Region "Global Hotkey"

    ''' <summary>
    ''' The atom name is the thread id as eight hex digits followed by the form name and ind, e.g. thread 10
    ''' gives "0000000A" plus the name and the index. The atom then serves as the hotkey id stored in
    ''' _hotKeyID(ind).
    ''' </summary>
    Private Sub RegisterGlobalHotKey(ByVal ind As Integer, ByVal hotkey As Keys, ByVal modifiers As Integer)

        Try

            Dim text As String = System.Threading.Thread.CurrentThread.ManagedThreadId.ToString("X8") & frm_JaldaVo.Name & ind.ToString

            ' hotKeyID in Abhängigkeit von ind für den entsprechenden Screenshot-Art setzen
            _hotKeyID(ind) = cls_API.GlobalAddAtom(text)

            Dim fehlerText As String

            fehlerText = ""

            ' GlobalAddAtom returns 0 when it fails, and the error number is read right after the
            ' call.
            If _hotKeyID(ind) = 0 Then
                fehlerAnzeigen(ind, Err.LastDllError)
            End If

            ' The hotkey is bound to this form's window handle, so UnregisterGlobalHotKey must use
            ' the same form. A return value of 0 means the registration failed.
            If cls_API.RegisterHotKey(Me.Handle, _hotKeyID(ind), modifiers, hotkey) = 0 Then
                fehlerAnzeigen(ind, Err.LastDllError)
            End If

        Catch ex As Exception
            ' On any exception the id stored for ind so far is released, so no atom or
            ' registration is left behind for this index.
            UnregisterGlobalHotKey(ind)
        End Try

    End Sub
#End Region

#Region "Fehler bei Hotkeys anzeigen"

    ''' <summary>
    ''' Tells the user which capture type's key combination could not be registered, and marks the
    ''' failure in boolProblem.
    ''' </summary>
    Private Sub fehlerAnzeigen(ByVal ind As Integer, ByVal FehlerNr As Integer)

        Dim fehlerMeldung As String

        Dim option0 As String = ""

        ' For ind outside 0 to 3, option0 stays empty and the message names no capture type.
        If ind = 0 Then option0 = "Bildschirm'"
        If ind = 1 Then option0 = "Fenster'"
        If ind = 2 Then option0 = "Element'"
        If ind = 3 Then option0 = "Bereich'"

        fehlerMeldung = ""

        fehlerMeldung = "Problem bei Zuweisung einer eindeutigen ID für die " & _
        " Tastenkombination bei Screenshot = '" & option0 _
        & vbCrLf & vbCrLf & "Legen Sie bitte eine andere Kombination fest."

        MessageBox.Show(fehlerMeldung, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ' Nothing in this file sets boolProblem back to False, so the flag stays set after the
        ' first failure.
        boolProblem = True

    End Sub
#End Region

#Region "Unregister Hotkey"

    ''' <summary>
    ''' A zero in _hotKeyID(ind) means nothing is registered for that index.
    ''' </summary>
    Private Sub UnregisterGlobalHotKey(ByVal ind As Integer)

        If _hotKeyID(ind) <> 0 Then
            ' The hotkey is unregistered before its atom is deleted, because the atom value is the
            ' hotkey id.
            cls_API.UnregisterHotKey(Me.Handle, _hotKeyID(ind))
            cls_API.GlobalDeleteAtom(_hotKeyID(ind))
            ' Resetting the id to 0 turns repeated calls for the same index into no-ops.
            _hotKeyID(ind) = 0
        End If

    End Sub
#End Region

#Region "standardSettings"

    ''' <summary>
    ''' Puts the controls of one option category back to default values. ind is the category number
    ''' used by the reset buttons.
    ''' </summary>
    Private Sub standardSettings(ByVal ind As Integer)

        ' 0=Allgemein
        ' 1=Screenshot
        ' 2=Speichern
        ' 3=Anschauen
        ' 4=Program
        ' 5=Symbol-Leiste
        ' 6=Prog-Extras
        ' 7=Tastenkombi-Screenshots
        ' 99=Übergreifend

        Select Case ind

            Case 0

                chk_allgAutoMini.Checked = False
                chk_AllgSpBeenden.Checked = True
                chk_AllgNurPrimaer.Checked = False
                chk_AllgAbfrGrafik.Checked = True
                chk_AutoSave.Checked = False
                cbo_drAusrHori.SelectedIndex = 0
                cbo_drAusrVert.SelectedIndex = 0
                ' The "Zurueckgesetzt" tag marks the category as reset. The same marker is used in
                ' cases 1, 3 and 99.
                Me.cbo_drAusrVert.Tag = "Zurueckgesetzt"
                nup_Undo.Value = 10

            Case 1

                chk_AllgAnzeigeElement.Checked = False
                nup_Aktualisierung.Value = 100
                lbl_ScrInfo.Tag = "Zurueckgesetzt"

            Case 2

                nup_jpgQuali.Value = 75
                cbo_tifCompr.SelectedIndex = 0
                cbo_SpDatFormat.SelectedIndex = 0
                chk_SpFormatBehalten.Checked = False
                txt_SpPfad.Text = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                chk_SpPfadBehalten.Checked = False
                chk_SpIconAnzeige.Checked = False

            Case 3

                chk_AnsZoom100.Checked = False
                chk_AnsFKAnz.Checked = False
                ' The colour reset buttons' click handlers are called directly, so their own reset
                ' logic runs, with the button as sender and no event data.
                btn_AnsFKFarbZurueck_Click(btn_AnsFKFarbZurueck, Nothing)
                btn_AnsRhmFarbZurueck_Click(btn_AnsRhmFarbZurueck, Nothing)
                chk_AnsRhmTransp.Checked = True
                chk_AnsRhmOhneLinie.Checked = True
                lbl_AnsGitterZoom.Tag = "Zurueckgesetzt"
                nup_AnsGitterZoom.Value = 500
                btn_AnsGitterFarbZurueck_Click(btn_AnsGitterFarbZurueck, Nothing)
                nup_AnsMagn.Value = 20
                chk_AnsMagnMax.Checked = True

            Case 4

                chk_ProgMini.Checked = False
                chk_ProgRegVor.Checked = True
                nup_ProgRegHoehe.Value = 75
                nup_ProgRegBreite.Value = 100
                btn_ProgRegVorZurueck_Click(btn_ProgRegVorZurueck, Nothing)
                chk_ProgRegVorUnten.Checked = False
                chk_ProgFenstZurueck.Checked = False
                chk_ProgSpeichZurueck.Checked = False

            Case 5

                lst_Symb.SetItemChecked(0, True)
                lst_Symb.SetItemChecked(1, True)
                lst_Symb.SetItemChecked(2, True)
                lst_Symb.SetItemChecked(3, True)

                chk_SymbStdEinst.Checked = False

            Case 6

                ' Each picture box gets its own clone of the template image instead of sharing the
                ' template's Image object.
                pic_ProgExt1.Image = CType(Me.pic_ProgExtVorlage.Image.Clone, Image)
                txt_ProgExtPfad1.Text = ""
                txt_ProgExtBez1.Text = ""
                txt_ProgExtParam1.Text = ""
                pic_ProgExt2.Image = CType(Me.pic_ProgExtVorlage.Image.Clone, Image)
                txt_ProgExtPfad2.Text = ""
                txt_ProgExtBez2.Text = ""
                txt_ProgExtParam2.Text = ""
                pic_ProgExt3.Image = CType(Me.pic_ProgExtVorlage.Image.Clone, Image)
                txt_ProgExtPfad3.Text = ""
                txt_ProgExtBez3.Text = ""
                txt_ProgExtParam3.Text = ""
                progExt1_Paint_voreinstellen()

            Case 7

                Dim Komb1 As String
                Dim Komb2 As String
                Dim Komb3 As String
                Dim Komb4 As String

                chk_HKScrOK.Checked = False
                chk_HKScrALT.Checked = False
                chk_HKScrSTRG.Checked = False
                chk_HKScrUMSCH.Checked = False
                ' Selects the first item whose two-character code is "00". If no item has that
                ' code, the previous selection stays.
                For Each Komb1 In cbo_HKScrHotKey.Items
                    If Komb1.Substring(0, 2) = "00" Then
                        cbo_HKScrHotKey.SelectedItem = Komb1
                        Exit For
                    End If

                Next

                chk_HKWindOK.Checked = False
                chk_HKWindALT.Checked = False
                chk_HKWindSTRG.Checked = False
                chk_HKWindUMSCH.Checked = False
                For Each Komb2 In cbo_HKWindHotKey.Items
                    If Komb2.Substring(0, 2) = "00" Then
                        cbo_HKWindHotKey.SelectedItem = Komb2
                        Exit For
                    End If
                Next

                chk_HKElemOK.Checked = False
                chk_HKElemALT.Checked = False
                chk_HKElemSTRG.Checked = False
                chk_HKElemUMSCH.Checked = False
                For Each Komb3 In cbo_HKElemHotKey.Items
                    If Komb3.Substring(0, 2) = "00" Then
                        cbo_HKElemHotKey.SelectedItem = Komb3
                        Exit For
                    End If

                Next

                chk_HKAreaOK.Checked = False
                chk_HKAreaALT.Checked = False
                chk_HKAreaSTRG.Checked = False
                chk_HKAreaUMSCH.Checked = False
                For Each Komb4 In cbo_HKWindHotKey.Items
                    If Komb4.Substring(0, 2) = "00" Then
                        cbo_HKAreaHotKey.SelectedItem = Komb4
                        Exit For
                    End If
                Next

            Case 99

                ' Category 99 resets no controls. It only tags the reset-all button.
                Me.btn_ZurAlle.Tag = "Zurueckgesetzt"

        End Select

    End Sub

    ''' <summary>
    ''' Resets only the category selected in trv_opt, after the user confirms.
    ''' </summary>
    Private Sub btn_ZurEinz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ZurEinz.Click

        Dim index As Integer
        Dim KatText As String

        ' The node's Index (its position among its siblings) is used directly as the category
        ' number. The tree's order must therefore match the Case numbers in standardSettings. A
        ' missing selection throws here.
        index = trv_opt.SelectedNode.Index

        KatText = "Wollen Sie die Einstellungen der aktuellen" & vbLf & _
        "Kategorie '" & trv_opt.SelectedNode.Text & "' zurücksetzen?"

        If MessageBox.Show(KatText, "Einstellungen zurücksetzen?", MessageBoxButtons.OKCancel, _
            MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then

            standardSettings(index)

            ' standardSettings first sets these check boxes to False. They are then set to True,
            ' so after a single-category reset they end up checked.
            If index = 4 Then

                Me.chk_ProgFenstZurueck.Checked = True
                Me.chk_ProgSpeichZurueck.Checked = True

            ElseIf index = 5 Then

                Me.chk_SymbStdEinst.Checked = True

            End If


        End If

    End Sub

    Private Sub btn_ZurAlle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ZurAlle.Click

        Dim KatText As String


        KatText = "Wollen Sie die Einstellungen aller" & vbLf & _
        "Kategorien zurücksetzen?"

        If MessageBox.Show(KatText, "Einstellungen zurücksetzen?", MessageBoxButtons.OKCancel, _
                           MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then

            ' Runs categories 0 to 7 in order, with the same follow-up check boxes for 4 and 5 as
            ' a single-category reset, and then 99.
            standardSettings(0)
            standardSettings(1)
            standardSettings(2)
            standardSettings(3)
            standardSettings(4)
            Me.chk_ProgFenstZurueck.Checked = True
            Me.chk_ProgSpeichZurueck.Checked = True
            standardSettings(5)
            Me.chk_SymbStdEinst.Checked = True
            standardSettings(6)
            standardSettings(7)

            standardSettings(99)
            btn_ZurAlle.Tag = "Zurueckgesetzt"

        End If

    End Sub
#End Region

#Region "Automatismen Größen-Moduswechsel für Fenster zurücksetzen"

    ''' <summary>
    ''' Shows or hides every reset-related info control and moves the surrounding groups so that no
    ''' gap or overlap appears.
    ''' </summary>
    Private Sub chk_RueckSetz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_RueckSetz.CheckedChanged

        Dim RueckSetzungErsichtlich As Boolean
        ' sender is read late-bound through its checked property, so this handler only works for
        ' senders that have one.
        RueckSetzungErsichtlich = sender.checked

        If RueckSetzungErsichtlich = True Then

            ' Expanded layout: grp_AllgDruck spans 245 to 395 (245 + 150), which leaves a 5-pixel
            ' gap above grp_AllgUndo at 400.
            grp_Automatismen.Height = 120
            grp_AllgDruck.Height = 150
            grp_AllgDruck.Top = 245
            grp_AllgUndo.Top = 400

            chk_ProgSpeichZurueck.Top = 97

            grp_AllgFenster.Height = 197
            grp_SymbZurueck.Height = 135

        Else

            ' Compact layout: grp_AllgDruck spans 175 to 250 (175 + 75), and grp_AllgUndo starts
            ' 10 pixels below it at 260.
            grp_Automatismen.Height = 49
            grp_AllgDruck.Height = 75
            grp_AllgDruck.Top = 175
            grp_AllgUndo.Top = 260

            chk_ProgSpeichZurueck.Top = 40

            grp_AllgFenster.Height = 60
            grp_SymbZurueck.Height = 40

        End If

        ' The same flag drives every visibility switch, so all info controls appear and disappear
        ' together.
        grp_OptZurueck.Visible = RueckSetzungErsichtlich
        lbl_AllgAutoZurueck.Visible = RueckSetzungErsichtlich
        lbl_AllgInfoZurueck.Visible = RueckSetzungErsichtlich
        grp_ScrInfo.Visible = RueckSetzungErsichtlich
        grp_SpInfo.Visible = RueckSetzungErsichtlich
        grp_AnsInfo.Visible = RueckSetzungErsichtlich
        lbl_ProgRueck1Info.Visible = RueckSetzungErsichtlich
        lbl_ProgRueck2Info.Visible = RueckSetzungErsichtlich
        lbl_SymbRueckInfo.Visible = RueckSetzungErsichtlich

    End Sub

#End Region

End Class
