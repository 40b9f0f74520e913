' Implements a save dialog in which the user picks a directory, a file name and one of five image
' formats, previews the chosen encoding, and writes either one image or a numbered series of
' images. The constructor only stores the caller's data and sets _Initialisierung, which blocks
' preview and list updates until Load clears it. Load then builds the favourites, picks the start
' directory and selects the format tab, and that selection triggers the first preview. Kodieren is
' shared by the preview and by DateiSchreiben, so a saved file is encoded with exactly the
' settings the preview showed. The save button sets DialogResult to OK only after every file has
' been written.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Save
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    '''  Konstruktor: Grafik, Startverzeichnis, Startdatei, Startformat, Favoriten und Listen für Mehrfachspeichern
    ''' </summary>
    Public Sub New(ByVal img As Image, ByVal startVerz As String, ByVal startDat As String, ByVal startFormat As String,
                   ByVal saveAs As Boolean, ByVal arrFav As ArrayList, ByVal iconAnzeige As Boolean,
                   ByVal arrMultiImg As List(Of Image), ByVal arrMultiID As List(Of String), ByVal arrMultiPath As List(Of String))
        InitializeComponent()

        ' The lists and the ArrayList are reference types, so the fields point to the caller's own
        ' objects. The writes to _arrMultiPath during saving therefore land in the caller's list.
        _saveAs = saveAs
        _img = img
        _startVerz = startVerz : _startDat = startDat : _startFormat = startFormat
        _arrFav = arrFav
        _arrMultiImg = arrMultiImg : _arrMultiID = arrMultiID : _arrMultiPath = arrMultiPath
        _iconAnzeige = iconAnzeige

        ' vl and vl2 are the single and double line breaks used to build the multi-line message
        ' texts below.
        vl = vbNewLine : vl2 = vl & vl : vtr = IO.Path.DirectorySeparatorChar

        'Encoder
        encJPG = frm_SpOpt.GetEncoder(System.Drawing.Imaging.ImageFormat.Jpeg)
        ' Each of these is a one-entry parameter set that is reused for every encode. Kodieren
        ' replaces Param(0) each time with the current quality or compression value.
        encParamsJPG = New System.Drawing.Imaging.EncoderParameters(1)
        encTIF = frm_SpOpt.GetEncoder(System.Drawing.Imaging.ImageFormat.Tiff)
        encParamsTIF = New System.Drawing.Imaging.EncoderParameters(1)

        'Aktualisierung bis zum Load zurückhalten
        _Initialisierung = True
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses further down attach their event handlers to
    ''' these controls.
    ''' </summary>
    Friend WithEvents chk_MMessage As CheckBox
    Friend WithEvents chk_MAutoOpen As CheckBox
    Friend WithEvents lbl_MNrEinf As Label
    Friend WithEvents lbl_MDatEinf As Label
    Friend WithEvents lbl_MTempl As Label

    Dim _saveAs As Boolean
    Private _img As Image
    ''' <summary>
    ''' Holds the quantized copy of _img. Kodieren fills it on the first GIF encode with option
    ''' index 1 and reuses it afterwards for both the preview and the save.
    ''' </summary>
    Private _quGIF As Bitmap 'Grafik Vorschau
    Private colGifTrans As Color 'GIF Transparenzfarbe
    Private colPngTrans As Color 'PNG Transparenzfarbe
    Private _startVerz, _startDat, _startFormat As String 'Startverzeichnis, Start- und Standarddatei, Standardformat

    Private _Initialisierung As Boolean 'Erst nach Einstellen aller Optionen, wenn die Form Single-Instance wird, kann sie bei Aufruf
    'erst aktualisiert werden. Daher muss die Aktualisierung vorher verhindert und nachher erzwungen werden.

    Dim _arrFav As ArrayList 'Array mit Favoritenverzeichnis

    'MultiSpeichern
    Dim _arrMultiImg As List(Of Image) 'Array mit Bildern für Mehrfachspeichern
    ''' <summary>
    ''' Parallel to _arrMultiImg: the save writes the path of image i to index i, so this list needs
    ''' at least as many entries as there are images.
    ''' </summary>
    Dim _arrMultiID As List(Of String) 'Array mit MultiID
    Dim _arrMultiPath As List(Of String) 'Array mit Verzeichnisse für Multispeichern

    Dim _strAendDatei As String

    Dim _iconAnzeige As Boolean 'Variable für die Abfrage ob die Iconsgröße sich verändert hat

    'Eigener Datei-Filter
    Private boolFilter As Object

    'Sortierspalte der Dateiliste
    Dim _sort_column As Integer

    'Sortierreihenfolge der Dateiliste
    Dim _sort_order As SortOrder

    'Encoder
    Dim encJPG As System.Drawing.Imaging.ImageCodecInfo
    Dim encParamsJPG As System.Drawing.Imaging.EncoderParameters
    Dim encTIF As System.Drawing.Imaging.ImageCodecInfo
    Dim encParamsTIF As System.Drawing.Imaging.EncoderParameters

    Private _w, _h As Integer

    'Verzeichnisse
    Private _verzEingabe As Boolean 'Dient zur Steuerung beim Beschreiben der Combobox
    Private _verzPos As Integer 'Dient dazu, den ausgewählten Index der Verzeichniscombobox zu sichern

    'Multi-Speichern
    Private _intMultiNrPos As Integer 'Dient dazu, den ausgewählten Index der Nummernempfehlung im Mehrfachspeichern zu sichern

    Dim vl As String
    Dim vl2 As String
    Dim vtr As Char
