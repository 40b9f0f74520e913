Imports JaldaVo.modGlobalFunctions
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class Frm_Opt
    Inherits System.Windows.Forms.Form

    Private obj As New Cls_Obj
    ''' <summary>
    ''' The four hotkey slots use indices 0 to 3 in the same order as the K_Array rows in Btn_OK.
    ''' </summary>
    Private boolProblem As Boolean = False, _hotKeyUebergeben(3) As String, _hotKeyID(3) As Short, hotKeyListe(63) As String
    Private _arrHotKeyProblem As New ArrayList
    Private sett As New Cls_settings, vtr As Char = System.IO.Path.DirectorySeparatorChar

    ''' <summary>
    '''  Konstruktor
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The entries are added in the constructor, before Load, so their index order is fixed
        ' whenever the form is shown.
        lst_Symb.Items.AddRange(New Object() {"Standard", "Ansicht", "Grafikbearbeitung", "Auswahlrahmen"})
    End Sub

    ''' <summary>
    ''' Beim laden des Optionsformulars wird die Auswertungszeichenkette für die einzelnen Tastenkombinationen
    ''' in der "Frm_Opt" gespeichert.
    ''' Im OK_Button wird nun die Auswertungszeichenkette ermittelt und mit der gespeicherten Zeichenkette verglichen.
    ''' Hat sich die Auswertungszeichenkette geändert wird anhand des Index der entsprechende HotKey
    ''' erneut registriert.
    ''' Besteht dabei ein Problem (boolProblem = True), wird das Formular beim OK_Button nicht geschlossen.
    ''' </summary>
    Private Sub Frm_Opt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sett.HotKeyListe_initialisieren()
        ' These strings are a snapshot of the hotkeys as they were when the dialog opened. Btn_OK
        ' compares against them to re-register only the combinations that changed, so this must
        ' run before any control is touched.
        Me._hotKeyUebergeben(0) = HotKey_Auswertungszeichenkette_Ermitteln(0)
        Me._hotKeyUebergeben(1) = HotKey_Auswertungszeichenkette_Ermitteln(1)
        Me._hotKeyUebergeben(2) = HotKey_Auswertungszeichenkette_Ermitteln(2)
        Me._hotKeyUebergeben(3) = HotKey_Auswertungszeichenkette_Ermitteln(3)
        HotKeysTesten_ProblemlisteAufbauen()
        UnzulaessigeHotKeysInComboBox()
        ''Für alle 4 HotKeys: "Alt", "UMSCH" und Taste enabled steuern und Hinweise befüllen
        Chk_HKOK_CheckedChanged(Me.chk_HKScrOK, Nothing)
        ' This sets the initial state of the reset controls from the loaded checkbox value.
        Chk_RueckSetz_CheckedChanged(Me.chk_RueckSetz, Nothing)
        With Me.trv_opt
            .BeginUpdate()
            .Nodes.Clear()
            Dim tn As TreeNode = .Nodes.Add("Programmoptionen")
            tn.Nodes.Add("Allgemein")
            tn.Nodes.Add("Screenshot")
            tn.Nodes.Add("Speichern")
            tn.Nodes.Add("Ansicht")
            tn.Nodes.Add("Programmoberfläche")
            tn.Nodes.Add("Symbolleisten")
            tn.Nodes.Add("Externe Programme")
            tn.Nodes.Add("Tastenkombinationen")
            .EndUpdate()
            .ExpandAll()
            ' Setting SelectedNode raises AfterSelect, which shows pnl_Optionen and disables the
            ' reset button for the root node.
            .SelectedNode = tn
        End With
    End Sub


    ''' <summary>
    ''' Zeigt das zum ausgewählten Knoten gehörende Panel an.
    ''' Ist der oberste Knoten ausgewählt, wird der „zurücksetzen Button“ deaktiviert.
    ''' Der ausgewählte Knoten wird grau hinterlegt.
    ''' </summary>
    Private Sub Trv_opt_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trv_opt.AfterSelect
        ' Panels are chosen by node text, so every string here must match the texts added in
        ' Frm_Opt_Load exactly. Renaming a node in only one place leaves no panel visible.
        Dim key As String = trv_opt.SelectedNode.Text
        Me.pnl_Optionen.Visible = False
        Me.pnl_Allgemein.Visible = False
        Me.pnl_Screenshot.Visible = False
        Me.pnl_Speichern.Visible = False
        Me.pnl_Ansicht.Visible = False
        Me.pnl_ProgOberfl.Visible = False
        Me.pnl_SymbLst.Visible = False
        Me.pnl_ProgExt.Visible = False
        Me.pnl_HotKey.Visible = False
        Me.btn_ZurEinz.Enabled = True
        ' Only the root and its direct children are reset. This covers the whole tree because Load
        ' builds just two levels.
        With Me.trv_opt.Nodes(0)
            .BackColor = Color.Transparent
            For Each iNode As TreeNode In .Nodes
                iNode.BackColor = Color.Transparent
            Next
        End With
        trv_opt.SelectedNode.BackColor = Color.LightGray
        Select Case key
            Case "Programmoptionen"
                Me.btn_ZurEinz.Enabled = False
                Me.pnl_Optionen.Visible = True
            Case "Allgemein"
                Me.pnl_Allgemein.Visible = True
            Case "Screenshot"
                Me.pnl_Screenshot.Visible = True
            Case "Speichern"
                Me.pnl_Speichern.Visible = True
            Case "Ansicht"
                Me.pnl_Ansicht.Visible = True
            Case "Programmoberfläche"
                Me.pnl_ProgOberfl.Visible = True
            Case "Symbolleisten"
                Me.pnl_SymbLst.Visible = True
            Case "Externe Programme"
                Me.pnl_ProgExt.Visible = True
            Case "Tastenkombinationen"
                Me.pnl_HotKey.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Die Steuerelemente unter Tastenkombinationen werden aktiv oder inaktiv, je nach Zustand der
    ''' jeweiligen HotKeyCheckboxen.
    ''' </summary>
    Private Sub Chk_HKOK_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_HKScrOK.CheckedChanged, chk_HKWindOK.CheckedChanged, chk_HKAreaOK.CheckedChanged, chk_HKElemOK.CheckedChanged
        Me.chk_HKScrALT.Enabled = Me.chk_HKScrOK.Checked
        Me.chk_HKScrUMSCH.Enabled = Me.chk_HKScrOK.Checked
        Me.cbo_HKScrHotKey.Enabled = Me.chk_HKScrOK.Checked
        If Me.chk_HKScrOK.Checked = True Then
            ' The hint is refreshed only for enabled hotkeys. A disabled one keeps its previous
            ' label text.
            Chk_HKScreen_IndexOrCheckedChanged(Me.cbo_HKScrHotKey, Nothing)
        End If

        Me.chk_HKWindALT.Enabled = Me.chk_HKWindOK.Checked
        Me.chk_HKWindUMSCH.Enabled = Me.chk_HKWindOK.Checked
        Me.cbo_HKWindHotKey.Enabled = Me.chk_HKWindOK.Checked
        If Me.chk_HKWindOK.Checked = True Then
            Chk_HKWindow_IndexOrCheckedChanged(Me.cbo_HKWindHotKey, Nothing)
        End If

        Me.chk_HKElemALT.Enabled = Me.chk_HKElemOK.Checked
        Me.chk_HKElemUMSCH.Enabled = Me.chk_HKElemOK.Checked
        Me.cbo_HKElemHotKey.Enabled = Me.chk_HKElemOK.Checked
        If Me.chk_HKElemOK.Checked = True Then
            Chk_HKElement_IndexOrCheckedChanged(Me.cbo_HKElemHotKey, Nothing)
        End If

        Me.chk_HKAreaALT.Enabled = Me.chk_HKAreaOK.Checked
        Me.chk_HKAreaUMSCH.Enabled = Me.chk_HKAreaOK.Checked
        Me.cbo_HKAreaHotKey.Enabled = Me.chk_HKAreaOK.Checked
        If Me.chk_HKAreaOK.Checked = True Then
            Chk_HKArea_IndexOrCheckedChanged(Me.cbo_HKAreaHotKey, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Die Tastenkombination wird mit HotKeyCheck() geprüft und der Hinweis im Infolabel angezeigt.
    ''' </summary>
    Private Sub Chk_HKScreen_IndexOrCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_HKScrUMSCH.CheckedChanged, chk_HKScrSTRG.CheckedChanged, chk_HKScrALT.CheckedChanged, cbo_HKScrHotKey.SelectedIndexChanged
        ' The check string is the three flags in the order ALT, STRG, UMSCH as "True"/"False",
        ' followed by the key text. For example, only STRG checked gives "FalseTrueFalse" plus the
        ' key. With no item selected, SelectedItem is Nothing and adds an empty string.
        Dim StrTemp As String = Me.chk_HKScrALT.Checked.ToString & Me.chk_HKScrSTRG.Checked.ToString & Me.chk_HKScrUMSCH.Checked.ToString & Me.cbo_HKScrHotKey.SelectedItem
        Me.lbl_HKInfoScreen.Text = HotKeyCheck(StrTemp)

    End Sub

    ''' <summary>
    ''' Die Tastenkombination wird mit HotKeyCheck() geprüft und der Hinweis im Infolabel angezeigt.
    ''' </summary>
    Private Sub Chk_HKWindow_IndexOrCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_HKWindHotKey.SelectedIndexChanged, chk_HKWindUMSCH.CheckedChanged, chk_HKWindSTRG.CheckedChanged, chk_HKWindALT.CheckedChanged
        Dim StrTemp As String = Me.chk_HKWindALT.Checked.ToString & Me.chk_HKWindSTRG.Checked.ToString & Me.chk_HKWindUMSCH.Checked.ToString & Me.cbo_HKWindHotKey.SelectedItem
        Me.lbl_HKInfoWindow.Text = HotKeyCheck(StrTemp)
    End Sub

    ''' <summary>
    ''' Die Tastenkombination wird mit HotKeyCheck() geprüft und der Hinweis im Infolabel angezeigt.
    ''' </summary>
    Private Sub Chk_HKElement_IndexOrCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_HKElemHotKey.SelectedIndexChanged, chk_HKElemUMSCH.CheckedChanged, chk_HKElemSTRG.CheckedChanged, chk_HKElemALT.CheckedChanged
        Dim StrTemp As String = Me.chk_HKElemALT.Checked.ToString & Me.chk_HKElemSTRG.Checked.ToString & Me.chk_HKElemUMSCH.Checked.ToString & Me.cbo_HKElemHotKey.SelectedItem
        Me.lbl_HKInfoElement.Text = HotKeyCheck(StrTemp)
    End Sub

    ''' <summary>
    ''' Die Tastenkombination wird mit HotKeyCheck() geprüft und der Hinweis im Infolabel angezeigt.
    ''' </summary>
    Private Sub Chk_HKArea_IndexOrCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_HKAreaHotKey.SelectedIndexChanged, chk_HKAreaUMSCH.CheckedChanged, chk_HKAreaSTRG.CheckedChanged, chk_HKAreaALT.CheckedChanged
        Dim StrTemp As String = Me.chk_HKAreaALT.Checked.ToString & Me.chk_HKAreaSTRG.Checked.ToString & Me.chk_HKAreaUMSCH.Checked.ToString & Me.cbo_HKAreaHotKey.SelectedItem
        Me.lbl_HKInfoArea.Text = HotKeyCheck(StrTemp)
    End Sub

    ''' <summary>
    ''' Die Einstellungen der vier Tastenkombinationen werden in ein Array übernommen, geprüft
    ''' und geänderte HotKeys neu registriert.
    ''' </summary>
    ''' <remarks>
    ''' Jede Zeile des Arrays gehört zu einer Tastenkombination:
    ''' 0:bildschirm(tasteKombination1), 1:fenster(tastenkombination2)
    ''' 2:element(tastenkombination3), 3:bereich(tastenkombination4)
    ''' </remarks>
    Private Sub Btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim fehlerListe As String = ""
        ' This local instance shadows the field sett, so validation uses a fresh Cls_settings
        ' rather than the one initialised in Load.
        Dim sett As New Cls_settings
        ' Es wird ein Array mit vier Zeilen erzeugt.
        ' In dieses Array werden folgende Elemente abgelegt :
        '"0 Zustand, 1 ALT, 2 STRG, 3 UMSCH, 4 Taste"
        ' 4 Zeilen, 5 Spalten
        Dim K_Array(3, 4) As String
        K_Array(0, 0) = Me.chk_HKScrOK.Checked.ToString
        K_Array(0, 1) = Me.chk_HKScrALT.Checked.ToString
        K_Array(0, 2) = Me.chk_HKScrSTRG.Checked.ToString
        K_Array(0, 3) = Me.chk_HKScrUMSCH.Checked.ToString
        K_Array(0, 4) = Me.cbo_HKScrHotKey.Text.ToString

        K_Array(1, 0) = Me.chk_HKWindOK.Checked.ToString
        K_Array(1, 1) = Me.chk_HKWindALT.Checked.ToString
        K_Array(1, 2) = Me.chk_HKWindSTRG.Checked.ToString
        K_Array(1, 3) = Me.chk_HKWindUMSCH.Checked.ToString
        K_Array(1, 4) = Me.cbo_HKWindHotKey.Text.ToString

        K_Array(2, 0) = Me.chk_HKElemOK.Checked.ToString
        K_Array(2, 1) = Me.chk_HKElemALT.Checked.ToString
        K_Array(2, 2) = Me.chk_HKElemSTRG.Checked.ToString
        K_Array(2, 3) = Me.chk_HKElemUMSCH.Checked.ToString
        K_Array(2, 4) = Me.cbo_HKElemHotKey.Text.ToString

        K_Array(3, 0) = Me.chk_HKAreaOK.Checked.ToString
        K_Array(3, 1) = Me.chk_HKAreaALT.Checked.ToString
        K_Array(3, 2) = Me.chk_HKAreaSTRG.Checked.ToString
        K_Array(3, 3) = Me.chk_HKAreaUMSCH.Checked.ToString
        K_Array(3, 4) = Me.cbo_HKAreaHotKey.Text.ToString
        Dim Text As String = ""
        ' Any info label text longer than two characters counts as a warning. Only enabled hotkeys
        ' (column 0 = "True") are warned about, so a stale hint on a disabled hotkey is ignored.
        If (Me.lbl_HKInfoScreen.Text.Length > 2) And (K_Array(0, 0) = "True") Then
            Text = "Tastenkombination für 'Bildschirm' nicht empfohlen." & vbNewLine
        End If
        If (Me.lbl_HKInfoWindow.Text.Length > 2) And (K_Array(1, 0) = "True") Then
            Text = Text & "Tastenkombination für 'Fenster' nicht empfohlen." & vbNewLine
        End If
        If (Me.lbl_HKInfoElement.Text.Length > 2) And (K_Array(2, 0) = "True") Then
            Text = Text & "Tastenkombination für 'Element' nicht empfohlen." & vbNewLine
        End If
        If (Me.lbl_HKInfoArea.Text.Length > 2) And (K_Array(3, 0) = "True") Then
            Text = Text & "Tastenkombination für 'Bereich' nicht empfohlen." & vbNewLine
        End If
        ' Text stays empty when no enabled hotkey carries a warning, and then the question is
        ' skipped.
        If Text <> "" Then
            Text = Text & vbNewLine & "Soll das Programm dennoch versuchen die Tastenkombination(en) in Windows zu registrieren?"
            If MessageBox.Show(Text, "Tastenkombination(en) verwenden?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                ' DialogResult None keeps the dialog open so the user can adjust the combination.
                ' Nothing has been registered at this point.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        ' Validation runs only after the user has accepted the warnings. Its messages are
        ' collected in fehlerListe and nothing is re-registered when it fails.
        If sett.HotKeysValidieren(K_Array, fehlerListe) = False Then
            MessageBox.Show(fehlerListe, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If

        'Pro Tastenkombination wird die Auswertungszeichenkette ermittelt und mit der beim Laden
        'ermittelten verglichen. Hat sie sich geändert, wird der HotKey neu registriert.
        boolProblem = False
        Dim _hotKey(3) As String
        For i As Integer = 0 To 3
            _hotKey(i) = HotKey_Auswertungszeichenkette_Ermitteln(i)
            If _hotKey(i) <> _hotKeyUebergeben(i) Then
                HotKeysAktualisieren(i)
            End If
        Next

        ' A re-registration problem keeps the dialog open, else OK closes it. The flag is cleared
        ' again so the next attempt starts clean.
        If boolProblem = True Then
            boolProblem = False
            Me.DialogResult = Windows.Forms.DialogResult.None
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub Chk_AnsGitterAnz_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.pic_AnsGitterVorschau.Refresh()
    End Sub


    ''' <summary>
    ''' Dieser Button dient zur Festlegung der Gitterfarbe der VirtuellenRechtecke
    ''' </summary>
    Private Sub Btn_AnsGitterFarbAend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AnsGitterFarbAend.Click
        Dim ColDiag As New ColorDialog
        ColDiag.Color = Me.lbl_AnsGitterFarbBsp.BackColor
        If ColDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.lbl_AnsGitterFarbBsp.BackColor = ColDiag.Color
        End If
        ' The preview is redrawn even when the dialog is cancelled. This is harmless because the
        ' colour is unchanged.
        Me.pic_AnsGitterVorschau.Refresh()
    End Sub

    ''' <summary>
    ''' Dieser Button setzt die Gitterfarbe der VirtuellenRechtecke zurück
    ''' </summary>
    Private Sub Btn_AnsGitterFarbZurueck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AnsGitterFarbZurueck.Click
        ' Gray is the default grid colour applied by the reset button.
        Me.lbl_AnsGitterFarbBsp.BackColor = Color.Gray
        Me.pic_AnsGitterVorschau.Refresh()
    End Sub

    ''' <summary>
    ''' Zeichnet die Gitter mit der in Programmeinstellungen derzeit festgelegten Gitterfarbe.
    ''' </summary>
    Private Sub Pic_AnsGitterVorschau_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_AnsGitterVorschau.Paint
        Dim g As Graphics = e.Graphics
        Dim col As Color = Me.lbl_AnsGitterFarbBsp.BackColor
        obj.Gitter_Zeichnen(g, Me.pic_AnsGitterVorschau.Width, Me.pic_AnsGitterVorschau.Height, col, 500)
    End Sub

    Private Sub Chk_AnsFKAnz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_AnsFKAnz.CheckedChanged
        Me.pic_AnsFKVorschau.Refresh()
    End Sub

    ''' <summary>
    ''' Dieser Button dient zur Festlegung der Fadenkreuzfarbe 
    ''' </summary>
    Private Sub Btn_AnsFKFarbAend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AnsFKFarbAend.Click
        Dim ColDiag As New ColorDialog
        ColDiag.Color = Me.lbl_AnsFKFarbBsp.BackColor
        If ColDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.lbl_AnsFKFarbBsp.BackColor = ColDiag.Color
        End If
        Me.pic_AnsFKVorschau.Refresh()
    End Sub

    ''' <summary>
    ''' Dieser Button setzt die Fadenkreuzfarbe zurück
    ''' </summary>
    Private Sub Btn_AnsFKFarbZurueck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AnsFKFarbZurueck.Click
        ' Red is the default crosshair colour applied by the reset button.
        Me.lbl_AnsFKFarbBsp.BackColor = Color.Red
        Me.pic_AnsFKVorschau.Refresh()
    End Sub

    ''' <summary>
    ''' Zeichnet das Fadenkreuz im Vorschaubild der Programmoptionen, wenn es angezeigt werden soll.
    ''' </summary>
    Private Sub Pic_AnsFKVorschau_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_AnsFKVorschau.Paint
        ' Nothing is drawn when the crosshair is switched off, so the preview stays empty.
        If Me.chk_AnsFKAnz.Checked = True Then
            Dim g As Graphics = e.Graphics
            ' Height / 2 is a floating division that is converted to an Integer with banker's
            ' rounding. For example, a height of 75 gives 37.5, which becomes 38, and a width of
            ' 101 gives 50.5, which becomes 50.
            Dim Pkt1 As New Point(0, Me.pic_AnsFKVorschau.Height / 2)
            Dim Pkt2 As New Point(Me.pic_AnsFKVorschau.Width, Me.pic_AnsFKVorschau.Height / 2)
            Dim Pkt3 As New Point(Me.pic_AnsFKVorschau.Width / 2, 0)
            Dim Pkt4 As New Point(Me.pic_AnsFKVorschau.Width / 2, Me.pic_AnsFKVorschau.Height)
            Dim col As Color = Me.lbl_AnsFKFarbBsp.BackColor
            obj.Fadenkreuz_Zeichnen(g, Pkt1, Pkt2, Pkt3, Pkt4, 2, col, DashStyle.Dot, "")
        End If
    End Sub

    ''' <summary>
    ''' Dieser Button dient zur Festlegung der VirtuellenRechteckfarbe 
    ''' </summary>
    Private Sub Btn_AnsRhmFarbAend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AnsRhmFarbAend.Click
        Dim ColDiag As New ColorDialog
        ColDiag.Color = Me.lbl_AnsRhmFarbBsp.BackColor
        If ColDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.lbl_AnsRhmFarbBsp.BackColor = ColDiag.Color
        End If
        Me.pic_AnsRhmVorschau.Refresh()
    End Sub

    ''' <summary>
    ''' Dieser Button setzt die VirtuellenRechteckfarbe zurück
    ''' </summary>
    Private Sub Btn_AnsRhmFarbZurueck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AnsRhmFarbZurueck.Click
        ' Red is the default frame colour applied by the reset button.
        Me.lbl_AnsRhmFarbBsp.BackColor = Color.Red
        Me.pic_AnsRhmVorschau.Refresh()
    End Sub

    Private Sub Chk_AnsRhmTransp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_AnsRhmTransp.CheckedChanged
        Me.pic_AnsRhmVorschau.Refresh()
    End Sub

    ''' <summary>
    ''' Zeichnet das Rechteck im Vorschaubild der Programmoptionen.
    ''' Bedingung: das Rechteck muß Transparenz auftragen können.
    ''' </summary>
    Private Sub Pic_AnsRhmVorschau_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_AnsRhmVorschau.Paint
        Dim g As Graphics = e.Graphics
        Dim ptRhm1 As Point = New Point(10, 10)
        ' The frame is inset 10 pixels from every edge of the preview, so it stays inside the
        ' picture at any size.
        Dim ptRhm2 As Point = New Point(Me.pic_AnsRhmVorschau.Width - 10, Me.pic_AnsRhmVorschau.Height - 10)
        Dim col As Color = Me.lbl_AnsRhmFarbBsp.BackColor
        ' CByte of a Boolean gives 255 for True and 0 for False, so the fill is either fully
        ' applied or absent, with no levels in between.
        Dim fuellgrad As Byte = CByte(Me.chk_AnsRhmTransp.Checked)
        obj.RubberBox_Zeichnen(g, ptRhm1, ptRhm2, 2, col, DashStyle.Solid, Nothing, 1, fuellgrad, sett.RahmenAusschnittOhneLinien)
    End Sub

    Private Sub Nup_AnsMagn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nup_AnsMagn.ValueChanged
        Me.pic_AnsMagnVorschau.Refresh()
    End Sub

    ''' <summary>
    ''' Zeichnet die Vorschau für den eingestellten Wert (in Prozent) im Vorschaubild der Programmoptionen.
    ''' </summary>
    Private Sub Pic_AnsMagnVorschau_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_AnsMagnVorschau.Paint
        Dim g As Graphics = e.Graphics
        Dim faktor As Integer = Convert.ToInt32(Me.nup_AnsMagn.Value)
        Dim _w As Integer = Me.pic_AnsMagnVorschau.Width
        Dim _h As Integer = Me.pic_AnsMagnVorschau.Height

        ' The coral background is filled first so that the margin outside the white area shows the
        ' part excluded by the factor.
        g.FillRectangle(Brushes.LightCoral, New Rectangle(0, 0, _w, _h))

        ' The factor is a percentage inset applied on each side, rounded with CInt. For example, a
        ' width of 200 at 10 gives _x = 20, leaving a white area 160 wide. A height of 75 at 10
        ' gives 7.5, which becomes 8.
        Dim _x As Integer = CInt(_w * faktor / 100)
        Dim _y As Integer = CInt(_h * faktor / 100)

        ' At 50 percent or more the white width and height become zero or negative, so the inner
        ' area disappears from the preview.
        g.FillRectangle(Brushes.White, New Rectangle(_x, _y, _w - _x - _x, _h - _y - _y))
    End Sub


    ''' <summary>
    ''' Die Qualitätswerte "Nummerische Upanddown"
    ''' und "TrackBar" werden synchronisiert
    ''' </summary>
    Private Sub Nup_jpgQuali_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_jpgQuali.ValueChanged
        ' The value is read late-bound from sender. A Decimal from the NumericUpDown is rounded to
        ' an Integer for the TrackBar. The two handlers do not loop, because setting an unchanged
        ' value raises no further ValueChanged. Both controls need matching Minimum and Maximum,
        ' or the assignment throws ArgumentOutOfRangeException.
        Me.trb_jpgQuali.Value = sender.value
    End Sub

    ''' <summary>
    ''' Die Qualitätswerte "Nummerisches Upanddown"
    ''' und "TrackBar" werden synchronisiert
    ''' </summary>
    Private Sub Trb_jpgQuali_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trb_jpgQuali.ValueChanged
        ' Same rule as the handler above: the TrackBar range must lie inside the NumericUpDown
        ' range, or this assignment throws.
        Me.nup_jpgQuali.Value = sender.value
    End Sub


End Class
