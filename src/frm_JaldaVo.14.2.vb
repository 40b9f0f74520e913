' Copies the values held in the shared settings object sett into the controls of an options
' window, so the window opens showing the current configuration. A single function walks the
' controls group by group. Before each step it stores a readable label in the ByRef message
' string, so that when a conversion or assignment throws, the caller gets both a failure flag and
' the name of the step that failed. Beyond plain copying it derives a few control states: enabled
' flags follow their checkboxes, and file formats and compression settings map to list indices. It
' also turns external program paths into icons and matches stored hot keys to combo box entries by
' their first two characters.
Option Explicit On
Option Strict On
Imports System
Imports System.Xml
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    '###############################################################################
    'JaldaVo.vb - GUI- und Programmingriff-Prozeduren
    'Start 01.07.2004
    '###############################################################################

#Region " 1. Deklarationen  / Objekte"

#End Region  '1

#Region " 3. Kommandos XML-Daten für Parameter"
#Region " die Einstellungen in Optionsfenster übertragen"
    ''' <summary>
    ''' Fills frm from sett and returns False on success or True when any step throws; in that case
    ''' mldg still holds the label of the step that was running. The combo boxes and the checked
    ''' list of frm must already hold their items, because the code selects and checks entries by
    ''' index and by text.
    ''' </summary>
    Private Function settings_in_Optionsfenster_uebertragen(ByRef mldg As String, ByVal frm As frm_Opt) As Boolean
        ' The default result False means success; only the Catch block turns it into True.
        settings_in_Optionsfenster_uebertragen = False
        Dim i As Integer

        'FileInfo für spätere Icon-Suche
        Dim dtx As cls_FileInfo
        Try
            With frm
                ' Each mldg assignment comes before the controls it describes, so the last label
                ' written before an exception names the failing step.
                mldg = "Allgemein: AutoMinimierung bei Programmstart"
                .chk_allgAutoMini.Checked = sett.AutoMinimierung
                mldg = "Allgemein: Einstellungen bei Programmende automatisch speichern"
                .chk_AllgSpBeenden.Checked = sett.EinstellungenAutoSpeichern
                mldg = "Allgemein: Nur primären Bildschirm verwenden"
                .chk_AllgNurPrimaer.Checked = sett.NurPrimaer
                mldg = "Allgemein: Abfrage bei Programmende, wenn Grafiken noch nicht gespeichert"
                .chk_AllgAbfrGrafik.Checked = sett.Abfrage_ungespeicherteGrafiken
                mldg = "Allgemein: Automatisch Speichern Dialog aufrufen"
                .chk_AutoSave.Checked = sett.AutoSpeichernDialog
                mldg = "Allgemein: Druckausrichtung horizontal"
                ' Setting SelectedItem picks an entry only when the stored value matches an item
                ' already in the list.
                .cbo_drAusrHori.SelectedItem = sett.DruckAusrichtungHorizontal
                mldg = "Allgemein: Druckausrichtung vertikal"
                .cbo_drAusrVert.SelectedItem = sett.DruckAusrichtungVertikal
                mldg = "Allgemein: Anzahl Schritte Undo"
                ' NumericUpDown.Value throws ArgumentOutOfRangeException when the stored number
                ' lies outside the control's Minimum and Maximum, and the Catch then reports this
                ' step through mldg. The same holds for every nup_ assignment below.
                .nup_Undo.Value = CType(sett.UndoAnzahl, Decimal)

                mldg = "Screenshot: Screenshot-Art 'Element' anzeigen"
                .chk_AllgAnzeigeElement.Checked = sett.Anzeige_ElementScreenshot
                mldg = "Screenshot: Aktualisierungsrate bei Screenshot-Art 'Bereich'"
                .nup_Aktualisierung.Value = CType(sett.Aktualisierungsrate, Decimal)

                mldg = "Speichern: Qualität JPG-Komprimierung"
                .nup_jpgQuali.Value = CType(sett.Speichern_JPG_Qualitaet, Decimal)
                mldg = "Speichern: Aktivierung TIF-Komprimierung"
                ' The boolean maps to the two list positions: False selects index 0 and True
                ' selects index 1.
                If Not sett.Speichern_TIF_Komprimierung Then
                .cbo_tifCompr.SelectedIndex = 0
                Else
                .cbo_tifCompr.SelectedIndex = 1
                End If
                mldg = "Icon-Anzeige in Speichern-Dialog"
                .chk_SpIconAnzeige.Checked = sett.Speichern_IconAnzeige
                mldg = "Speichern: Standard-Dateiformat"
                ' Extensions must match exactly, including the leading dot and lower case. Any
                ' other value, for example ".jpeg" or ".PNG", matches no case and leaves the combo
                ' box selection unchanged.
                Select Case sett.Dateiformat
                    Case ".bmp" : .cbo_SpDatFormat.SelectedIndex = 0
                    Case ".png" : .cbo_SpDatFormat.SelectedIndex = 1
                    Case ".jpg" : .cbo_SpDatFormat.SelectedIndex = 2
                    Case ".gif" : .cbo_SpDatFormat.SelectedIndex = 3
                    Case ".tif" : .cbo_SpDatFormat.SelectedIndex = 4
                End Select
                mldg = "Speichern: Standard-Dateiformat festlegen"
                .chk_SpFormatBehalten.Checked = sett.DateiformatSpeichern
                ' The label and the combo box are enabled only when the keep-format option is on,
                ' so they start in the same state as their checkbox.
                .lbl_SpDatFormat.Enabled = sett.DateiformatSpeichern
                .cbo_SpDatFormat.Enabled = sett.DateiformatSpeichern
                mldg = "Speichern: Standard-Verzeichnis"
                .txt_SpPfad.Text = sett.StandardVerzeichnis
                mldg = "Speichern: Standard-Verzeichnis festlegen"
                .chk_SpPfadBehalten.Checked = sett.StandardVerzeichnisSpeichern
                ' The label, text box and browse button follow the keep-directory checkbox in the
                ' same way.
                .lbl_SpDatPfad.Enabled = sett.StandardVerzeichnisSpeichern
                .txt_SpPfad.Enabled = sett.StandardVerzeichnisSpeichern
                .btn_SpPfad.Enabled = sett.StandardVerzeichnisSpeichern

                mldg = "Ansicht: Einstellung Zoomstufe 'Optimal_bis100%'"
                .chk_AnsZoom100.Checked = sett.ZoomOptimal_bis100
                mldg = "Ansicht: Einstellung 'Fadenkreuz automatisch anzeigen'"
                .chk_AnsFKAnz.Checked = True
                mldg = "Ansicht: Einstellung Farbe Fadenkreuz"
                .lbl_AnsFKFarbBsp.BackColor = sett.FadenkreuzFarbe

                mldg = "Ansicht: Einstellung Farbe Rahmen"
                .lbl_AnsRhmFarbBsp.BackColor = sett.RahmenFarbe
                mldg = "Ansicht: Einstellung 'Innenbereich Rahmen transparent ausfüllen'"
                .chk_AnsRhmTransp.Checked = sett.RahmenTransparent
                mldg = "Ansicht: Einstellung 'Nur Innenbereich Rahmen erfassen' (ohne Linien)"
                .chk_AnsRhmOhneLinie.Checked = sett.RahmenAusschnittOhneLinien

                mldg = "Ansicht: Einstellung min. Prozentgröße für Gitteranzeige"
                .nup_AnsGitterZoom.Value = CType(sett.GitterProzent, Decimal)
                mldg = "Ansicht: Einstellung Farbe Gitteranzeige"
                .lbl_AnsGitterFarbBsp.BackColor = sett.GitterFarbe

                mldg = "Ansicht: Einstellung 'Bereich Magnetwirkung'"
                .nup_AnsMagn.Value = CType(sett.Magnetbereich, Decimal)
                mldg = "Ansicht: Einstellung 'Magnetwirkung bei 2tem Punkt maximieren'"
                .chk_AnsMagnMax.Checked = sett.MagnetMax_2terPunkt

                mldg = "Programmoberfläche: Miminalmodus aktivieren"
                .chk_ProgMini.Checked = sett.Anzeige_Minimieren

                mldg = "Programmoberfläche: Vorschaufenster Registerinhalt"
                .chk_ProgRegVor.Checked = sett.RegVorschau
                mldg = "Programmoberfläche: Höhe Vorschaufenster Registerinhalt"
                .nup_ProgRegHoehe.Value = CType(sett.RegVorschHoehe, Decimal)
                mldg = "Programmoberfläche: Breite Vorschaufenster Registerinhalt"
                .nup_ProgRegBreite.Value = CType(sett.RegVorschBreite, Decimal)
                mldg = "Programmoberfläche: Einstellung Farbe Vorschaufenster Register"
                .lbl_ProgRegVorAktFarbe.BackColor = sett.RegVorschFarbe
                ' The color is shown twice, on the sample label and as the background of the
                ' preview picture box.
                .pic_ProgRegVor.BackColor = sett.RegVorschFarbe
                mldg = "Programmoberfläche: Vorschaufenster Registerinhalt unten"
                .chk_ProgRegVorUnten.Checked = sett.RegVorschUnten

                mldg = "Symbolleisten: Anzeige Symbolleiste 'Standard'"
                ' Items are only checked here, never unchecked, so an item whose setting is False
                ' keeps whatever state the list already had. Indices 0 to 3 must match the order
                ' of the entries in lst_Symb.
                If sett.SymbolleisteStandard = True Then .lst_Symb.SetItemChecked(0, True)
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Ansicht'"
                If sett.SymbolleisteAnsicht = True Then .lst_Symb.SetItemChecked(1, True)
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Grafik'"
                If sett.SymbolleisteGrafik = True Then .lst_Symb.SetItemChecked(2, True)
                mldg = "Symbolleisten: Anzeige Symbolleiste 'Rahmen'"
                If sett.SymbolleisteRahmen = True Then .lst_Symb.SetItemChecked(3, True)

                mldg = "Externe Programme: Pfad 'externes Programm 1'"
                ' The default indexer of sett is used as (program, field). Rows 0 to 2 are the
                ' three external programs, and columns 0, 1 and 2 hold the path, the label and the
                ' parameters.
                .txt_ProgExtPfad1.Text = sett(0, 0)
                mldg = "Externe Programme: Bezeichnung 'externes Programm 1'"
                .txt_ProgExtBez1.Text = sett(0, 1)
                mldg = "Externe Programme: Parameter 'externes Programm 1'"
                .txt_ProgExtParam1.Text = sett(0, 2)

                mldg = "Externe Programme: Pfad 'externes Programm 2'"
                .txt_ProgExtPfad2.Text = sett(1, 0)
                mldg = "Externe Programme: Bezeichnung 'externes Programm 2'"
                .txt_ProgExtBez2.Text = sett(1, 1)
                mldg = "Externe Programme: Parameter 'externes Programm 2'"
                .txt_ProgExtParam2.Text = sett(1, 2)

                mldg = "Externe Programme: Pfad 'externes Programm 3'"
                .txt_ProgExtPfad3.Text = sett(2, 0)
                mldg = "Externe Programme: Bezeichnung 'externes Programm 3'"
                .txt_ProgExtBez3.Text = sett(2, 1)
                mldg = "Externe Programme: Parameter 'externes Programm 3'"
                .txt_ProgExtParam3.Text = sett(2, 2)

                ' For each of the three program rows, an icon is shown only when a path is set and
                ' the file exists; otherwise that picture box keeps its previous image. Row i
                ' feeds picture box pic_ProgExt1, 2 or 3 for i = 0, 1 or 2.
                For i = 0 To 2
                    If Not sett(i, 0) = "" Then
                        Dim dts As String = sett(i, 0)
                        If File.Exists(dts) Then
                            ' A cls_FileInfo is built from the path and its SmallIcon is shown;
                            ' the same dtx variable is reused for each row.
                            dtx = New cls_FileInfo(dts)
                            If i = 0 Then
                                .pic_ProgExt1.Image = dtx.SmallIcon
                            End If
                            If i = 1 Then
                                .pic_ProgExt2.Image = dtx.SmallIcon
                            End If
                            If i = 2 Then
                                .pic_ProgExt3.Image = dtx.SmallIcon
                            End If
                        End If
                    End If
                Next

                mldg = "Tastenkombination Bildschirm"
                ' Convert.ToBoolean accepts only the strings "True" or "False", in any case and
                ' with surrounding spaces. Any other text throws FormatException and ends the
                ' whole transfer with a True result. Columns 0, 1 and 3 feed the three checkboxes;
                ' column 2 is not read here.
                .chk_HKScrOK.Checked = Convert.ToBoolean(sett.HotKey(0, 0))
                .chk_HKScrALT.Checked = Convert.ToBoolean(sett.HotKey(0, 1))
                .chk_HKScrUMSCH.Checked = Convert.ToBoolean(sett.HotKey(0, 3))
                ' The key is found by comparing the first two characters of each item with those
                ' of column 4. For example, a stored value starting "F9" selects the first item
                ' that also starts "F9". Substring(0, 2) throws when either string is shorter than
                ' two characters, and that failure is reported through mldg like any other. If
                ' nothing matches, the selection stays as it was.
                For Each dt As String In .cbo_HKScrHotKey.Items
                    If dt.Substring(0, 2) = sett.HotKey(0, 4).Substring(0, 2) Then
                        .cbo_HKScrHotKey.SelectedItem = dt
                        Exit For
                    End If
                Next
                mldg = "Tastenkombination Fenster"
                ' Rows 1, 2 and 3 of HotKey use the same column layout and the same two-character
                ' matching for the following shortcut groups.
                .chk_HKWindOK.Checked = Convert.ToBoolean(sett.HotKey(1, 0))
                .chk_HKWindALT.Checked = Convert.ToBoolean(sett.HotKey(1, 1))
                .chk_HKWindUMSCH.Checked = Convert.ToBoolean(sett.HotKey(1, 3))
                For Each dt As String In .cbo_HKWindHotKey.Items
                    If dt.Substring(0, 2) = sett.HotKey(1, 4).Substring(0, 2) Then
                        .cbo_HKWindHotKey.SelectedItem = dt
                        Exit For
                    End If
                Next
                mldg = "Tastenkombination Element"
                .chk_HKElemOK.Checked = Convert.ToBoolean(sett.HotKey(2, 0))
                .chk_HKElemALT.Checked = Convert.ToBoolean(sett.HotKey(2, 1))
                .chk_HKElemUMSCH.Checked = Convert.ToBoolean(sett.HotKey(2, 3))
                For Each dt As String In .cbo_HKElemHotKey.Items
                    If dt.Substring(0, 2) = sett.HotKey(2, 4).Substring(0, 2) Then
                        .cbo_HKElemHotKey.SelectedItem = dt
                        Exit For
                    End If
                Next
                mldg = "Tastenkombination Bereich"
                .chk_HKAreaOK.Checked = Convert.ToBoolean(sett.HotKey(3, 0))
                .chk_HKAreaALT.Checked = Convert.ToBoolean(sett.HotKey(3, 1))
                .chk_HKAreaUMSCH.Checked = Convert.ToBoolean(sett.HotKey(3, 3))
                For Each dt As String In .cbo_HKWindHotKey.Items
                    If dt.Substring(0, 2) = sett.HotKey(3, 4).Substring(0, 2) Then
                        .cbo_HKAreaHotKey.SelectedItem = dt
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            ' Any exception stops the transfer at the failing step, so all controls after it keep
            ' their previous values. The caller learns of this from the True result and the label
            ' left in mldg.
            settings_in_Optionsfenster_uebertragen = True
        End Try
    End Function

#End Region  '_OPT
#End Region  '3


End Class