#Region "Laden"
    ''' <summary>
    ''' The order of steps matters here. The flag is cleared first so that later steps may update
    ''' the form, and the start directory is set before the format tab so the first preview and file
    ''' list have a directory to work with.
    ''' </summary>
    Private Sub Frm_Save_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Aktualisierung erst jetzt erzwingen, nachdem der Aufrufer alle Optionen gesetzt hat
        _Initialisierung = False

        'Mehrfachspeichern nur bei mehreren Grafiken
        Dim multi As Boolean = _arrMultiImg IsNot Nothing AndAlso _arrMultiImg.Count > 1
        ' A list holding a single image counts as a single save, so the multi-save tab is enabled
        ' only for two or more images.
        tab_Multi.Enabled = multi
        btn_MultiOrder.Enabled = multi
        ' The date combo needs a selection because its Text is used as the date format string when
        ' a series is saved.
        If cbo_MultiDate.SelectedIndex < 0 Then cbo_MultiDate.SelectedIndex = 0
        If multi Then
            ' A series takes its name from the stored template and falls back to "{D}_{#}" (date
            ' and number) when no template is stored.
            cbo_datName.Text = If(txt_MTempl.Text <> String.Empty, txt_MTempl.Text, "{D}_{#}")
        ElseIf _startDat <> String.Empty Then
            cbo_datName.Text = IO.Path.GetFileNameWithoutExtension(_startDat)
        End If
        ' The handler is called directly so that the save button state matches the initial name,
        ' even when no text change was raised.
        Cbo_datName_TextChanged(cbo_datName, Nothing)

        'Favoriten und Verzeichnisse 1-3
        FavoritenMenueAufbauen()

        'Startverzeichnis, sonst Eigene Bilder
        If _startVerz = String.Empty OrElse Not IO.Directory.Exists(_startVerz) Then
            ' The start directory falls back in order: the given directory, then My Pictures, then
            ' My Documents.
            _startVerz = My.Computer.FileSystem.SpecialDirectories.MyPictures
            If Not IO.Directory.Exists(_startVerz) Then _startVerz = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If
        ' This raises Filter_Geaendert, but DateienAuflisten returns early because tb_cboVerz.Tag
        ' stays Nothing until VerzeichnisWechseln runs on the next line.
        tb_cboFilter.SelectedIndex = 0
        VerzeichnisWechseln(_startVerz)

        'Startformat als Register wählen
        Dim idx As Integer = Array.IndexOf(Formate, _startFormat.ToLower)
        If idx < 0 Then idx = 0
        If cbo_gifDith.SelectedIndex < 0 Then cbo_gifDith.SelectedIndex = 0
        If cbo_tifCompr.SelectedIndex < 0 Then cbo_tifCompr.SelectedIndex = 0
        ' The track bar is aligned with the numeric quality value before the first preview is
        ' encoded.
        trb_jpgQuali.Value = CInt(nup_jpgQuali.Value)
        ' Assigning the index the tab already has raises no SelectedIndexChanged. In that case the
        ' handler is called directly so that the format label and the preview are still set.
        If tab_Opt.SelectedIndex = idx Then Tab_Opt_SelectedIndexChanged(tab_Opt, Nothing) Else tab_Opt.SelectedIndex = idx
    End Sub

    Private Sub Frm_Save_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        'Verzeichnisleiste in die erste Zeile (Mono legt beim Anzeigen beide Leisten in Zeile 2)
        ts_Verz.Location = New Point(0, 0)
    End Sub
#End Region

#Region "Format und Vorschau"
    'Endungen in der Reihenfolge der Register von tab_Opt
    Private Shared ReadOnly Formate() As String = {".bmp", ".png", ".gif", ".jpg", ".tif"}

    ''' <summary>
    ''' Aktuelles Format aus lbl_format (". bmp" -> ".bmp"); das Register "Vergleich" ändert es nicht.
    ''' </summary>
    Private ReadOnly Property Endung As String
        Get
            ' lbl_format holds text like ". jpg", so removing the spaces gives ".jpg". That value
            ' chooses the encoder, the file extension and the list filter. Tabs beyond index 4
            ' leave the label untouched, so Endung keeps the last real format.
            Return lbl_format.Text.Replace(" ", "")
        End Get
    End Property

    ''' <summary>
    ''' Kodiert die Grafik im Format der Endung mit den Einstellungen des Dialogs.
    ''' </summary>
    Private Function Kodieren(ByVal img As Image, ByVal ext As String) As IO.MemoryStream
        ' An extension outside the five cases returns an empty stream. Callers read the content
        ' with ToArray or hand the stream to Image.FromStream.
        Dim stream As New IO.MemoryStream
        Select Case ext
            Case ".bmp" : img.Save(stream, System.Drawing.Imaging.ImageFormat.Bmp)
            Case ".png" : img.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
            Case ".gif"
                ' With option index 1 the image is quantized through frm_SpOpt.Quantisieren on a
                ' Bitmap copy. Any other index passes the image straight to the GIF encoder.
                If cbo_gifDith.SelectedIndex = 1 Then
                    'Die Quantisierung der Dialoggrafik aus der Vorschau wird beim Speichern wiederverwendet
                    Dim qu As Bitmap = If(img Is _img AndAlso _quGIF IsNot Nothing, _quGIF, frm_SpOpt.Quantisieren(New Bitmap(img)))
                    ' Only the dialog's own image is cached. Images of a series are quantized anew
                    ' on every save.
                    If img Is _img Then _quGIF = qu
                    qu.Save(stream, System.Drawing.Imaging.ImageFormat.Gif)
                Else
                    img.Save(stream, System.Drawing.Imaging.ImageFormat.Gif)
                End If
            Case ".jpg"
                ' The JPEG quality is taken from the numeric control at the time of encoding and
                ' converted to Long as the encoder parameter requires.
                encParamsJPG.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(nup_jpgQuali.Value))
                img.Save(stream, encJPG, encParamsJPG)
            Case ".tif"
                ' Index 1 selects LZW compression; any other index writes an uncompressed TIFF.
                Dim compr As System.Drawing.Imaging.EncoderValue = If(cbo_tifCompr.SelectedIndex = 1, System.Drawing.Imaging.EncoderValue.CompressionLZW, System.Drawing.Imaging.EncoderValue.CompressionNone)
                encParamsTIF.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Compression, CLng(compr))
                img.Save(stream, encTIF, encParamsTIF)
        End Select
        Return stream
    End Function

    Private Sub VorschauAktualisieren()
        ' Until Load clears the flag, option changes made by the caller cause no encoding.
        If _Initialisierung Then Exit Sub
        Dim idx As Integer = tab_Opt.SelectedIndex
        ' Tabs after the five format pages have no preview.
        If idx < 0 Or idx > 4 Then Exit Sub
        ' These arrays follow the order of Formate, so idx selects the matching picture box and
        ' labels.
        Dim pic As PictureBox = {pic_BMP, pic_PNG, pic_GIF, pic_JPG, pic_TIF}(idx)
        Dim lblGr As Label = {lbl_bmpDatGrWert, lbl_pngDatGrWert, lbl_gifDatGrWert, lbl_jpgDatGrWert, lbl_tifDatGrWert}(idx)
        Dim lblBrHo As Label = {lbl_bmpBrHo, lbl_pngBrHo, lbl_gifBrHo, lbl_jpgBrHo, lbl_tifBrHo}(idx)
        Cursor = Cursors.WaitCursor
        Dim stream As IO.MemoryStream = Kodieren(_img, Formate(idx))
        pic.Image = Image.FromStream(stream)
        ' The division yields the size in KiB with two decimals; for example, 51200 bytes shows as
        ' 50.00.
        Dim fsz As Single = stream.Length / 1024
        lblGr.Text = fsz.ToString("F2")
        ' The label shows the pixel size of the source image, which every format keeps.
        lblBrHo.Text = "BxH (Pixel): " & _img.Width.ToString & " x " & _img.Height.ToString
        VorschauZoom(pic)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>Vorschau ins Fenster einpassen oder in Originalgröße zeigen.</summary>
    Private Sub VorschauZoom(ByVal pic As PictureBox)
        If tb_AnsZoomOpt.Checked Then
            pic.Dock = DockStyle.Fill
            pic.SizeMode = PictureBoxSizeMode.Zoom
        Else
            pic.Dock = DockStyle.None
            pic.SizeMode = PictureBoxSizeMode.AutoSize
        End If
    End Sub

    Private Sub Tab_Opt_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tab_Opt.SelectedIndexChanged
        If tab_Opt.SelectedIndex >= 0 And tab_Opt.SelectedIndex <= 4 Then
            ' Builds the label form of the extension, for example ".png" becomes ". png".
            lbl_format.Text = ". " & Formate(tab_Opt.SelectedIndex).Substring(1)
            ' When the list follows the format, it is filtered again for the new extension.
            If tb_AnsFilter.Checked Then DateienAuflisten()
        End If
        VorschauAktualisieren()
    End Sub

    ''' <summary>
    ''' Setting one control raises the other's ValueChanged, and the inequality checks end this
    ''' after one round. A track bar move sets nup_jpgQuali, whose own event then refreshes the
    ''' preview, so each change encodes only once.
    ''' </summary>
    Private Sub JpgQuali_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nup_jpgQuali.ValueChanged, trb_jpgQuali.ValueChanged
        'beide Steuerelemente gleich halten
        If sender Is nup_jpgQuali Then
            If trb_jpgQuali.Value <> CInt(nup_jpgQuali.Value) Then trb_jpgQuali.Value = CInt(nup_jpgQuali.Value)
        ElseIf nup_jpgQuali.Value <> trb_jpgQuali.Value Then
            nup_jpgQuali.Value = trb_jpgQuali.Value
        End If
        If sender Is nup_jpgQuali Then VorschauAktualisieren()
    End Sub

    Private Sub Cbo_Param_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_tifCompr.SelectedIndexChanged, cbo_gifDith.SelectedIndexChanged
        VorschauAktualisieren()
    End Sub

    Private Sub Btn_Vgl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Vgl.Click
        ' The comparison form gets the current image and quality; the 0 argument is passed as
        ' given.
        Dim frmVgl As New frm_SpOpt(0)
        frmVgl.pic_ori.Image = _img
        frmVgl.nup_jpgQuali.Value = nup_jpgQuali.Value
        frmVgl.ShowDialog()
    End Sub

    Private Sub Tb_AnsZoomOpt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_AnsZoomOpt.Click
        For Each pic As PictureBox In {pic_BMP, pic_PNG, pic_GIF, pic_JPG, pic_TIF}
            VorschauZoom(pic)
        Next
    End Sub

    Private Sub Tb_AnsGrafInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_AnsGrafInfo.Click
        Dim frmInfo As New frm_InfoText
        frmInfo.btn_Ja.Visible = False : frmInfo.btn_Nein.Visible = False
        frmInfo.Text = "Informationen zur aktuellen Grafik"
        ' Arguments -1 and Nothing are passed to GrafikInfo_alsText as given.
        frmInfo.txt_info.Text = (New Cls_std).GrafikInfo_alsText(_img, -1, Nothing)
        frmInfo.ShowDialog()
    End Sub
