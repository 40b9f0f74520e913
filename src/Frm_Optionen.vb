' Handles the hotkey and reset logic of an options dialog built from checkboxes, combo boxes,
' number fields and picture boxes. HotKeyExtrahieren turns one of four screenshot hotkey rows into
' a key code from sett.HotKeyListe and a modifier mask. RegisterGlobalHotKey uses that code and
' mask to register a system-wide hotkey under a global atom, and UnregisterGlobalHotKey releases
' it; both share the _hotKeyID array indexed 0 to 3. StandardSettings restores defaults for one
' category number, and the two reset buttons call it for one category or for all of them. The
' CheckedChanged handler at the end shows or hides the reset hints and resizes the groups around
' them.
Partial Public Class Frm_Opt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ind picks the hotkey row (0 to 3). The combo item's first two characters serve as the lookup
    ''' code, so every item must be at least two characters long, and a row with no selection
    ''' throws. If no entry in sett.HotKeyListe starts with that code, hotkey keeps the value the
    ''' caller passed in. For any other ind, zusatzTasten comes out as 0.
    ''' </summary>
    Private Sub HotKeyExtrahieren(ind As Integer, ByRef hotkey As Integer, ByRef zusatzTasten As Integer)
        Dim zusatzTASTE_ALT As Integer = 0
        Dim zusatzTASTE_STRG As Integer = 0
        Dim zusatzTASTE_UMSCH As Integer = 0
        Dim hotkey_txt As String = ""

        Select Case ind
            Case 0
                hotkey_txt = cbo_HKScrHotKey.SelectedItem.ToString.Substring(0, 2)
                If chk_HKScrALT.Checked Then zusatzTASTE_ALT = 1
                If chk_HKScrSTRG.Checked Then zusatzTASTE_STRG = 1
                If chk_HKScrUMSCH.Checked Then zusatzTASTE_UMSCH = 4
            Case 1
                hotkey_txt = cbo_HKWindHotKey.SelectedItem.ToString.Substring(0, 2)
                If chk_HKWindALT.Checked Then zusatzTASTE_ALT = 1
                If chk_HKWindSTRG.Checked Then zusatzTASTE_STRG = 1
                If chk_HKWindUMSCH.Checked Then zusatzTASTE_UMSCH = 4
            Case 2
                hotkey_txt = cbo_HKElemHotKey.SelectedItem.ToString.Substring(0, 2)
                If chk_HKElemALT.Checked Then zusatzTASTE_ALT = 1
                If chk_HKElemSTRG.Checked Then zusatzTASTE_STRG = 1
                If chk_HKElemUMSCH.Checked Then zusatzTASTE_UMSCH = 4
            Case 3
                hotkey_txt = cbo_HKAreaHotKey.SelectedItem.ToString.Substring(0, 2)
                If chk_HKAreaALT.Checked Then zusatzTASTE_ALT = 1
                If chk_HKAreaSTRG.Checked Then zusatzTASTE_STRG = 1
                If chk_HKAreaUMSCH.Checked Then zusatzTASTE_UMSCH = 4
        End Select
        ' Alt gives 1, Strg is multiplied by 2 and Umschalt is already 4, as in Frm_JaldaVo.
        ' Example: Alt+Umschalt gives 1 Or 4 = 5.
        zusatzTasten = zusatzTASTE_ALT Or (zusatzTASTE_STRG * 2) Or zusatzTASTE_UMSCH

        ' Only the first two characters of each key are compared, and the first match wins. Its
        ' value is converted with CInt, so the stored values must be numeric.
        For Each de As DictionaryEntry In sett.HotKeyListe
            If de.Key.ToString.Substring(0, 2) = hotkey_txt Then
                hotkey = CInt(de.Value)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' The atom returned by GlobalAddAtom doubles as the hotkey id for RegisterHotKey, and it is
    ''' stored in _hotKeyID(ind) so UnregisterGlobalHotKey can later release both the hotkey and the
    ''' atom.
    ''' </summary>
    Private Sub RegisterGlobalHotKey(ind As Integer, hotkey As System.Windows.Forms.Keys, modifiers As Integer)
        Try
            ' The name depends on the calling thread's id (8 hex digits), the main form's name and
            ' ind, so each screenshot kind gets its own id.
            Dim AtomName As String = System.Threading.Thread.CurrentThread.ManagedThreadId.ToString("X8") & Frm_JaldaVo.Name & ind.ToString
            _hotKeyID(ind) = Cls_API.GlobalAddAtom(AtomName)
            ' A zero atom or a zero result from RegisterHotKey leads to the warning dialog and to
            ' boolProblem being set. Execution then continues, so the registration is still
            ' attempted after a failed atom.
            If _hotKeyID(ind) = 0 Then Call FehlerAnzeigen(ind, Err.LastDllError)
            If Cls_API.RegisterHotKey(Me.Handle, _hotKeyID(ind), modifiers, hotkey) = 0 Then
                Call FehlerAnzeigen(ind, Err.LastDllError)
            End If
        Catch ex As Exception
            ' On any exception the slot is rolled back. Because UnregisterGlobalHotKey skips ids
            ' of 0, this works even when the atom was never created.
            Call UnregisterGlobalHotKey(ind)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the warning for the screenshot kind selected by ind and sets the form-level flag
    ''' boolProblem. Other code can read that flag to see that a hotkey could not be assigned. An
    ''' ind outside 0 to 3 leaves the kind name empty.
    ''' </summary>
    Private Sub FehlerAnzeigen(ind As Integer, FehlerNr As Integer)
        Dim Ziel As String = ""
        If ind = 0 Then Ziel = "Bildschirm'"
        If ind = 1 Then Ziel = "Fenster'"
        If ind = 2 Then Ziel = "Element'"
        If ind = 3 Then Ziel = "Bereich'"
        MessageBox.Show("Problem bei Zuweisung einer eindeutigen ID für die  Tastenkombination bei Screenshot = '" & Ziel & vbNewLine & vbNewLine & _
                        "Legen Sie bitte eine andere Kombination fest.", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        boolProblem = True
    End Sub ' fehlerAnzeigen
    Private Sub UnregisterGlobalHotKey(ind As Integer)
        ' The hotkey is unregistered before its atom is deleted, and the slot is then reset to 0.
        ' This makes a second call for the same ind do nothing.
        If _hotKeyID(ind) <> 0 Then
            Call Cls_API.UnregisterHotKey(Me.Handle, _hotKeyID(ind))
            Call Cls_API.GlobalDeleteAtom(_hotKeyID(ind))
            _hotKeyID(ind) = 0
        End If
    End Sub ' UnregisterGlobalHotKey

    ''' <summary>
    ''' ind follows the category numbers listed below. 99 only marks the reset-all button, and any
    ''' other number changes nothing. Several cases set a control's Tag to "Zurueckgesetzt" as a
    ''' marker that the category was reset.
    ''' </summary>
    Private Sub StandardSettings(ind As Integer)
        ' Standard Einstellungen zurücksetzen per Kategorie, bzw. insgesamt
        Select Case ind
            ' 0 = Screenshot, 1 = Anzeige, 2 = Speichern,  3=Ansicht, 4=Programmverwaltung 5= Symbolleiste, 
            '6= externe Programme 7= Hotkeys

            Case 0
                chk_allgAutoMini.Checked = False
                chk_AllgSpBeenden.Checked = True
                chk_AllgNurPrimaer.Checked = False
                chk_AllgAbfrGrafik.Checked = True
                chk_AutoSave.Checked = False
                cbo_drAusrHori.SelectedIndex = 0
                cbo_drAusrVert.SelectedIndex = 0
                ' The marker goes on cbo_drAusrVert after both alignment indices have been set
                ' back to 0.
                cbo_drAusrVert.Tag = "Zurueckgesetzt"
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
                txt_SpPfad.Text = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                chk_SpPfadBehalten.Checked = False
                chk_SpIconAnzeige.Checked = False
            Case 3
                chk_AnsZoom100.Checked = False
                chk_AnsZoomVariabel.Checked = False
                chk_AnsFKAnz.Checked = False
                ' Colour defaults are restored by calling the existing reset-button handlers
                ' directly, so they apply the same logic as a user click. Nothing is passed as the
                ' event args.
                Btn_AnsFKFarbZurueck_Click(btn_AnsFKFarbZurueck, Nothing)
                Btn_AnsRhmFarbZurueck_Click(btn_AnsRhmFarbZurueck, Nothing)
                chk_AnsRhmTransp.Checked = True
                chk_AnsRhmOhneLinie.Checked = True
                lbl_AnsGitterZoom.Tag = "Zurueckgesetzt"
                nup_AnsGitterZoom.Value = 500
                Btn_AnsGitterFarbZurueck_Click(btn_AnsGitterFarbZurueck, Nothing)
                nup_AnsMagn.Value = 20
                chk_AnsMagnMax.Checked = True
            Case 4
                chk_ProgMini.Checked = False
                chk_ProgRegVor.Checked = True
                nup_ProgRegHoehe.Value = 75
                nup_ProgRegBreite.Value = 100
                ' As with the colour buttons, the window default is restored through its button
                ' handler.
                Btn_ProgRegVorZurueck_Click(btn_ProgRegVorZurueck, Nothing)
                chk_ProgRegVorUnten.Checked = False
                chk_ProgFenstZurueck.Checked = False
                chk_ProgSpeichZurueck.Checked = False
            Case 5
                ' Every toolbar entry at positions 0 to 3 is checked again, so lst_Symb must hold
                ' at least four items.
                lst_Symb.SetItemChecked(0, True)
                lst_Symb.SetItemChecked(1, True)
                lst_Symb.SetItemChecked(2, True)
                lst_Symb.SetItemChecked(3, True)
                chk_SymbStdEinst.Checked = False
                
            Case 6
                ' Each picture box gets its own clone of the template image, so the three slots
                ' never share one Image instance.
                pic_ProgExt1.Image = CType(pic_ProgExtVorlage.Image.Clone, Image)
                txt_ProgExtPfad1.Text = ""
                txt_ProgExtBez1.Text = ""
                txt_ProgExtParam1.Text = ""
                pic_ProgExt2.Image = CType(pic_ProgExtVorlage.Image.Clone, Image)
                txt_ProgExtPfad2.Text = ""
                txt_ProgExtBez2.Text = ""
                txt_ProgExtParam2.Text = ""
                pic_ProgExt3.Image = CType(pic_ProgExtVorlage.Image.Clone, Image)
                txt_ProgExtPfad3.Text = ""
                txt_ProgExtBez3.Text = ""
                txt_ProgExtParam3.Text = ""
                Call ProgExt1_Paint_voreinstellen() ' Neues icon anzeigen
            Case 7
                chk_HKScrOK.Checked = False
                chk_HKScrALT.Checked = False
                chk_HKScrSTRG.Checked = False
                chk_HKScrUMSCH.Checked = False
                ' Selects the first item whose code is "00", the same two-character prefix that
                ' HotKeyExtrahieren looks up. The OK box and all modifier boxes are cleared as
                ' well. If no item starts with "00", the previous selection stays.
                For Each sti As String In cbo_HKScrHotKey.Items
                    If sti.Substring(0, 2) = "00" Then
                        cbo_HKScrHotKey.SelectedItem = sti
                        Exit For
                    End If
                Next
                chk_HKWindOK.Checked = False
                chk_HKWindALT.Checked = False
                chk_HKWindSTRG.Checked = False
                chk_HKWindUMSCH.Checked = False
                For Each sti As String In cbo_HKWindHotKey.Items
                    If sti.Substring(0, 2) = "00" Then
                        cbo_HKWindHotKey.SelectedItem = sti
                        Exit For
                    End If
                Next
                chk_HKElemOK.Checked = False
                chk_HKElemALT.Checked = False
                chk_HKElemSTRG.Checked = False
                chk_HKElemUMSCH.Checked = False
                For Each sti As String In cbo_HKElemHotKey.Items
                    If sti.Substring(0, 2) = "00" Then
                        cbo_HKElemHotKey.SelectedItem = sti
                        Exit For
                    End If
                Next
                chk_HKAreaOK.Checked = False
                chk_HKAreaALT.Checked = False
                chk_HKAreaSTRG.Checked = False
                chk_HKAreaUMSCH.Checked = False
                For Each sti As String In cbo_HKWindHotKey.Items
                    If sti.Substring(0, 2) = "00" Then
                        cbo_HKAreaHotKey.SelectedItem = sti
                        Exit For
                    End If
                Next
            Case 99
                btn_ZurAlle.Tag = "Zurueckgesetzt"
        End Select
    End Sub

    Private Sub Btn_ZurEinz_Click(sender As Object, e As EventArgs) Handles btn_ZurEinz.Click
        ' Index is the node's position among its siblings, so it only matches the category numbers
        ' of StandardSettings when the categories are ordered that way at one tree level. A
        ' missing selection throws.
        Dim index As Integer = Me.trv_opt.SelectedNode.Index
        If MessageBox.Show("Wollen Sie die Einstellungen der aktuellen" & vbLf & _
                           "Kategorie '" & trv_opt.SelectedNode.Text & "' zurücksetzen?", "Einstellungen zurücksetzen?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then
            StandardSettings(index)
            ' These flags are set after StandardSettings, because StandardSettings clears them for
            ' category 4. Setting them first would leave them unchecked.
            If index = 4 Then
                chk_ProgFenstZurueck.Checked = True
                chk_ProgSpeichZurueck.Checked = True
            ElseIf index = 5 Then
                chk_SymbStdEinst.Checked = True
            End If
        End If
    End Sub

    Private Sub Btn_ZurAlle_Click(sender As Object, e As EventArgs) Handles btn_ZurAlle.Click
        If MessageBox.Show("Wollen Sie die Einstellungen aller" & vbLf & _
                           "Kategorien zurücksetzen?", "Einstellungen zurücksetzen?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then
            ' Categories are reset in order 0 to 7 and then 99. The flags for categories 4 and 5
            ' are turned back on right after their own reset call, for the same reason as with a
            ' single-category reset.
            Call StandardSettings(0)
            Call StandardSettings(1)
            Call StandardSettings(2)
            Call StandardSettings(3)
            Call StandardSettings(4)
            chk_ProgFenstZurueck.Checked = True
            chk_ProgSpeichZurueck.Checked = True
            Call StandardSettings(5)
            chk_SymbStdEinst.Checked = True
            Call StandardSettings(6)
            Call StandardSettings(7)
            Call StandardSettings(99)
            btn_ZurAlle.Tag = "Zurueckgesetzt"

        End If
    End Sub

    Private Sub Chk_RueckSetz_CheckedChanged(sender As Object, e As EventArgs) Handles chk_RueckSetz.CheckedChanged
        Dim Rückgängi As Boolean
        ' Checked is read through late binding on sender, so this handler depends on the sender
        ' exposing a Checked property.
        Rückgängi = sender.checked
        ' When the box is checked, the groups grow and move down (for example, grp_AllgDruck moves
        ' from Top 175 to 245) to make room for the reset hint labels. When it is unchecked, they
        ' shrink back to the compact layout.
        If Rückgängi = True Then
            grp_Automatismen.Height = 120
            grp_AllgDruck.Height = 150
            grp_AllgDruck.Top = 245
            grp_AllgUndo.Top = 400
            chk_ProgSpeichZurueck.Top = 97
            grp_AllgFenster.Height = 197
            grp_SymbZurueck.Height = 135
        Else
            grp_Automatismen.Height = 49
            grp_AllgDruck.Height = 75
            grp_AllgDruck.Top = 175
            grp_AllgUndo.Top = 260
            chk_ProgSpeichZurueck.Top = 40
            grp_AllgFenster.Height = 60
            grp_SymbZurueck.Height = 40

        End If
        ' Every hint control shares the checkbox state, so all of them are shown or hidden
        ' together.
        grp_OptZurueck.Visible = Rückgängi
        lbl_AllgAutoZurueck.Visible = Rückgängi
        lbl_AllgInfoZurueck.Visible = Rückgängi
        grp_ScrInfo.Visible = Rückgängi
        grp_SpInfo.Visible = Rückgängi
        grp_AnsInfo.Visible = Rückgängi
        lbl_ProgRueck1Info.Visible = Rückgängi
        lbl_ProgRueck2Info.Visible = Rückgängi
        lbl_SymbRueckInfo.Visible = Rückgängi
    End Sub


End Class
