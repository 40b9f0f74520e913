Partial Public Class Frm_Opt
  Inherits System.Windows.Forms.Form

#Region "Allgemeine Einstellungen"

#Region "Beim Start"

  ''' <summary>
  ''' The format choice is only editable while this box is checked.
  ''' </summary>
  Private Sub Chk_SpFormatBehalten_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles chk_SpFormatBehalten.CheckedChanged
    'Dateiformat-Anpassung aktivieren/ inaktivieren

    lbl_SpDatFormat.Enabled = sender.checked
    cbo_SpDatFormat.Enabled = sender.checked

  End Sub

  Private Sub Chk_SpPfadBehalten_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles chk_SpPfadBehalten.CheckedChanged
    'Pfad-Anpassung aktivieren/ inaktivieren

    Dim bAktiv As Boolean = sender.checked

    lbl_SpDatPfad.Enabled = bAktiv
    txt_SpPfad.Enabled = bAktiv
    btn_SpPfad.Enabled = bAktiv

  End Sub

  Private Sub Btn_SpPfad_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles btn_SpPfad.Click
    'Standard-Speicherpfad bestimmen

    Dim fbd As New FolderBrowserDialog
    Dim strSpVorgabe As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

    ' Text of only spaces passes this check, trims to empty, is not found as a directory and leads
    ' to the not-found message.
    If txt_SpPfad.Text <> "" Then
      'Voreingestellter Pfad eintragen
      Dim strPfad As String = txt_SpPfad.Text.Trim
      If IO.Directory.Exists(strPfad) = True Then
        strSpVorgabe = strPfad
      Else
        MessageBox.Show("Der voreingestellte Verzeichnispfad konnte nicht" & vbLf &
                        "gefunden werden. Als Startwert für die Verzeichnissuche" & vbLf &
                        "wird daher der Ordner 'Eigene Dateien' festgelegt",
                        "Problem",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Exclamation)
      End If
    Else
      MessageBox.Show("Es wurde kein Verzeichnispfad voreingestellt." & vbLf &
                      "Als Startwert für die Verzeichnissuche wird daher" & vbLf &
                      "der Ordner 'Eigene Dateien' festgelegt",
                      "Info",
                      MessageBoxButtons.OK,
                      MessageBoxIcon.Information)
    End If

    'Speicherpfad abfragen
    '*********************
    With fbd
      .Description = "Standard-Ordner für Dateidialog 'Speichern' festlegen:"    'Überschrift
      .ShowNewFolderButton = True                                                 'Ordner erstellen erlauben
      .SelectedPath = strSpVorgabe                                                'Start im voreingestellten Pfad (sonst Ordner 'Eigene Dateien')

      ' Cancel keeps the text box as it was.
      Select Case .ShowDialog
        Case Windows.Forms.DialogResult.OK
          txt_SpPfad.Text = .SelectedPath
        Case Else
          'Auf Vorgabe zurückfallen
      End Select

    End With

  End Sub

#End Region

#Region "Externe Programme"

  ''' <summary>
  ''' The slot number is the last character of the control name, e.g. "btn_ProgExt2" gives 2. Like
  ''' the other handlers, this relies on late binding of sender. Names must end in a single digit
  ''' from 1 to 3.
  ''' </summary>
  Private Sub Btn_ProgExt_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles btn_ProgExt1.Click, btn_ProgExt2.Click, btn_ProgExt3.Click
    'Aufruf eines externen Programms zur Bildbearbeitung
    'Nummer des Schalters und der PictureBox ermitteln
    Dim I_WelcheSchaltfl As Integer = sender.name.ToString.Substring _
      (Len(sender.name.ToString) - 1)

    Dim openfiledialog1 As New OpenFileDialog()
    Dim strProgramdir As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

    'Dialogfenster vorbereiten
    With openfiledialog1
      .Title = "Ausführbares Programm " & I_WelcheSchaltfl.ToString & " festlegen"
      .Filter = "Ausführbare Programme (*.exe)|*.exe|Alle Dateien (*.*)|*.*"
      .FilterIndex = 1                 '1 für erste Anzeige des Filters in Dropdownliste
      .InitialDirectory = strProgramdir
    End With

    Dim strProgExtPfad As String = ""
    Dim strProgExtBez As String = ""

    'Dateinamen ermitteln und in Textbox eintragen
    If openfiledialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
      strProgExtPfad = openfiledialog1.FileName
      strProgExtBez = IO.Path.GetFileNameWithoutExtension(strProgExtPfad)
      ' The text boxes and icon change only when the chosen file exists. Cancel leaves them
      ' untouched.
      If IO.File.Exists(strProgExtPfad) Then
        'Icon ermitteln
        Dim oFileInfo As New Cls_FileInfo(strProgExtPfad)
        ' Any other digit changes no field.
        Select Case I_WelcheSchaltfl
          Case 1
            If openfiledialog1.FileName <> "" Then
              txt_ProgExtPfad1.Text = openfiledialog1.FileName
              txt_ProgExtBez1.Text = strProgExtBez
              pic_ProgExt1.Image = oFileInfo.SmallIcon
            End If

          Case 2
            If openfiledialog1.FileName <> "" Then
              txt_ProgExtPfad2.Text = openfiledialog1.FileName
              txt_ProgExtBez2.Text = strProgExtBez
              pic_ProgExt2.Image = oFileInfo.SmallIcon
            End If

          Case 3
            If openfiledialog1.FileName <> "" Then
              txt_ProgExtPfad3.Text = openfiledialog1.FileName
              txt_ProgExtBez3.Text = strProgExtBez
              pic_ProgExt3.Image = oFileInfo.SmallIcon
            End If

        End Select
      End If
    End If

  End Sub

  ''' <summary>
  ''' Slot number taken from the PictureBox name, same rule as the buttons. Nothing changes unless
  ''' the user confirms and mspaint.exe is found in the system folder.
  ''' </summary>
  Private Sub Pic_ProgExt_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles pic_ProgExt1.DoubleClick, pic_ProgExt2.DoubleClick, pic_ProgExt3.DoubleClick
    'Microsoft Paint als externes Programm eintragen

    If MessageBox.Show("Soll 'Microsoft Paint' als externes Programm eingetragen werden?",
                       "Paint eintragen?",
                       MessageBoxButtons.YesNo,
                       MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

      Dim strSysDir As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
      Dim strProgDatei As String = "mspaint.exe"
      Dim strProgPfad As String = strSysDir & vtr & strProgDatei

      ' If the file is missing, no field is touched and the full path is shown for manual entry.
      If IO.File.Exists(strProgPfad) Then
        'Nummer der PictureBox ermitteln
        Dim I_WelchePic As Integer = sender.name.ToString.Substring _
          (Len(sender.name.ToString) - 1)

        Dim oFileInfo As New Cls_FileInfo(strProgPfad)
        Select Case I_WelchePic
          Case 1
            txt_ProgExtPfad1.Text = strProgPfad
            txt_ProgExtBez1.Text = "Paint"
            ' Written as a literal placeholder into the parameter field.
            txt_ProgExtParam1.Text = "#DATEI#"
            pic_ProgExt1.Image = oFileInfo.SmallIcon

          Case 2
            txt_ProgExtPfad2.Text = strProgPfad
            txt_ProgExtBez2.Text = "Paint"
            txt_ProgExtParam2.Text = "#DATEI#"
            pic_ProgExt2.Image = oFileInfo.SmallIcon

          Case 3
            txt_ProgExtPfad3.Text = strProgPfad
            txt_ProgExtBez3.Text = "Paint"
            txt_ProgExtParam3.Text = "#DATEI#"
            pic_ProgExt3.Image = oFileInfo.SmallIcon

        End Select
      Else
        MessageBox.Show("Der Standardpfad für das Programm Microsoft Paint" & vbCrLf &
                        "'" & strProgPfad & "'" & vbCrLf &
                        "wurde nicht gefunden." & vbCrLf & vbCrLf &
                        "Definieren Sie die Eintragungen bitte manuell.",
                        "Problem",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Exclamation)
      End If
    End If

  End Sub

  ''' <summary>
  ''' Fills only slot 1 and overwrites its path, name, parameter and icon.
  ''' </summary>
  Private Sub ProgExt1_Paint_voreinstellen()
    'Microsoft Paint als erstes externes Programm voreinstellen

    Dim strSysDir As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
    Dim strProgDatei As String = "mspaint.exe"
    Dim strProgPfad As String = strSysDir & vtr & strProgDatei

    If IO.File.Exists(strProgPfad) Then
      Dim oFileInfo As New Cls_FileInfo(strProgPfad)
      txt_ProgExtPfad1.Text = strProgPfad
      txt_ProgExtBez1.Text = "Paint"
      txt_ProgExtParam1.Text = "#DATEI#"
      pic_ProgExt1.Image = oFileInfo.SmallIcon
    Else
      MessageBox.Show("Der Standardpfad für das Programm Microsoft Paint" & vbCrLf &
                      "'" & strProgPfad & "'" & vbCrLf &
                      "wurde nicht gefunden." & vbCrLf & vbCrLf &
                      "Definieren Sie die Eintragungen bitte manuell.",
                      "Problem",
                      MessageBoxButtons.OK,
                      MessageBoxIcon.Exclamation)
    End If

  End Sub

#End Region

#Region "Arbeitsregion"

  Private Sub Chk_ProgRegVor_CheckedChanged( _
  ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_ProgRegVor.CheckedChanged
    'Aktivieren/Deaktivieren der "Region Vorschaulupe erstellen"

    Dim bAktiv As Boolean = sender.checked
    pic_ProgRegVor.Enabled = bAktiv
    lbl_ProgRegBreite.Enabled = bAktiv
    lbl_ProgRegHoehe.Enabled = bAktiv
    nup_ProgRegBreite.Enabled = bAktiv
    nup_ProgRegHoehe.Enabled = bAktiv
    lbl_ProgRegVorAktFarbe.Enabled = bAktiv
    lbl_ProgRegVorFarbe.Enabled = bAktiv
    btn_ProgRegVorAend.Enabled = bAktiv
    btn_ProgRegVorZurueck.Enabled = bAktiv
    chk_ProgRegVorUnten.Enabled = bAktiv

  End Sub

  ''' <summary>
  ''' The spinner's Decimal value is converted to Integer implicitly, so the preview height follows
  ''' it directly.
  ''' </summary>
  Private Sub Nup_ProgRegHoehe_ValueChanged( _
  ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles nup_ProgRegHoehe.ValueChanged
    'Reagieren auf Änderung des Nup ProgRegHoehe

    pic_ProgRegVor.Height = sender.value     'ProgRegHoehe
  End Sub

  Private Sub Nup_ProgRegBreite_ValueChanged( _
  ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles nup_ProgRegBreite.ValueChanged
    'Reagieren auf Änderung des Nup ProgRegBreite

    pic_ProgRegVor.Width = sender.value     'ProgRegBreite
  End Sub

  Private Sub Btn_ProgRegVorAend_Click( _
  ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles btn_ProgRegVorAend.Click
    'Anpassung der Hintergrundfarbe der Vorschaulupe

    Dim col As New ColorDialog
    With col
      .Color = lbl_ProgRegVorAktFarbe.BackColor
      '- optional - Aktuelle Farbe als Startvorgabe anzeigen
      If .ShowDialog = Windows.Forms.DialogResult.OK Then
        lbl_ProgRegVorAktFarbe.BackColor = .Color
      End If
    End With

    ' Copied after the dialog even on Cancel. The label colour is the stored choice, and the
    ' preview always mirrors it.
    pic_ProgRegVor.BackColor = lbl_ProgRegVorAktFarbe.BackColor

  End Sub

  Private Sub Btn_ProgRegVorZurueck_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles btn_ProgRegVorZurueck.Click
    'Zurücksetzen der Vorschaulupe

    lbl_ProgRegVorAktFarbe.BackColor = Color.LightGray
    pic_ProgRegVor.BackColor = lbl_ProgRegVorAktFarbe.BackColor   'Akt_ProgRegVorHintergrund

  End Sub

#End Region

#End Region

#Region "Einstellungen Tastenkombinationen"

#Region "Allgemein/Übergreifend"

  ''' <summary>
  ''' Returns the Alt, STRG and Umsch check states as "True"/"False", in that order, followed by the
  ''' selected key. Example: only ALT checked gives "TrueFalseFalse" plus the key. With no key
  ''' selected, only the three flags are returned.
  ''' </summary>
  Private Function HotKey_Auswertungszeichenkette_Ermitteln(ByVal ind As Integer) As String
    'Bestimmung des Strings der Hotkey-Einstellung
    'False/True strALT, False/True strSTRG, False/True strUMSCH beibehalten

    'False/True - ALT, False/True - STRG, False/True - UMSCH, Taste
    '1=False00 - Kein
    '2=True00 - ALT
    '3=False01 - STRG
    '4=True01 - ALT + STRG
    '5=False05 - ENTF
    '6=True05 - ALT + ENTF
    '7=False08 -  RÜCK
    '8=True08 - ALT + 8
    '9=False13 - ENTER
    '10=True13 - ALT + ENTER
    '11=False27 - ESC
    '12=True27 - ALT + ESC
    '13=False48 - 0
    '14=True48 - ALT + 0
    '15=False52 - 4
    '16=True52 - ALT + 4
    '17=False53 - 5
    '18=True53 - ALT + 5
    '19=False85 - U
    '20=True85 - ALT + U
    '21=False89 - Y
    '22=True89 - ALT + Y
    '23=False112 - F1
    '24=True112 - ALT + F1

    Dim strAT_HK As String = ""


    Select Case ind
      'Scrolllupe
      '**********
      Case 0
        'Auswerten welche checkboxen auf True stehen und prüfen, ob dieser Kombination ein Wert einer HK zugeordnet ist
        strAT_HK = chk_HKScrALT.Checked.ToString & chk_HKScrSTRG.Checked.ToString & chk_HKScrUMSCH.Checked.ToString
        'Prüfen auf freie Tasten
        '- Problem: Auswertung ob alt/ctrl/shift True/False ist nötig
        strAT_HK = strAT_HK & cbo_HKScrHotKey.SelectedItem

      'Fensterlupe
      '***********
      Case 1
        strAT_HK = chk_HKWindALT.Checked.ToString & chk_HKWindSTRG.Checked.ToString & chk_HKWindUMSCH.Checked.ToString
        strAT_HK = strAT_HK & cbo_HKWindHotKey.SelectedItem

      'Elementlupe
      '***********
      Case 2
        strAT_HK = chk_HKElemALT.Checked.ToString & chk_HKElemSTRG.Checked.ToString & chk_HKElemUMSCH.Checked.ToString
        strAT_HK = strAT_HK & cbo_HKElemHotKey.SelectedItem

      'Bereichswahl
      '************
      Case Else
        strAT_HK = chk_HKAreaALT.Checked.ToString & chk_HKAreaSTRG.Checked.ToString & chk_HKAreaUMSCH.Checked.ToString
        strAT_HK = strAT_HK & cbo_HKAreaHotKey.SelectedItem

    End Select

    Return strAT_HK

  End Function

  ''' <summary>
  ''' Builds _arrHotKeyProblem by trying to register each key with each modifier set and recording
  ''' the failures. Entries use the same text format as HotKey_Auswertungszeichenkette_Ermitteln, so
  ''' they can be compared directly.
  ''' </summary>
  Private Sub HotKeysTesten_ProblemlisteAufbauen()
    'Testen der verfügbaren und funktionsfähigen HotKeys (reservierte Tastenkombinationen nicht nutzbar)
    'https://msdn.microsoft.com/de-de/library/windows/desktop/ms646309(v=vs.85).aspx

    'False/True-Definitionen werden aufgelistet, um brauchbare für die vier Hotkeys
    'zu finden. Unbrauchbare werden - soweit als reserviert identifiziert - angezeigt

    'Die Taste wird als Key (System.Windows.Forms.Keys.KeyCode bestimmt)

    'Oeffentliche Variable verfügbar:
    '_arrHotKeyProblem()   Speichert die Definitionen, die nicht für eine HK genutzt werden können

    '********************************************************

    'Aufbau: TrueTrueTrue27 - Escape

    'Werte für GlobalAddAtom und RegisterHotKey übernehmen
    'Test ob True/False - Einstellungen ohne Änderungen gelingen
    'Dann wird später auf Einzelwert-Basis entschieden, ob freigeschaltet wird

    Dim intMod As Integer = 0        ' values like MOD_ALT, MOD_CONTROL, MOD_SHIFT
    Dim strAlt, strSTRG, strShift As String
    Dim strTasteInArray As String
    Dim key As Keys
    Dim atom_id As Short             'keys above Short.MaxValue will be invalid, so just negative keys won't be allowed

    Dim intSTRG As Integer = 0       'STRG True/False
    Dim intAlt As Integer = 0        'Alt True/False
    Dim intUMSCH As Integer = 0      'Umsch True/False

    Dim y As Integer = 0

    For intAlt = 0 To 1
      'Auflisten unbrauchbare False-Definitionen -- True-Schreibweise voranstellen
      If intAlt = 1 Then
        strAlt = "True"   'Nur als Schreibweise unterscheidbar, keine Wertigkeit der Einstellung
      Else
        strAlt = "False"   'Nur als Schreibweise unterscheidbar, keine Wertigkeit der Einstellung
      End If

      For intSTRG = 0 To 1
      ' Text must match intSTRG.
      If intSTRG = 1 Then strSTRG = "True" Else strSTRG = "False" 'Dient hier nur als Text
      ' Shift steps 0 and 4 so it can be ORed in directly as the Shift bit, so intMod takes all
      ' eight sets of Alt (1), STRG (2) and Shift (4).
      For intUMSCH = 0 To 4 Step 4
        'Auflisten unbrauchbare False-Definitionen -- True-Schreibweise voranstellen
        If intUMSCH = 4 Then
          strShift = "True"   'Nur als Schreibweise
        Else
          strShift = "False"   'Nur als Schreibweise
        End If

        '************************************
        'Ermitteln von mögliche Kombinationen aus verschiedenen allgemeinen Tasten
        'Durchlauf Allgemeine Tasten
        intMod = intAlt Or (intSTRG * 2) Or intUMSCH
        'Zu prüfende Test-Kombination

        'enumerate through keys defined in Cls_Setting
        '*********************************************
        For Each de As DictionaryEntry In sett.HotKeyListe
          'Suchen nach Taste - zu prüfen mit Kombination mit Einstellungen auf True

          key = CType(de.Value, Keys)
          ' Key format shared with the other hotkey methods: the Alt, STRG and Umsch flags spelled
          ' "True"/"False", then the list key. Example: Alt on, Shift on, key "51 - Escape" gives
          ' "TrueFalseTrue51 - Escape".
          strTasteInArray = strAlt + strSTRG + strShift + de.Key.ToString

          'Ist die aktuell geprüfte Tastenkombination bereits in der Problemliste?
          Dim blnSchonProblem As Boolean = False
          ' Combinations already held in the four slots of _hotKeyUebergeben are not probed. The
          ' array must have indices 0 to 3.
          For y = 0 To 3
            If _hotKeyUebergeben(y) = strTasteInArray Then
              blnSchonProblem = True
              Exit For
            End If
          Next


          If blnSchonProblem = False Then
            'Versuchen, einen eindeutigen Namen zu generieren, basierend auf dem Threadnamen sowie Formnamen
            '*********************************************************************************************
            Try
              ' Every pass builds the same name, e.g. thread 10 gives "0000000A" followed by the
              ' form name.
              Dim strAtomName As String = Threading.Thread.CurrentThread.ManagedThreadId.ToString("X8") & Frm_JaldaVo.Name
              ' Adding an existing name returns the same atom and raises its reference count. The
              ' delete in Finally lowers it again, so the count does not grow over the loop.
              atom_id = Cls_API.GlobalAddAtom(strAtomName)
              If atom_id = 0 Then
                'The global atom table is full. (Zero is invalid.)
                _arrHotKeyProblem.Add(strTasteInArray)
              End If


              'Zu testende HK registrieren
              '***************************
              If Cls_API.RegisterHotKey(Frm_JaldaVo.Handle, atom_id, intMod, key) = 0 Then
                ' A return of 0 means the combination could not be registered, because it is
                ' reserved or taken elsewhere, so it goes into the problem list.
                _arrHotKeyProblem.Add(strTasteInArray)
              End If

            Catch ex As Exception
              'Problem bei Einstellung/Makro
              'Muss behandelt werden, bevor das Programm geschlossen wird,
              'da sonst weitere Tests der Hot-Keys unterdrückt werden

              'Aktuelle Variable freigeben
              If atom_id <> 0 Then
                ' Release here as well, so a failure in one pass does not keep the test hotkey
                ' registered for the later passes.
                Cls_API.UnregisterHotKey(Frm_JaldaVo.Handle, atom_id)
                Cls_API.GlobalDeleteAtom(atom_id)
                atom_id = 0
              End If
            Finally

              'Aufräumen: Sofern nicht bereits im Catch-Fall erfolgt
              '*****************************************************
              If atom_id <> 0 Then
                ' The test registration is always removed at once, so probing leaves no
                ' combination held. Resetting atom_id to 0 starts the next pass clean and stops a
                ' second release after the Catch has freed it.
                Cls_API.UnregisterHotKey(Frm_JaldaVo.Handle, atom_id)
                Cls_API.GlobalDeleteAtom(atom_id)
                atom_id = 0
              End If
            End Try
          End If

        Next

      Next

      Next

    Next

  End Sub

  Private Sub UnzulaessigeHotKeysInComboBox()
    'Anzeige aller True/False - Definitionen, die als reserviert identifiziert wurden,
    'angepasst ans Format der Hotkey-Liste

    Dim i As Integer = 0      '0=False, 1=True
    Dim strAlt As String

    strAlt = ""

    ' Suppresses repainting while the entries are added one by one.
    cbo_HKUnzul.BeginUpdate()
    For Each strArrayListe As String In _arrHotKeyProblem

      ' "False" is 5 characters and "True" is 4, so i is the length of the flag just read and
      ' Substring(i) skips it.
      If strArrayListe.StartsWith("False") Then
        strAlt = ""
        i = 5
      Else
        strAlt = "ALT"
        i = 4
      End If

      Dim strSTRGUmsch As String = strArrayListe.Substring(i)
      If strSTRGUmsch.StartsWith("False") Then
        'ok
        i = 5
      Else
        If strAlt.Length > 0 Then
          strAlt = strAlt & " + "
        End If

        strAlt = strAlt & "STRG"
        i = 4
      End If

      'Umsch?
      Dim strUmschTaste As String = strSTRGUmsch.Substring(i)
      If strUmschTaste.StartsWith("False") Then
        'ok
        i = 5
      Else
        If strAlt.Length > 0 Then
          strAlt = strAlt & " + "
        End If

        strAlt = strAlt & "UMSCH"
        i = 4
      End If

      ' The extra 5 characters skip the two-digit number and " - " ahead of the key name. Example:
      ' "TrueFalseTrue51 - Escape" gives "ALT", then "UMSCH", then "Escape", and the listed entry
      ' is "ALT + UMSCH + Escape". An entry shorter than the flags plus five characters makes
      ' Substring throw.
      Dim strTaste As String = strUmschTaste.Substring(i + 5)
      If strTaste = "KEINE" Then
        'Keine Taste  --> Anzeige nur, wenn über True/False eingeschränkt

        If strAlt.Length > 0 Then
          cbo_HKUnzul.Items.Add(strAlt)
        End If

      Else
        If strAlt.Length > 0 Then
          strTaste = " + " & strTaste
        End If

        'Fertige Kombination auflisten
        cbo_HKUnzul.Items.Add(strAlt & strTaste)

      End If

    Next
    cbo_HKUnzul.EndUpdate()

    ' Setting index 0 on an empty list would throw, so an empty problem list leaves nothing
    ' selected.
    If cbo_HKUnzul.Items.Count > 0 Then
      cbo_HKUnzul.SelectedIndex = 0
    End If

  End Sub

  Private Function HotKeyCheck(ByVal aktDefinition As String) As String
    'Hinweis bzgl. der Bedeutung (Standardeinstellungen)

    'Mögliche Tastenkombinationen der Pixelposition/Farbe übernehmen
    Dim strHop As String = "Die Tastenkombination wird nicht empfohlen: "

    ' Only exact matches of the full definition text hit a named case. Named cases take precedence
    ' over the problem list.
    Select Case aktDefinition
      'HK ist prinzipiell nicht möglich --> Windows-Standardbelegung
      Case "TrueTrueFalse05 - Entf"
        strHop = strHop & "Dient zur Passworteingabe oder Herunterfahren des Rechners"

        '************************************
        '- keine Schaltung möglich, da Leertaste = Feldeingabe
      Case "FalseTrueFalse26 - C"
        strHop = strHop & "Standard für Kopie in die Zwischenablage"
      Case "FalseTrueFalse47 - X"
        strHop = strHop & "Standard für Ausschneiden und Kopieren in die Zwischenablage"
      Case "FalseTrueFalse45 - V"
        strHop = strHop & "Standard für Einfügen aus der Zwischenablage"
      Case "FalseTrueFalse49 - Z"
        strHop = strHop & "Standard für das Rückgängig machen einer Aktion"
      Case "FalseTrueFalse24 - A"
        strHop = strHop & "Standard für das Markieren eines gesamten Inhalts/ aller Elemente"
      Case "FalseTrueFalse42 - S"
        strHop = strHop & "Standard für Speichern einer Datei in einer Anwendung"
      Case "FalseTrueFalse39 - P"
        strHop = strHop & "Standard für Drucken in einer Anwendung"
      Case "FalseTrueFalse55 - F4"
        strHop = strHop & "Standard für Drucken in einer Anwendung"


      Case "FalseTrueFalse51 - Escape"
        strHop = strHop & "Standard für die Anzeige des Startmenüs"

      Case "FalseTrueFalse12 - Pfeil Rechts"
        strHop = strHop & "Standard für Bewegen der Einfügemarke an Anfang nächstes Wort"
      Case "FalseTrueFalse10 - Pfeil Links"
        strHop = strHop & "Standard für Bewegen der Einfügemarke an Anfang vorheriges Wort"
      Case "FalseTrueFalse11 - Pfeil Oben"
        strHop = strHop & "Standard für Bewegen der Einfügemarke an Anfang nächster Absatz"
      Case "FalseTrueFalse13 - Pfeil Unten"
        strHop = strHop & "Standard für Bewegen der Einfügemarke an Anfang vorheriger Absatz"

      Case "FalseTrueFalse01 - Druck"
        strHop = strHop & "Standard für Drucken eines Fensters; kann nicht überschrieben werden"
      Case "TrueTrueFalse01 - Druck"
        strHop = strHop & "Voreingestellter Standard; kann nicht überschrieben werden"


      '################################################
      'Ohne ZusatzTastung WESENTLICH als Systemtasten
      '- Mangels Nutzbarkeit gehen wir nicht davon aus, dass der Anwender diese Tasten verwendet!!!
      '  Falls doch --> Entfernen der Nutzungseinschränkung im Code
      Case "TrueFalseFalse55 - F4"
        strHop = strHop & "Standard für Schließen eines Dokuments von mehreren in Anwendung"

      Case "TrueFalseFalse50 - Leertaste"
        strHop = strHop & "Standard für Öffnen Kontextmenü/ Systemmenü des aktiven Fensters"
      Case "TrueFalseFalse51 - Escape"
        strHop = strHop & "Standard für Umschalten zw. Elementen in der Reihenfolge des Öffnens"

      Case "FalseFalseTrue05 - Entf"
        strHop = strHop & "Standard für das sofortige Löschen eines Elements ohne Papierkorb"
      Case "FalseFalseTrue61 - F10"
        strHop = strHop & "Standard für die Anzeige Kontextmenü des ausgewählten Elements"


      Case "FalseFalseFalse05 - Entf"
        strHop = strHop & "Standard für das Löschen eines Elements"

      Case "FalseFalseFalse51 - Escape"
        strHop = strHop & "Standard für das Abbrechen einer aktuellen Aufgabe"
      Case "FalseFalseFalse52 - F1"
        strHop = strHop & "Standard für Aufruf der Online-Hilfe"
      Case "FalseFalseFalse53 - F2"
        strHop = strHop & "Standard für das Umbenennen eines Elements"
      Case "FalseFalseFalse54 - F3"
        strHop = strHop & "Standard für Aufruf der Suche nach Datei oder Ordner"
      Case "FalseFalseFalse55 - F4"
        strHop = strHop & "Standard für Adressleiste in Windows-Explorer oder Fenster Arbeitsplatz"
      Case "FalseFalseFalse56 - F5"
        strHop = strHop & "Standard für Aktualisierung des Inhalts im aktiven Fenster"
      Case "FalseFalseFalse57 - F6"
        strHop = strHop & "Standard für Umschalten zw. Elementen in Fenster oder auf Desktop"
      Case "FalseFalseFalse61 - F10"
        strHop = strHop & "Standard für Aktivierung der Menüleiste in der aktiven Anwendung"


      Case Else
        ' Only finds what HotKeysTesten_ProblemlisteAufbauen added, so that list has to be built
        ' first for reserved combinations to be reported.
        If _arrHotKeyProblem.Contains(aktDefinition) = True Then
          strHop = strHop & "Sie wird bereits für eine andere Anwendung/Windows reserviert"
        Else
          strHop = ""
        End If
    End Select

    ' An empty string means no objection. Otherwise the text starts with the warning prefix.
    Return strHop

  End Function

  Private Sub HotKeysAktualisieren(ByVal ind As Integer)
    '-Einbinden der Hotkeys, falls bereits erstellt
    '-Prüfen der Konsistenz der verwendeten Tasten


    'ind
    '0 = Screenlupe
    '1 = Fensterlupe
    '2 = Elementlupe
    '3 = Bereichsname


    'Hinweise:
    '*********
    'Ermitteln, ob bereits bekannte Probleme mit der Definition bestehen
    'Speicherung in Variable _arrHotKeyProblem

    'Gewählter HKModifier und Hotkey
    '*******************************
    '- _hotKeyID         (Dient zum Löschen der aktuell genutzten Definitionen)

    Dim intHK As Integer = 0
    Dim intModifier As Integer = 0

    'Ggf. bestehende Einstellungen entfernen - bevor sie verändert werden
    If _hotKeyID(ind) <> 0 Then
      ' The current registration is removed before the new values are read. If the OK box below is
      ' unchecked, the slot therefore ends up with no hotkey at all.
      UnregisterGlobalHotKey(ind)
    End If

    'Abbild der Hotkeys für aktuelle Anwendung
    '*****************************************
    'ALT 1
    'STRG 2
    'UMSCH 4
    'Komb. STRG + UMSCH = 6
    'Extrahieren der Modifier aus Combobox eine direkte Verarbeitung der Definition möglich
    HotKeyExtrahieren(ind, intHK, intModifier)

    '************************************************************************
    'Ggf. neue Einstellungen berücksichtigen, die bereits aktiviert wurden (bzw. wieder)

    Select Case ind
      ' Registers again only when the matching OK box is checked. Otherwise the combination stays
      ' released.
      Case 0
        If chk_HKScrOK.Checked = True Then
          'mit Klick auf "Check-Äquivalent"-Button wurden bereits weitere Eigenschaften bestimmt
          RegisterGlobalHotKey(ind, intHK, intModifier)
        End If

      Case 1
        If chk_HKWindOK.Checked = True Then
          RegisterGlobalHotKey(ind, intHK, intModifier)
        End If
      Case 2
        If chk_HKElemOK.Checked = True Then
          RegisterGlobalHotKey(ind, intHK, intModifier)
        End If

      Case 3
        If chk_HKAreaOK.Checked = True Then
          RegisterGlobalHotKey(ind, intHK, intModifier)
        End If

    End Select

  End Sub

#End Region

#End Region


End Class