#End Region

#Region "Verzeichnis und Dateiliste"
    ''' <summary>Wechselt in das Verzeichnis und listet seine Dateien; False, wenn es nicht existiert.</summary>
    Private Function VerzeichnisWechseln(ByVal verz As String) As Boolean
        ' On a missing directory the current directory, list and Tag stay as they were.
        If verz = String.Empty OrElse Not IO.Directory.Exists(verz) Then Return False
        ' Relative input is resolved to a full path, so the combo and Tag always hold absolute
        ' paths.
        verz = IO.Path.GetFullPath(verz)
        tb_cboVerz.Text = verz
        ' Tag holds the confirmed current directory, while Text may hold unconfirmed typing.
        ' Listing, saving and the Up button all read Tag.
        tb_cboVerz.Tag = verz
        If Not tb_cboVerz.Items.Contains(verz) Then tb_cboVerz.Items.Add(verz)
        ' At a root directory there is no parent, so the Up button is disabled.
        tb_VerzNOben.Enabled = IO.Directory.GetParent(verz) IsNot Nothing
        DateienAuflisten()
        Return True
    End Function

    Private Sub DateienAuflisten()
        If tb_cboVerz.Tag Is Nothing Then Exit Sub
        ' With the format filter on, the pattern is built from the format, for example "*.png".
        ' Otherwise the filter combo text is used, and an empty text means all files.
        Dim filter As String = If(tb_AnsFilter.Checked, "*" & Endung, tb_cboFilter.Text)
        If filter = String.Empty Then filter = "*.*"
        lv_Dat.BeginUpdate()
        lv_Dat.Items.Clear()
        For Each datei As String In IO.Directory.GetFiles(tb_cboVerz.Tag.ToString, filter)
            Dim fi As New IO.FileInfo(datei)
            Dim item As ListViewItem = lv_Dat.Items.Add(fi.Name)
            item.SubItems.Add(fi.Extension.TrimStart("."c).ToUpper)
            ' Rounds up to whole kB: 1 byte gives 1 kB, 1024 bytes give 1 kB, 1025 bytes give 2
            ' kB, and an empty file gives 0 kB.
            item.SubItems.Add(((fi.Length + 1023) \ 1024).ToString & " kB")
            item.SubItems.Add(fi.LastWriteTime.ToString)
            item.Tag = datei
            ' Icons are loaded only when _iconAnzeige is set. Each icon is stored under the file's
            ' full path, which also serves as the item's image key.
            If _iconAnzeige Then
                'Symbol über shell32 (nur unter Windows vorhanden)
                Using cfi As New Cls_FileInfo(datei)
                    If cfi.SmallIcon IsNot Nothing Then
                        imgDatSmall.Images.Add(datei, New Bitmap(cfi.SmallIcon))
                        item.ImageKey = datei
                    End If
                End Using
            End If
        Next
        lv_Dat.EndUpdate()
        lbl_verzDatAnz.Text = lv_Dat.Items.Count.ToString & " Dateien"
        ' Rebuilding the list drops the selection, so deleting stays disabled until a file is
        ' selected again.
        tb_DatLoesch.Enabled = False
    End Sub

    Private Sub Lv_Dat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lv_Dat.SelectedIndexChanged
        tb_DatLoesch.Enabled = lv_Dat.SelectedItems.Count > 0
        ' The item's Tag holds the full path set in DateienAuflisten.
        If lv_Dat.SelectedItems.Count = 0 Then Exit Sub
        Dim datei As String = lv_Dat.SelectedItems(0).Tag.ToString
        lbl_markDat.Text = "Vorschau: " & IO.Path.GetFileName(datei)
        lbl_markName.Text = datei
        Try
            'Datei nicht sperren: über Kopie im Speicher laden
            pic_vor.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(datei)))
            pic_vor.SizeMode = PictureBoxSizeMode.Zoom
        Catch ex As Exception
            ' Files that cannot be read as images simply show no preview.
            pic_vor.Image = Nothing
        End Try
        ' Picking a file copies its base name into the name field. Saving under that name then
        ' reaches the overwrite question in DateiSchreiben.
        cbo_datName.Text = IO.Path.GetFileNameWithoutExtension(datei)
    End Sub

    Private Sub Lv_Dat_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lv_Dat.KeyDown
        ' Delete and F5 reuse the toolbar handlers, which do their own checks.
        If e.KeyCode = Keys.Delete Then Tb_DatLoesch_Click(tb_DatLoesch, Nothing)
        If e.KeyCode = Keys.F5 Then Tb_AnsAktual_Click(tb_AnsAktual, Nothing)
    End Sub

    Private Sub Tb_DatLoesch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_DatLoesch.Click
        If lv_Dat.SelectedItems.Count = 0 Then Exit Sub
        Dim datei As String = lv_Dat.SelectedItems(0).Tag.ToString
        If MessageBox.Show("Datei '" & IO.Path.GetFileName(datei) & "' löschen?", "Löschen bestätigen",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        Try
            ' The preview image is dropped before the file is deleted.
            pic_vor.Image = Nothing
            IO.File.Delete(datei)
        Catch ex As Exception
            MessageBox.Show("Datei konnte nicht gelöscht werden." & vl2 & "Originalfehlermeldung:" & vl & ex.Message,
                            "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        lbl_markDat.Text = "Vorschau: Keine Datei(en) markiert"
        ' The list is rebuilt even after a failed delete, so it shows the actual directory
        ' contents.
        DateienAuflisten()
    End Sub

    Private Sub Tb_AnsAktual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_AnsAktual.Click
        DateienAuflisten()
        VorschauAktualisieren()
    End Sub

    Private Sub Filter_Geaendert(ByVal sender As Object, ByVal e As EventArgs) Handles tb_AnsFilter.Click, tb_cboFilter.SelectedIndexChanged
        ' Ignores filter changes raised before Load has run.
        If Not _Initialisierung Then DateienAuflisten()
    End Sub

    Private Sub Tb_lblFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_lblFilter.Click
        tb_cboFilter.Focus()
    End Sub

    Private Sub Tb_lblVerz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_lblVerz.Click
        tb_cboVerz.Focus()
    End Sub

    Private Sub Tb_btnVerzWechsel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_btnVerzWechsel.Click
        If Not VerzeichnisWechseln(tb_cboVerz.Text) Then
            MessageBox.Show("Das Verzeichnis" & vl & "'" & tb_cboVerz.Text & "'" & vl & "existiert nicht.",
                            "Verzeichnis wechseln", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' After a failed change the combo shows the confirmed directory again.
            tb_cboVerz.Text = tb_cboVerz.Tag.ToString
        End If
    End Sub

    Private Sub Ts_Verz_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ts_Verz.Leave
        'Eingegebenes Verzeichnis übernehmen, sonst das bisherige wieder anzeigen
        If tb_cboVerz.Tag IsNot Nothing AndAlso tb_cboVerz.Text <> tb_cboVerz.Tag.ToString Then
            If Not VerzeichnisWechseln(tb_cboVerz.Text) Then tb_cboVerz.Text = tb_cboVerz.Tag.ToString
        End If
    End Sub

    Private Sub Tb_VerzNOben_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_VerzNOben.Click
        Dim oben As IO.DirectoryInfo = IO.Directory.GetParent(tb_cboVerz.Tag.ToString)
        If oben IsNot Nothing Then VerzeichnisWechseln(oben.FullName)
    End Sub

    Private Sub Tb_VerzNeu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_VerzNeu.Click
        Dim name As String = InputBox("Name des neuen Verzeichnisses in" & vl & tb_cboVerz.Tag.ToString, "Neues Verzeichnis erstellen", "Neuer Ordner")
        ' A cancelled InputBox returns an empty string, and blank names are ignored. Names that
        ' Combine or CreateDirectory reject end in the error message below.
        If name.Trim = String.Empty Then Exit Sub
        Try
            Dim neu As String = IO.Path.Combine(tb_cboVerz.Tag.ToString, name.Trim)
            IO.Directory.CreateDirectory(neu)
            VerzeichnisWechseln(neu)
        Catch ex As Exception
            MessageBox.Show("Verzeichnis konnte nicht erstellt werden." & vl2 & "Originalfehlermeldung:" & vl & ex.Message,
                            "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Tb_Verz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_Verz1.Click, tb_Verz2.Click, tb_Verz3.Click
        ' Each button's Tag holds its assigned path. An empty path makes VerzeichnisWechseln
        ' return False without any change.
        VerzeichnisWechseln(CType(sender, ToolStripItem).Tag.ToString)
    End Sub

    ''' <summary>Verzeichnisknöpfe 1-3: nur mit vorhandenem Verzeichnis im Tag aktiv.</summary>
    Private Sub VerzKnoepfeSetzen()
        Dim nr As Integer = 1
        For Each tb As ToolStripButton In {tb_Verz1, tb_Verz2, tb_Verz3}
            Dim verz As String = If(tb.Tag Is Nothing, String.Empty, tb.Tag.ToString)
            ' A button is enabled only if its path is non-empty and exists. A favourite whose
            ' folder has been removed therefore shows as not assigned.
            tb.Enabled = verz <> String.Empty AndAlso IO.Directory.Exists(verz)
            tb.Text = If(tb.Enabled, "Verzeichnis " & nr.ToString & ": " & verz, "Verzeichnis " & nr.ToString & " nicht zugewiesen")
            nr += 1
        Next
    End Sub
