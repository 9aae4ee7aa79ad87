Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

''' <summary>
''' Each change to the text or to a code setting rebuilds CodeBitmap from scratch. The bitmap is
''' what the picture box shows and what is saved. While the text does not fit the chosen code it is
''' Nothing.
''' </summary>
Public Class Form1

    ' The code as it is shown and saved: VerticalSize mm high at Resolution dpi, with its margin.
    Private CodeBitmap As Bitmap

    ' ----------------------
    ' -------------- Load Form
    ' ----------------------
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Text = AppTitleAndVersion()

        ' Handlers stay inert while the boxes are filled, so the code is drawn once, at the end.
        EventsAreEnabled = False
        ' Each combo gets a selection before the saved settings are applied, so its Text is never
        ' empty when UpdateCode first reads it.
        cmb_CodeType.SelectedIndex = 0
        cmb_DecoderType.SelectedIndex = 0
        Load_INI()
        EventsAreEnabled = True

        ' The handlers were off while the boxes were filled, so this is the first drawing.
        UpdateCode()
    End Sub

    ' ----------------------
    ' -------------- FormClose
    ' ----------------------
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' With the flag off, a location or parameter event raised while the form closes no longer
        ' redraws the code or moves the form.
        EventsAreEnabled = False
        Save_INI()
    End Sub

    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
        ' During Form1_Load the flag is off, so the position set there is not limited until
        ' loading ends.
        If Not EventsAreEnabled Then Exit Sub
        LimitFormPosition(Me)
    End Sub

    ' ----------------------
    ' -------------- Write the code
    ' ----------------------
    Private Sub Params_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_CodeType.SelectedIndexChanged, rtb_Text.TextChanged,
                                                                                    txt_Margin.TextChanged, txt_Version.TextChanged, txt_ErrorCorrection.TextChanged,
                                                                                    txt_VerticalSize.TextChanged, txt_Resolution.TextChanged
        If Not EventsAreEnabled Then Exit Sub
        UpdateCode()
    End Sub

    ''' <summary>
    ''' The shared encoder settings are written before Encode is called, so the code is built with
    ''' what the boxes hold now. On failure the picture and CodeBitmap are cleared together, which
    ''' keeps saving from writing a stale image.
    ''' </summary>
    Private Sub UpdateCode()
        Codifier_SetType(cmb_CodeType.Text)
        ' Val reads only the leading number and CInt rounds it: "2.6 mm" gives 3, and "" or "abc"
        ' gives 0.
        QrMargin = CInt(Val(txt_Margin.Text))
        QrVersion = CInt(Val(txt_Version.Text))
        QrErrorCorrection = CInt(Val(txt_ErrorCorrection.Text))
        ' Version and error correction only matter for a QR code, so the boxes are greyed out for
        ' the other types.
        txt_Version.Enabled = IsQrCode()
        txt_ErrorCorrection.Enabled = IsQrCode()

        Dim Code As Image = Encode(rtb_Text.Text)
        If Code Is Nothing Then
            CodeBitmap = Nothing
            Pbox1.Image = Nothing
            lbl_Status.Text = "The text does not fit " & cmb_CodeType.Text & ": " & GetDecoderComments(cmb_CodeType.Text).Trim()
            Exit Sub
        End If
        ' An empty or zero resolution becomes 1 dpi, so ScaleCode never divides by zero. A zero
        ' height still gives a 1-pixel-high code.
        CodeBitmap = ScaleCode(Code, Val(txt_VerticalSize.Text), Math.Max(1, Val(txt_Resolution.Text)))
        ' ScaleCode drew a copy into a new bitmap, so the encoder's image is no longer needed.
        Code.Dispose()
        Pbox1.Image = CodeBitmap
        lbl_Status.Text = CodeBitmap.Width & " x " & CodeBitmap.Height & " pixels"
    End Sub

    ''' <summary>
    ''' The code HeightMM high at Dpi dots per inch, its aspect kept, inside a white margin of
    ''' QrMargin mm on every side. Modules are copied without smoothing, so that they stay sharp.
    ''' </summary>
    Private Function ScaleCode(ByVal Code As Image, ByVal HeightMM As Double, ByVal Dpi As Double) As Bitmap
        ' Millimetres become pixels through inches. For example, 20 mm at 300 dpi is 20 / 25.4 *
        ' 300 = 236.2, so 236 px. A 21 x 21 module code then gets W = 21 * 236 / 21 = 236.
        Dim H As Integer = Math.Max(1, CInt(HeightMM / 25.4 * Dpi))
        Dim W As Integer = Math.Max(1, CInt(Code.Width * H / Code.Height))
        ' A 2 mm margin at 300 dpi is 23.6, rounded to 24 px on each side, so the example bitmap
        ' is 284 x 284.
        Dim M As Integer = CInt(QrMargin / 25.4 * Dpi)
        Dim Bmp As New Bitmap(W + 2 * M, H + 2 * M)
        ' The bitmap carries the dpi, so an image printed at that resolution comes out HeightMM
        ' high.
        Bmp.SetResolution(CSng(Dpi), CSng(Dpi))
        Using g As Graphics = Graphics.FromImage(Bmp)
            g.Clear(Color.White)
            g.InterpolationMode = InterpolationMode.NearestNeighbor
            ' Without the half-pixel offset, nearest-neighbour drawing shifts the grid by half a
            ' pixel, so the first row and column of modules come out narrower than the rest.
            g.PixelOffsetMode = PixelOffsetMode.Half
            g.DrawImage(Code, M, M, W, H)
        End Using
        Return Bmp
    End Function

    ' ----------------------
    ' -------------- Save image
    ' ----------------------
    Private Sub btn_SaveImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_SaveImage.Click
        ' There is nothing to save while the text does not fit the code.
        If CodeBitmap Is Nothing Then Exit Sub
        Dim Dialog As New SaveFileDialog
        Dialog.Filter = "PNG image (*.png)|*.png"
        Dialog.DefaultExt = "png"
        Dialog.FileName = cmb_CodeType.Text
        If Dialog.ShowDialog() = DialogResult.OK Then SaveImage(Dialog.FileName)
    End Sub

    ''' <summary>
    ''' CodeBitmap must be set when this is called.
    ''' </summary>
    Friend Sub SaveImage(ByVal FileName As String)
        CodeBitmap.Save(FileName, ImageFormat.Png)
    End Sub

    ' ----------------------
    ' -------------- Read a code
    ' ----------------------
    Private Sub cmb_DecoderType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_DecoderType.SelectedIndexChanged
        Decoder_SetTypes(cmb_DecoderType.Text)
        lbl_DecoderHint.Text = GetDecoderComments(cmb_DecoderType.Text)
    End Sub

    Private Sub btn_DecodeImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_DecodeImage.Click
        Dim Dialog As New OpenFileDialog
        Dialog.Filter = "Images (*.png, *.jpg, *.bmp, *.gif, *.tif)|*.png;*.jpg;*.jpeg;*.bmp;*.gif;*.tif;*.tiff"
        If Dialog.ShowDialog() = DialogResult.OK Then DecodeImage(Dialog.FileName)
    End Sub

    Friend Sub DecodeImage(ByVal FileName As String)
        ' Using releases the file as soon as decoding ends. A Bitmap opened from a file keeps that
        ' file locked until it is disposed.
        Using Picture As New Bitmap(FileName)
            Decoder_Decode(Picture)
        End Using
        ' An empty DecodedText is the only sign that nothing was read. Otherwise the format goes
        ' on the first line and the text below it.
        If DecodedText = "" Then
            txt_Decoded.Text = "No code found"
        Else
            txt_Decoded.Text = DecodedFormat & vbCrLf & DecodedText
        End If
    End Sub

End Class
