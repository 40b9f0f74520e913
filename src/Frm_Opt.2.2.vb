' Runs the program's options dialog, where a category tree switches between option panels and four
' hotkey rows (screen, window, element, area) are set up and checked. On load it records the
' evaluation string for each hotkey slot, builds the problem lists, and syncs which controls are
' enabled. Then it selects the root node, which shows the overview panel through the AfterSelect
' handler. Every change to a hotkey row rebuilds a flag-and-key string and shows the HotKeyCheck
' result in that row's info label. OK collects the rows into a string array, warns about flagged
' combinations, validates them through cls_settings, and updates only the slots whose evaluation
' string differs from the one recorded at load.
Imports System.IO

Partial Public Class frm_Opt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared before the hotkey update loop in btn_OK_Click and checked after it; when True, the
    ''' dialog stays open.
    ''' </summary>
    Dim boolProblem As Boolean = False

    ''' <summary>
    ''' Evaluation strings recorded at load, indexed 0 to 3 like the slots passed to
    ''' hotKey_Auswertungszeichenkette_Ermitteln and HotKeysAktualisieren; OK compares against them
    ''' to find changed slots.
    ''' </summary>
    Dim _hotKeyUebergeben(3) As String

    Dim _hotKeyID(3) As Int16

    Dim hotKeyListe(63) As String

    ''' <summary>
    ''' Used at load to initialise the hotkey list; btn_OK_Click validates with its own new
    ''' cls_settings instance, not this one.
    ''' </summary>
    Dim sett As New cls_settings

    Dim vtr As Char = Path.DirectorySeparatorChar

    Public Sub New()
        InitializeComponent()
        lst_Symb.Items.AddRange(New Object() {"Standard", "Ansicht", "Grafikbearbeitung", "Auswahlrahmen"})
    End Sub

    Private Sub frm_Opt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs first, before the per-slot evaluation strings are read and the problem lists and
        ' combo box contents are built.
        sett.HotKeyListe_initialisieren()

        '----------- hotkeys
        _hotKeyUebergeben(0) = hotKey_Auswertungszeichenkette_Ermitteln(0)
        ' These snapshots are not refreshed after OK, so a later OK in the same session still
        ' compares against the load-time values.
        _hotKeyUebergeben(1) = hotKey_Auswertungszeichenkette_Ermitteln(1)
        _hotKeyUebergeben(2) = hotKey_Auswertungszeichenkette_Ermitteln(2)
        _hotKeyUebergeben(3) = hotKey_Auswertungszeichenkette_Ermitteln(3)

        hotKeysTesten_ProblemlisteAufbauen()
        unzulaessigeHotKeysInComboBox()

        ' Calls the handlers once directly because CheckedChanged does not fire for a state that
        ' was already set before the form loaded; this sets the enabled state and info labels of
        ' all four rows.
        chk_HKOK_CheckedChanged(chk_HKScrOK, Nothing)
        chk_RueckSetz_CheckedChanged(chk_RueckSetz, Nothing)

        With trv_opt
            .BeginUpdate()
            .Nodes.Clear()
            Dim newNode As TreeNode = .Nodes.Add("Programmoptionen")

            newNode.Nodes.Add("Allgemein")
            newNode.Nodes.Add("Screenshot")
            newNode.Nodes.Add("Speichern")
            newNode.Nodes.Add("Ansicht")
            newNode.Nodes.Add("Programmoberfläche")
            newNode.Nodes.Add("Symbolleisten")
            newNode.Nodes.Add("Externe Programme")
            newNode.Nodes.Add("Tastenkombinationen")

            .EndUpdate()
            .ExpandAll()
            ' Setting SelectedNode raises AfterSelect, which shows pnl_Optionen and disables
            ' btn_ZurEinz for the root.
            .SelectedNode = newNode
        End With

    End Sub

#Region "nodes"

    Private Sub trv_opt_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trv_opt.AfterSelect
        ' Panels are chosen by node text, so each Case label must match the text added in
        ' frm_Opt_Load exactly; a node with no matching Case leaves every panel hidden.
        Dim strZugweisen As String = trv_opt.SelectedNode.Text

        pnl_Optionen.Visible = False
        pnl_Allgemein.Visible = False
        pnl_Screenshot.Visible = False
        pnl_Speichern.Visible = False
        pnl_Ansicht.Visible = False
        pnl_ProgOberfl.Visible = False
        pnl_SymbLst.Visible = False
        pnl_ProgExt.Visible = False
        pnl_HotKey.Visible = False


        btn_ZurEinz.Enabled = True

        ' Clears the highlight on the root and its direct children only, which covers every node
        ' the load code creates, before the selected node is marked gray.
        With trv_opt.Nodes(0)
            .BackColor = Color.Transparent
            Dim childNode As TreeNode
            For Each childNode In .Nodes
                childNode.BackColor = Color.Transparent
            Next
        End With
        trv_opt.SelectedNode.BackColor = Color.LightGray


        Select Case strZugweisen
            Case "Programmoptionen"
                btn_ZurEinz.Enabled = False
                pnl_Optionen.Visible = True
            Case "Allgemein"
                pnl_Allgemein.Visible = True
            Case "Screenshot"
                pnl_Screenshot.Visible = True
            Case "Speichern"
                pnl_Speichern.Visible = True
            Case "Ansicht"
                pnl_Ansicht.Visible = True
            Case "Programmoberfläche"
                pnl_ProgOberfl.Visible = True
            Case "Symbolleisten"
                pnl_SymbLst.Visible = True
            Case "Externe Programme"
                pnl_ProgExt.Visible = True
            Case "Tastenkombinationen"
                pnl_HotKey.Visible = True
        End Select
    End Sub

#End Region

#Region "Tastenkombinationen"
    ''' <summary>
    ''' Shared by all four enable checkboxes and recomputes every row whatever the sender was. A
    ''' row's check runs only while it is enabled, so a disabled row keeps its last info text.
    ''' </summary>
    Private Sub chk_HKOK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HKScrOK.CheckedChanged, chk_HKWindOK.CheckedChanged, chk_HKAreaOK.CheckedChanged, chk_HKElemOK.CheckedChanged
        chk_HKScrALT.Enabled = chk_HKScrOK.Checked
        chk_HKScrUMSCH.Enabled = chk_HKScrOK.Checked
        cbo_HKScrHotKey.Enabled = chk_HKScrOK.Checked
        If chk_HKScrOK.Checked Then
            chk_HKScreen_IndexOrCheckedChanged(cbo_HKScrHotKey, Nothing)
        End If

        chk_HKWindALT.Enabled = chk_HKWindOK.Checked
        chk_HKWindUMSCH.Enabled = chk_HKWindOK.Checked
        cbo_HKWindHotKey.Enabled = chk_HKWindOK.Checked
        If chk_HKWindOK.Checked Then
            chk_HKWindow_IndexOrCheckedChanged(cbo_HKWindHotKey, Nothing)
        End If

        chk_HKElemALT.Enabled = chk_HKElemOK.Checked
        chk_HKElemUMSCH.Enabled = chk_HKElemOK.Checked
        cbo_HKElemHotKey.Enabled = chk_HKElemOK.Checked
        If chk_HKElemOK.Checked Then
            chk_HKElement_IndexOrCheckedChanged(cbo_HKElemHotKey, Nothing)
        End If

        chk_HKAreaALT.Enabled = chk_HKAreaOK.Checked
        chk_HKAreaUMSCH.Enabled = chk_HKAreaOK.Checked
        cbo_HKAreaHotKey.Enabled = chk_HKAreaOK.Checked
        If chk_HKAreaOK.Checked Then
            chk_HKArea_IndexOrCheckedChanged(cbo_HKAreaHotKey, Nothing)
        End If

    End Sub

    Private Sub chk_HKScreen_IndexOrCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HKScrALT.CheckedChanged, chk_HKScrSTRG.CheckedChanged, chk_HKScrUMSCH.CheckedChanged, cbo_HKScrHotKey.SelectedIndexChanged
        Dim ctrSTR As String

        ' Flags are joined in the order ALT, STRG, UMSCH, then the selected key: ALT checked and
        ' key "F5" gives "TrueFalseFalseF5". With no item selected, the key part is empty and only
        ' the three flags remain.
        ctrSTR = (chk_HKScrALT.Checked.ToString & chk_HKScrSTRG.Checked.ToString & chk_HKScrUMSCH.Checked.ToString) & cbo_HKScrHotKey.SelectedItem

        lbl_HKInfoScreen.Text = HotKeyCheck(ctrSTR)
    End Sub

    Private Sub chk_HKWindow_IndexOrCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HKWindALT.CheckedChanged, chk_HKWindSTRG.CheckedChanged, chk_HKWindUMSCH.CheckedChanged, cbo_HKWindHotKey.SelectedIndexChanged
        Dim ctrSTR As String

        ctrSTR = (chk_HKWindALT.Checked.ToString & chk_HKWindSTRG.Checked.ToString & chk_HKWindUMSCH.Checked.ToString) & cbo_HKWindHotKey.SelectedItem

        lbl_HKInfoWindow.Text = HotKeyCheck(ctrSTR)

    End Sub

    Private Sub chk_HKElement_IndexOrCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HKElemALT.CheckedChanged, chk_HKElemSTRG.CheckedChanged, chk_HKElemUMSCH.CheckedChanged, cbo_HKElemHotKey.SelectedIndexChanged
        Dim ctrSTR As String

        ctrSTR = (chk_HKElemALT.Checked.ToString & chk_HKElemSTRG.Checked.ToString & chk_HKElemUMSCH.Checked.ToString) & cbo_HKElemHotKey.SelectedItem

        lbl_HKInfoElement.Text = HotKeyCheck(ctrSTR)

    End Sub

    ''' <summary>
    ''' The Handles list is in a different order, but the string is still built ALT, STRG, UMSCH
    ''' like the other rows, so HotKeyCheck sees the same layout.
    ''' </summary>
    Private Sub chk_HKArea_IndexOrCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HKAreaSTRG.CheckedChanged, chk_HKAreaALT.CheckedChanged, chk_HKAreaUMSCH.CheckedChanged, cbo_HKAreaHotKey.SelectedIndexChanged
        Dim ctrSTR As String

        ctrSTR = (chk_HKAreaALT.Checked.ToString & chk_HKAreaSTRG.Checked.ToString & chk_HKAreaUMSCH.Checked.ToString) & cbo_HKAreaHotKey.SelectedItem

        lbl_HKInfoArea.Text = HotKeyCheck(ctrSTR)
    End Sub

#End Region

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Four rows (0 screen, 1 window, 2 element, 3 area) by five columns: 0 enabled, 1 ALT, 2
        ' STRG, 3 UMSCH, 4 key text. Boolean.ToString yields "True" or "False", which the checks
        ' below compare against.
        Dim strArray(3, 4) As String
        Dim ErrorString As String = ""

        Dim sett As New cls_settings
        '-----------------------------------------------------------------
        strArray(0, 0) = chk_HKScrOK.Checked.ToString
        strArray(0, 1) = chk_HKScrALT.Checked.ToString
        strArray(0, 2) = chk_HKScrSTRG.Checked.ToString
        strArray(0, 3) = chk_HKScrUMSCH.Checked.ToString
        strArray(0, 4) = cbo_HKScrHotKey.Text.ToString

        strArray(1, 0) = chk_HKWindOK.Checked.ToString
        strArray(1, 1) = chk_HKWindALT.Checked.ToString
        strArray(1, 2) = chk_HKWindSTRG.Checked.ToString
        strArray(1, 3) = chk_HKWindUMSCH.Checked.ToString
        strArray(1, 4) = cbo_HKWindHotKey.Text.ToString

        strArray(2, 0) = chk_HKElemOK.Checked.ToString
        strArray(2, 1) = chk_HKElemALT.Checked.ToString
        strArray(2, 2) = chk_HKElemSTRG.Checked.ToString
        strArray(2, 3) = chk_HKElemUMSCH.Checked.ToString
        strArray(2, 4) = cbo_HKElemHotKey.Text.ToString

        strArray(3, 0) = chk_HKAreaOK.Checked.ToString
        strArray(3, 1) = chk_HKAreaALT.Checked.ToString
        strArray(3, 2) = chk_HKAreaSTRG.Checked.ToString
        strArray(3, 3) = chk_HKAreaUMSCH.Checked.ToString
        strArray(3, 4) = cbo_HKAreaHotKey.Text.ToString

        Dim frage As String = ""
        ' An info label longer than two characters counts as a warning, but only for rows whose
        ' enable box is checked; the four checks add lines to one message.
        If lbl_HKInfoScreen.Text.Length > 2 And strArray(0, 0) = "True" Then
            frage = "Tastenkombination für 'Bildschirm' nicht empfohlen." & vbCrLf
        End If
        If lbl_HKInfoWindow.Text.Length > 2 And strArray(1, 0) = "True" Then
            frage = frage & "Tastenkombination für 'Fenster' nicht empfohlen." & vbCrLf
        End If
        If lbl_HKInfoElement.Text.Length > 2 And strArray(2, 0) = "True" Then
            frage = frage & "Tastenkombination für 'Element' nicht empfohlen." & vbCrLf
        End If
        If lbl_HKInfoArea.Text.Length > 2 And strArray(3, 0) = "True" Then
            frage = frage & "Tastenkombination für 'Bereich' nicht empfohlen." & vbCrLf
        End If
        If frage <> "" Then
            frage = frage & vbCrLf & "Soll das Programm dennoch versuchen die Tastenkombination(en) in Windows zu registrieren?"
            If MessageBox.Show(frage, "Tastenkombination(en) verwenden?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                ' Resetting DialogResult to None stops the form from closing, so the user can
                ' change the combinations after answering No.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Return
            End If
        End If


        '---------------------
        Dim strAktueller_Wert() As String
        Dim i As Integer
        ' On failed validation ErrorString is shown and the dialog stays open; nothing is updated.
        If Not sett.HotKeysValidieren(strArray, ErrorString) Then
            MessageBox.Show(ErrorString, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Me.DialogResult = Windows.Forms.DialogResult.None

        Else
            boolProblem = False
            '---------------------
            ReDim strAktueller_Wert(3)

            ' Only slots whose current evaluation string differs from the load-time snapshot go to
            ' HotKeysAktualisieren, so unchanged hotkeys are left alone.
            For i = 0 To 3
                strAktueller_Wert(i) = hotKey_Auswertungszeichenkette_Ermitteln(i)
                If strAktueller_Wert(i) <> _hotKeyUebergeben(i) Then
                    HotKeysAktualisieren(i)
                End If
            Next
            ' A set flag is cleared again and keeps the dialog open, so an update problem does not
            ' close the form.
            If boolProblem Then
                boolProblem = False
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        End If

    End Sub

#Region "Ansicht"
    Private Sub chk_AnsGitterAnz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pic_AnsGitterVorschau.Refresh()
    End Sub

    Private Sub btn_AnsGitterFarbAend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AnsGitterFarbAend.Click
        ' The dialog opens with the sample label's current color; on Cancel the label keeps its
        ' color, and the preview is repainted either way.
        Dim cold As New ColorDialog
        With cold
            .Color = lbl_AnsGitterFarbBsp.BackColor
        End With
        If cold.ShowDialog = Windows.Forms.DialogResult.OK Then
            lbl_AnsGitterFarbBsp.BackColor = cold.Color
        End If
        pic_AnsGitterVorschau.Refresh()
    End Sub

    Private Sub btn_AnsGitterFarbZurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AnsGitterFarbZurueck.Click
        With lbl_AnsGitterFarbBsp
            ' Resets the grid color sample to gray, the color the preview then draws with.
            .BackColor = Color.Gray
        End With
        pic_AnsGitterVorschau.Refresh()
    End Sub

    Private Sub pic_AnsGitterVorschau_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_AnsGitterVorschau.Paint
        With pic_AnsGitterVorschau
            ' The sample label's BackColor is the working grid color; the preview's size and that
            ' color go to obj.Gitter_Zeichnen on every repaint.
            obj.Gitter_Zeichnen(e.Graphics, .Width, .Height, lbl_AnsGitterFarbBsp.BackColor, 500)
        End With
    End Sub


    ''' <summary>
    ''' Repaints the preview when the show checkbox changes.
    ''' </summary>
    Private Sub chk_AnsFKAnz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AnsFKAnz.CheckedChanged
        pic_AnsFKVorschau.Refresh()
    End Sub

    Private Sub btn_AnsFKFarbAend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AnsFKFarbAend.Click
        ' Works like the grid color picker, but for the lbl_AnsFKFarbBsp sample and its preview.
        Dim cold As New ColorDialog
        With cold
            .Color = lbl_AnsFKFarbBsp.BackColor
        End With
        If cold.ShowDialog = Windows.Forms.DialogResult.OK Then
            lbl_AnsFKFarbBsp.BackColor = cold.Color
        End If
        pic_AnsFKVorschau.Refresh()
    End Sub

    Private Sub btn_AnsFKFarbZurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AnsFKFarbZurueck.Click
        With lbl_AnsFKFarbBsp
            ' Resets this sample to red, the value restored for this color.
            .BackColor = Color.Red
        End With
        pic_AnsFKVorschau.Refresh()
    End Sub

#End Region

End Class