#End Region

#Region "Favoriten"
    ''' <summary>
    ''' Baut das Menü tb_Fav aus den Favoriten ("Zuw|Bez|Pfad") auf und setzt die
    ''' Verzeichnisknöpfe, denen ein Favorit zugeordnet ist; die übrigen sind nicht zugewiesen.
    ''' </summary>
    Private Sub FavoritenMenueAufbauen()
        ' All tags are reset first, so an assignment that has been removed does not carry over
        ' into the rebuilt menu.
        tb_Verz1.Tag = String.Empty : tb_Verz2.Tag = String.Empty : tb_Verz3.Tag = String.Empty
        ' Removing from the end keeps the remaining indices valid. The management entry tb_FavVerw
        ' is kept, and all other entries are removed.
        For i As Integer = tb_Fav.DropDownItems.Count - 1 To 0 Step -1
            If tb_Fav.DropDownItems(i) IsNot tb_FavVerw Then tb_Fav.DropDownItems.RemoveAt(i)
        Next
        If _arrFav IsNot Nothing AndAlso _arrFav.Count > 0 Then
            tb_Fav.DropDownItems.Add(New ToolStripSeparator)
            For Each eintrag As Object In _arrFav
                ' Field 0 is the button assignment, field 1 the caption and field 2 the path.
                ' Entries with fewer than three fields are skipped and extra fields are ignored.
                ' For example, "Verz.2|Fotos|D:\Fotos" adds the menu item "Fotos" and assigns
                ' D:\Fotos to button 2.
                Dim teile() As String = eintrag.ToString.Split("|"c)
                If teile.Length < 3 Then Continue For
                Dim mi As New ToolStripMenuItem(teile(1)) With {.Tag = teile(2), .ToolTipText = teile(2)}
                AddHandler mi.Click, AddressOf Tb_FavEintrag_Click
                tb_Fav.DropDownItems.Add(mi)
                ' If several entries name the same button, the last one wins; other assignment
                ' values only add a menu item.
                Select Case teile(0)
                    Case "Verz.1" : tb_Verz1.Tag = teile(2)
                    Case "Verz.2" : tb_Verz2.Tag = teile(2)
                    Case "Verz.3" : tb_Verz3.Tag = teile(2)
                End Select
            Next
        End If
        VerzKnoepfeSetzen()
    End Sub

    Private Sub Tb_FavEintrag_Click(ByVal sender As Object, ByVal e As EventArgs)
        VerzeichnisWechseln(CType(sender, ToolStripItem).Tag.ToString)
    End Sub

    Private Sub Tb_FavVerw_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_FavVerw.Click
        ' frm_Fav gets the same ArrayList and the current directory. The menu is rebuilt
        ' afterwards from whatever the list then holds.
        Dim frmFav As New frm_Fav(_arrFav, tb_cboVerz.Tag.ToString)
        frmFav.ShowDialog()
        FavoritenMenueAufbauen()
    End Sub
