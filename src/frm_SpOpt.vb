' Previews how the image in pic_ori would look saved as BMP, PNG, GIF, JPEG or TIFF. Each preview
' encodes the image into a memory stream, decodes it into its own picture box and shows the
' encoded size in KB. The constructor's selector shows one format group or all five, and every
' later step checks the same selector before touching a format's controls. Load must find an image
' already in pic_ori. It applies the zoom, sets combo indexes whose change events build the GIF,
' JPEG and TIFF previews, and builds BMP and PNG directly. Zoom, drag and scroll on the original
' are copied to each visible preview.
Imports System.Drawing.Imaging

Public Class frm_SpOpt

  ''' <summary>
  ''' Format selector: 0 shows all formats, 1 BMP, 2 PNG, 3 GIF, 4 JPEG, 5 TIFF; every later
  ''' per-format branch tests this value.
  ''' </summary>
  Private _saveAs As Integer
  Dim encJPG As ImageCodecInfo
  ''' <summary>
  ''' One slot, the JPEG quality parameter, overwritten on each JPEG preview.
  ''' </summary>
  Dim encParamsJPG As New EncoderParameters(1)
  Dim encTIF As ImageCodecInfo
  ''' <summary>
  ''' Two slots, compression and save flag; only used when a TIFF frame option above index 0 is
  ''' chosen.
  ''' </summary>
  Dim encParamsTIF As New EncoderParameters(2)
  ''' <summary>
  ''' Size of the original image in pixels, read at load; the zoom multiplies these.
  ''' </summary>
  Private _w, _h As Integer
  ''' <summary>
  ''' Point in pic_ori coordinates where the left button went down; the origin for hand-tool
  ''' dragging.
  ''' </summary>
  Private mP As Point
  ''' <summary>
  ''' Integer magnification; replaced by nup_Zoom's value on every zoom change, including the call
  ''' made from Load.
  ''' </summary>
  Private zoomFactor As Integer = 5

  Public Sub New()

    ' Dieser Aufruf ist für den Designer erforderlich.
    InitializeComponent()

    ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    encTIF = GetEncoder(ImageFormat.Tiff)
    ' Both codecs are looked up once and reused by every TIFF and JPEG preview.
    encJPG = GetEncoder(ImageFormat.Jpeg)

  End Sub

  ''' <summary>
  ''' Picks the layout. For example, 1 moves the BMP group to (208, 12), shrinks the form to 420 by
  ''' 300 and hides the other four groups. JPEG and TIFF get height 427 for their extra options, and
  ''' 0 widens the form to 805 by 620 for all groups.
  ''' </summary>
  Public Sub New(ByVal SaveAS As Integer)
    ' Runs the default constructor first, so the controls and codecs exist before visibility and
    ' size are set.
    Me.New()
    _saveAs = SaveAS
    Select Case _saveAs
      Case 0 ' alle Formate anzeigen in grösserer Form...
        'BMP and PNG and GIF and JPEG and Tiff
        Me.Width = 805
        Me.Height = 620
        grp_bmp.Visible = True
        grp_png.Visible = True
        grp_gif.Visible = True
        grp_jpg.Visible = True
        grp_tif.Visible = True
      Case 1 ' BMP
        grp_bmp.Location = New Point(208, 12)
        Me.Width = 420
        Me.Height = 300
        grp_bmp.Visible = True
        grp_png.Visible = False
        grp_gif.Visible = False
        grp_jpg.Visible = False
        grp_tif.Visible = False
      Case 2 ' PNG
        grp_png.Location = New Point(208, 12)
        Me.Width = 420
        Me.Height = 300
        grp_bmp.Visible = False
        grp_png.Visible = True
        grp_gif.Visible = False
        grp_jpg.Visible = False
        grp_tif.Visible = False
      Case 3 ' GIF
        grp_gif.Location = New Point(208, 12)
        Me.Width = 420
        Me.Height = 300
        grp_bmp.Visible = False
        grp_png.Visible = False
        grp_gif.Visible = True
        grp_jpg.Visible = False
        grp_tif.Visible = False
      Case 4 ' JPG
        grp_jpg.Location = New Point(208, 12)
        Me.Width = 420
        Me.Height = 427
        grp_bmp.Visible = False
        grp_png.Visible = False
        grp_gif.Visible = False
        grp_jpg.Visible = True
        grp_tif.Visible = False
      Case 5 ' TIF
        grp_tif.Location = New Point(208, 12)
        Me.Width = 420
        Me.Height = 427
        grp_bmp.Visible = False
        grp_png.Visible = False
        grp_gif.Visible = False
        grp_jpg.Visible = False
        grp_tif.Visible = True
    End Select
  End Sub 'New

  Private Sub Frm_SpOpt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' pic_ori.Image is dereferenced here, so the caller must assign the image between construction
    ' and showing the form.
    _w = pic_ori.Image.Width
    _h = pic_ori.Image.Height
    ' Called directly so the boxes are sized before any preview image is created.
    Call Nup_Zoom_ValueChanged(nup_Zoom, Nothing)
    If (_saveAs = 3) Or (_saveAs = 0) Then
      ' Changing the index from -1 raises Cbo_gifDith_SelectedIndexChanged, which builds the
      ' quantized GIF preview.
      cbo_gifDith.SelectedIndex = 1
    End If

    cbo_jpgTrafo.Enabled = False
    lbl_jpgTrafo.Enabled = False
    If (_saveAs = 4) Or (_saveAs = 0) Then
      ' Moving off -1 raises the change event, which encodes the first JPEG preview even though
      ' the combo stays disabled.
      cbo_jpgTrafo.SelectedIndex = 0
    End If

    cbo_tifFrame.Enabled = False
    lbl_tifFrame.Enabled = False
    If (_saveAs = 5) Or (_saveAs = 0) Then
      ' Moving off -1 raises TifParams_Changed for the first TIFF preview.
      cbo_tifFrame.SelectedIndex = 0
    End If

    ' Covers selectors 0, 1 and 2; GIF is left to the combo event above.
    If _saveAs < 3 Then ' nur BMP, PNG
      Call Bmp_png_gif_Ini()
    End If
  End Sub 'Frm_SpOpt_Load

#Region "Auswirkungen bei den Spezifischen Optionen prüfen"

  ''' <summary>
  ''' Mirrors the numeric box and the trackbar. Setting the other control raises this handler once
  ''' more, and the echo stops there because the first control already holds that value. sender is
  ''' accessed late-bound.
  ''' </summary>
  Private Sub JpgQualitaet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_jpgQuali.ValueChanged, trb_jpgQuali.ValueChanged
    Dim value As Integer = sender.value

    If sender.name = "nup_jpgQuali" Then
      trb_jpgQuali.Value = value
    Else
      nup_jpgQuali.Value = value
    End If
    Call JpgParams_Changed()
  End Sub 'JpgQualitaet_ValueChanged

  Private Sub Cbo_jpgTrafo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_jpgTrafo.SelectedIndexChanged
    Call JpgParams_Changed()
  End Sub

  ''' <summary>
  ''' Encodes the original with the JPEG codec at the quality from nup_jpgQuali. It then refreshes
  ''' the preview and the size label.
  ''' </summary>
  Private Sub JpgParams_Changed()
    Dim qualityEncoder As Encoder
    Dim encValue As EncoderValue
    Dim encParam As EncoderParameter

    'eintrag 1
    qualityEncoder = Encoder.Quality
    encValue = Convert.ToInt32(nup_jpgQuali.Value)
    encParam = New EncoderParameter(qualityEncoder, encValue)
    encParamsJPG.Param(0) = encParam
    Dim stream As New IO.MemoryStream
    pic_ori.Image.Save(stream, encJPG, encParamsJPG)
    ' The stream stays open because an Image created by FromStream needs its stream for as long as
    ' the image lives. Mono draws an image loaded from a stream unscaled (zoom 1) as a white box, a
    ' Bitmap copy of it is drawn; the BMP, PNG and TIF previews take such a copy as well.
    pic_vorJPG.Image = New Bitmap(Image.FromStream(stream))
    ' Size in KB with two decimals, e.g. 51200 bytes gives 50.00.
    Dim fsz As Single = stream.Length / 1024
    lbl_jpgDatGrWert.Text = fsz.ToString("F2")
  End Sub 'JpgParams_Changed

  Private Sub Cbo_tifComprFrame_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_tifCompr.SelectedIndexChanged, cbo_tifFrame.SelectedIndexChanged
    Call TifParams_Changed()
  End Sub 'Cbo_tifComprFrame_SelectedIndexChanged

  ''' <summary>
  ''' Encodes the original as TIFF using the chosen compression and frame flag, then refreshes the
  ''' preview and its size.
  ''' </summary>
  Private Sub TifParams_Changed()
    Dim encoderC As Encoder
    Dim encoderF As Encoder
    Dim encValueC As EncoderValue
    Dim encValueF As EncoderValue
    Dim encParamC As EncoderParameter
    Dim encParamF As EncoderParameter


    'eintrag 1
    encoderC = Encoder.Compression
    encValueC = EncoderValue.CompressionNone
    encoderF = Encoder.SaveFlag
    ' These defaults stay in effect while a combo's index is 0 or still -1, except that the frame
    ' combo then passes no save flag at all. cbo_tifCompr is never
    ' set on load, so the first TIF preview is uncompressed.
    encValueF = EncoderValue.ColorTypeCMYK

    Select Case cbo_tifCompr.SelectedIndex
      Case 0
      'none
      Case 1
        ' Index 1 selects LZW; any other index keeps the uncompressed default.
        encValueC = EncoderValue.CompressionLZW
    End Select

    ' Indexes 1 to 4 map to Flush, FrameDimensionPage, LastFrame and MultiFrame.
    Select Case cbo_tifFrame.SelectedIndex
      Case 1
        encValueF = EncoderValue.Flush
      Case 2
        encValueF = EncoderValue.FrameDimensionPage
      Case 3
        encValueF = EncoderValue.LastFrame
      Case 4
        encValueF = EncoderValue.MultiFrame
      Case 0
      'none
    End Select

    encParamC = New EncoderParameter(encoderC, encValueC)
    encParamsTIF.Param(0) = encParamC
    Dim stream As New IO.MemoryStream
    ' With a frame flag, both slots of encParamsTIF are used. Otherwise a fresh one-slot set
    ' passes only compression, so no save flag reaches the encoder.
    If cbo_tifFrame.SelectedIndex > 0 Then
      encParamF = New EncoderParameter(encoderF, encValueF)
      encParamsTIF.Param(1) = encParamF
      pic_ori.Image.Save(stream, encTIF, encParamsTIF)
    Else
      Dim encParamsC As New EncoderParameters(1)
      encParamsC.Param(0) = encParamC
      pic_ori.Image.Save(stream, encTIF, encParamsC)
    End If
    pic_VorTIF.Image = New Bitmap(Image.FromStream(stream))
    Dim fsz As Single = stream.Length / 1024
    lbl_tifDatGrWert.Text = fsz.ToString("F2")
  End Sub 'TifParams_Changed

  Private Sub Cbo_gifDith_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_gifDith.SelectedIndexChanged
    Call GifParams_Changed()
  End Sub 'Cbo_gifDith_SelectedIndexChanged

  ''' <summary>
  ''' Index 0 saves the original through the GDI+ GIF encoder. Index 1 saves an octree-quantized
  ''' copy instead. The copy bm is made either way and disposed once the stream holds the result.
  ''' </summary>
  Private Sub GifParams_Changed()
    Dim stream As New IO.MemoryStream
    Dim bm As New Bitmap(pic_ori.Image)
    Select Case cbo_gifDith.SelectedIndex
      Case 0 'Standard
        pic_ori.Image.Save(stream, ImageFormat.Gif)
      Case 1 ' Quantisierung
        Dim quantized As Bitmap = Quantisieren(bm)
        quantized.Save(stream, ImageFormat.Gif)
        ' Quantisieren returns a new bitmap that this caller owns, so it is disposed right after
        ' being written to the stream.
        quantized.Dispose()
    End Select
    bm.Dispose()
    pic_VorGIF.Image = Image.FromStream(stream)
    Dim fsz As Single = stream.Length / 1024
    lbl_gifDatGrWert.Text = fsz.ToString("F2")
  End Sub 'GifParams_Changed

  ''' <summary>
  ''' GIF-Quantisierung (Octree, 255 Farben, 8 Bit); auch vom Speichern-Dialog genutzt.
  ''' </summary>
  Friend Shared Function Quantisieren(ByVal bm As Bitmap) As Bitmap
    Dim quantizer As BetterImageProcessorQuantization.Quantizer = New BetterImageProcessorQuantization.OctreeQuantizer(255, 8)
    Return quantizer.Quantize(bm)
  End Function

  ''' <summary>
  ''' Builds the BMP and PNG previews once at load; neither format has options here, so they are not
  ''' rebuilt later.
  ''' </summary>
  Private Sub Bmp_png_gif_Ini()
    Dim fsz As Single = 0
    If (_saveAs = 1) Or (_saveAs = 0) Then
      Dim stream As New IO.MemoryStream
      pic_ori.Image.Save(stream, ImageFormat.Bmp)
      pic_VorBMP.Image = New Bitmap(Image.FromStream(stream))
      fsz = stream.Length / 1024
      lbl_bmpDatGrWert.Text = fsz.ToString("F2")
    End If
    If (_saveAs = 2) Or (_saveAs = 0) Then
      Dim stream As New IO.MemoryStream
      pic_ori.Image.Save(stream, ImageFormat.Png)
      pic_VorPNG.Image = New Bitmap(Image.FromStream(stream))
      fsz = stream.Length / 1024
      lbl_pngDatGrWert.Text = fsz.ToString("F2")
    End If

  End Sub 'Bmp_png_gif_Ini

  ''' <summary>
  ''' Resizes the original and each visible preview to the image size times the factor. For example,
  ''' 200 by 150 at zoom 5 gives 1000 by 750. Factor 1 uses Normal mode, so the image is drawn
  ''' unscaled; larger factors stretch it to the new box size.
  ''' </summary>
  Private Sub Nup_Zoom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nup_Zoom.ValueChanged
    zoomFactor = sender.value
    Dim nW As Integer = _w * zoomFactor
    Dim nH As Integer = _h * zoomFactor

    pic_ori.Width = nW
    pic_ori.Height = nH
    If zoomFactor = 1 Then
      pic_ori.SizeMode = PictureBoxSizeMode.Normal
    Else
      pic_ori.SizeMode = PictureBoxSizeMode.StretchImage
    End If

    If (_saveAs = 1) Or (_saveAs = 0) Then ' BMP
      pic_VorBMP.Width = nW
      pic_VorBMP.Height = nH
      If zoomFactor = 1 Then
        pic_VorBMP.SizeMode = PictureBoxSizeMode.Normal
      Else
        pic_VorBMP.SizeMode = PictureBoxSizeMode.StretchImage
      End If
    End If

    If (_saveAs = 2) Or (_saveAs = 0) Then ' PNG
      pic_VorPNG.Width = nW
      pic_VorPNG.Height = nH
      If zoomFactor = 1 Then
        pic_VorPNG.SizeMode = PictureBoxSizeMode.Normal
      Else
        pic_VorPNG.SizeMode = PictureBoxSizeMode.StretchImage
      End If
    End If

    If (_saveAs = 3) Or (_saveAs = 0) Then ' GIF
      pic_VorGIF.Width = nW
      pic_VorGIF.Height = nH
      If zoomFactor = 1 Then
        pic_VorGIF.SizeMode = PictureBoxSizeMode.Normal
      Else
        pic_VorGIF.SizeMode = PictureBoxSizeMode.StretchImage
      End If
    End If

    If (_saveAs = 4) Or (_saveAs = 0) Then 'JPG
      pic_vorJPG.Width = nW
      pic_vorJPG.Height = nH
      If zoomFactor = 1 Then
        pic_vorJPG.SizeMode = PictureBoxSizeMode.Normal
      Else
        pic_vorJPG.SizeMode = PictureBoxSizeMode.StretchImage
      End If
    End If

    If (_saveAs = 5) Or (_saveAs = 0) Then 'TIF
      pic_VorTIF.Width = nW
      pic_VorTIF.Height = nH
      If zoomFactor = 1 Then
        pic_VorTIF.SizeMode = PictureBoxSizeMode.Normal
      Else
        pic_VorTIF.SizeMode = PictureBoxSizeMode.StretchImage
      End If
    End If
    ' The hand cursor signals that the original is larger than its panel and can be dragged.
    If (pic_ori.Width > pnl_ori.Width) Or (pic_ori.Height > pnl_ori.Height) Then
      pic_ori.Cursor = Cursors.Hand
    Else
      pic_ori.Cursor = Cursors.Default
    End If
  End Sub 'Nup_Zoom_ValueChanged