#End Region

#Region "Speichern und Schließen"
    Private Sub Cbo_datName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_datName.TextChanged
        'Speichern nur mit einem brauchbaren Dateinamen
        Dim name As String = cbo_datName.Text.Trim
        ' The button is enabled only for a name that is non-blank after trimming and contains no
        ' character invalid in file names. For example, "bild/1" disables it.
        btn_Speichern.Enabled = name <> String.Empty AndAlso name.IndexOfAny(IO.Path.GetInvalidFileNameChars) < 0
    End Sub

    ''' <summary>Schreibt die Grafik; fragt vorher, ob eine vorhandene Datei überschrieben wird.</summary>
    Private Function DateiSchreiben(ByVal img As Image, ByVal pfad As String) As Boolean
        ' Declining the overwrite returns False, which makes the caller stop.
        If IO.File.Exists(pfad) Then
            If MessageBox.Show("Die Datei" & vl & "'" & pfad & "'" & vl & "ist bereits vorhanden. Überschreiben?", "Datei überschreiben?",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return False
        End If
        Try
            ' The file is encoded in the format of the current tab, so every file of one save
            ' shares the same format.
            IO.File.WriteAllBytes(pfad, Kodieren(img, Endung).ToArray)
        Catch ex As Exception
            MessageBox.Show("Grafik konnte nicht gespeichert werden." & vl2 & "Originalfehlermeldung:" & vl & ex.Message,
                            "Problem beim Speichern", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    Private Sub Btn_Speichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Speichern.Click
        ' The confirmed directory in Tag is used; unconfirmed typing in the combo is not.
        Dim verz As String = tb_cboVerz.Tag.ToString
        'Bis zum erfolgreichen Speichern bleibt der Dialog offen
        Me.DialogResult = DialogResult.None
        If _arrMultiImg IsNot Nothing AndAlso _arrMultiImg.Count > 1 Then
            'Mehrere Grafiken: Name aus der Vorlage mit {D} = Datum und {#} = lfd. Nummer
            Dim vorlage As String = cbo_datName.Text.Trim
            ' A template without "{#}" gets "_{#}" appended so the file names differ; for example,
            ' "Urlaub" becomes "Urlaub_{#}".
            If Not vorlage.Contains("{#}") Then vorlage &= "_{#}"
            ' The date text is built once for the whole series, using the date combo text as the
            ' format string.
            Dim datum As String = Date.Now.ToString(cbo_MultiDate.Text)
            For i As Integer = 0 To _arrMultiImg.Count - 1
                ' Numbers start at the value of nup_MultiNr. For example, a start of 5 with three
                ' images gives the names ..._5, ..._6 and ..._7.
                Dim name As String = vorlage.Replace("{D}", datum).Replace("{#}", (nup_MultiNr.Value + i).ToString)
                Dim pfad As String = IO.Path.Combine(verz, name & Endung)
                ' The first declined or failed write stops the series. Files already written stay
                ' on disk, and their paths stay recorded.
                If Not DateiSchreiben(_arrMultiImg(i), pfad) Then Exit Sub
                _arrMultiPath(i) = pfad
            Next
            ' The used template is stored, and Load offers it again as the name of the next
            ' series.
            txt_MTempl.Text = cbo_datName.Text.Trim
            If chk_MMessage.Checked Then
                MessageBox.Show(_arrMultiImg.Count.ToString & " Dateien gespeichert in" & vl & verz, "Speichern", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If chk_MAutoOpen.Checked Then
                Try
                    ' Asks the operating system to open the target directory; a failure only shows
                    ' a warning.
                    Process.Start(verz)
                Catch ex As Exception
                    MessageBox.Show("Verzeichnis konnte nicht geöffnet werden." & vl2 & "Originalfehlermeldung:" & vl & ex.Message,
                                    "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        Else
            Dim pfad As String = IO.Path.Combine(verz, cbo_datName.Text.Trim & Endung)
            If Not DateiSchreiben(_img, pfad) Then Exit Sub
            ' Tag then holds the full path of the file just written.
            cbo_datName.Tag = pfad
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Btn_Abbrechen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Abbrechen.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Btn_MultiOrder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_MultiOrder.Click
        Dim frmMulti As New frm_MultiPreview(_arrMultiImg, _arrMultiID, _arrMultiPath)
        frmMulti.ShowDialog()
    End Sub

    'Doppelklick auf "<>": Platzhalter an der Cursorposition in die Vorlage bzw. Vorlage in den Dateinamen
    Private Sub Lbl_MDatEinf_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lbl_MDatEinf.DoubleClick
        ' SelectedText inserts the placeholder at the cursor and replaces any selected text.
        txt_MTempl.SelectedText = "{D}"
    End Sub

    Private Sub Lbl_MNrEinf_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lbl_MNrEinf.DoubleClick
        txt_MTempl.SelectedText = "{#}"
    End Sub

    Private Sub Lbl_MTempl_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lbl_MTempl.DoubleClick
        ' Copies the whole template into the name field, which in turn updates the save button
        ' state.
        cbo_datName.Text = txt_MTempl.Text
    End Sub
#End Region
End Class