#End Region

#Region "PictureBox02 Hand Tool + Scroll"

  Private Sub Pic_ori_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_ori.MouseDown
    If e.Button = Windows.Forms.MouseButtons.Left Then
      mP = New Point(e.X, e.Y)
    End If
  End Sub 'Pic_ori_MouseDown

  ''' <summary>
  ''' While the left button is held, scrolls the original panel and each visible preview panel by
  ''' the drag distance. AutoScrollPosition reads back negative offsets but is set with positive
  ''' ones, so subtracting the current value adds the distance already scrolled. For example, read
  ''' -100 and iX 10 set 110. Because pic_ori moves with the scroll, mP stays a valid reference
  ''' point.
  ''' </summary>
  Private Sub Pic_ori_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_ori.MouseMove
    If e.Button = Windows.Forms.MouseButtons.Left Then
      Dim iX As Integer = mP.X - e.X
      Dim iY As Integer = mP.Y - e.Y
      pnl_ori.AutoScrollPosition = New Point((iX - pnl_ori.AutoScrollPosition.X), (iY - pnl_ori.AutoScrollPosition.Y))
      If (_saveAs = 1) Or (_saveAs = 0) Then 'BMP
        ' Each preview uses its own current offset, so previews follow the original only as long
        ' as they started at the same offset.
        pnl_vorBMP.AutoScrollPosition = New Point((iX - pnl_vorBMP.AutoScrollPosition.X), (iY - pnl_vorBMP.AutoScrollPosition.Y))
      End If
      If (_saveAs = 2) Or (_saveAs = 0) Then 'PNG
        pnl_vorPNG.AutoScrollPosition = New Point((iX - pnl_vorPNG.AutoScrollPosition.X), (iY - pnl_vorPNG.AutoScrollPosition.Y))
      End If
      If (_saveAs = 3) Or (_saveAs = 0) Then 'GIF
        pnl_vorGIF.AutoScrollPosition = New Point((iX - pnl_vorGIF.AutoScrollPosition.X), (iY - pnl_vorGIF.AutoScrollPosition.Y))
      End If
      If (_saveAs = 4) Or (_saveAs = 0) Then 'JPG
        pnl_VorJPG.AutoScrollPosition = New Point((iX - pnl_VorJPG.AutoScrollPosition.X), (iY - pnl_VorJPG.AutoScrollPosition.Y))
      End If
      If (_saveAs = 5) Or (_saveAs = 0) Then 'TIF
        pnl_vorTIF.AutoScrollPosition = New Point((iX - pnl_vorTIF.AutoScrollPosition.X), (iY - pnl_vorTIF.AutoScrollPosition.Y))
      End If
    End If
  End Sub 'Pic_ori_MouseMove

  ''' <summary>
  ''' Keeps the cursor hint right when pic_ori's size changes, including the resizes made by the
  ''' zoom handler.
  ''' </summary>
  Private Sub Pic_ori_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_ori.Resize
    If (pic_ori.Width > pnl_ori.Width) Or (pic_ori.Height > pnl_ori.Height) Then
      pic_ori.Cursor = Cursors.Hand
    Else
      pic_ori.Cursor = Cursors.Default
    End If
  End Sub 'Pic_ori_Resize



  ''' <summary>
  ''' Copies the original panel's scroll offset to each visible preview. The read value is negated
  ''' into the positive form the setter expects, e.g. (-120, -40) becomes (120, 40).
  ''' </summary>
  Private Sub Pnl_ori_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnl_ori.Scroll
    Dim nX As Integer = pnl_ori.AutoScrollPosition.X
    Dim nY As Integer = pnl_ori.AutoScrollPosition.Y
    If nX < 0 Then
      nX = Math.Abs(nX)
    Else
      nX = -nX
    End If
    If nY < 0 Then
      nY = Math.Abs(nY)
    Else
      nY = -nY
    End If
    If (_saveAs = 1) Or (_saveAs = 0) Then 'BMP
      pnl_vorBMP.AutoScrollPosition = New Point(nX, nY)
    End If
    If (_saveAs = 2) Or (_saveAs = 0) Then 'PNG
      pnl_vorPNG.AutoScrollPosition = New Point(nX, nY)
    End If
    If (_saveAs = 3) Or (_saveAs = 0) Then 'GIF
      pnl_vorGIF.AutoScrollPosition = New Point(nX, nY)
    End If
    If (_saveAs = 4) Or (_saveAs = 0) Then 'JPG
      pnl_VorJPG.AutoScrollPosition = New Point(nX, nY)
    End If
    If (_saveAs = 5) Or (_saveAs = 0) Then 'TIF
      pnl_vorTIF.AutoScrollPosition = New Point(nX, nY)
    End If
  End Sub 'Pnl_ori_Scroll
#End Region

#Region "Encoder"
  ''' <summary>
  ''' Returns the first codec whose FormatID matches the format's Guid, or Nothing if none matches.
  ''' It is Friend Shared so code outside this form can call it without an instance.
  ''' </summary>
  Friend Shared Function GetEncoder(format As ImageFormat) As ImageCodecInfo

    Dim codecs() As ImageCodecInfo = ImageCodecInfo.GetImageDecoders()
    Dim ici As ImageCodecInfo

    For Each ici In codecs
      If ici.FormatID = format.Guid Then
        Return ici
      End If
    Next ici
    Return Nothing

  End Function 'GetEncoder

#End Region

End Class
