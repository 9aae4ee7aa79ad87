Imports System.IO
Imports QuavoLor

''' <summary>
''' Each test drives the form's controls inside Ui and checks the picture box, status label or
''' decoded text that the form produces in response.
''' </summary>
Public Class CodeTests
    Inherits FormTest

    ''' <summary>
    ''' Umlauts, accented letters, CJK characters and a line feed together check that multi-line
    ''' non-ASCII text comes back unchanged.
    ''' </summary>
    Private Const Greeting As String = "Grüße aus Köln" & vbLf & "Ça va? 東京"

    <Fact>
    Public Sub WriteCode_QRFromMultiLineTextWithVersionAndErrorCorrection_LinearFromDigits_HintWhenTheTextDoesNotFit()
        Ui(Sub(f)
               f.txt_Margin.Text = "2"
               f.txt_VerticalSize.Text = "30"
               f.txt_Resolution.Text = "300"
               f.cmb_CodeType.SelectedItem = "QR_CODE"
               f.rtb_Text.Text = Greeting
               f.txt_ErrorCorrection.Text = "4"
               ' Version 1 with error-correction entry 4 is too small for Greeting, so the picture
               ' must stay empty and the status names the code type.
               f.txt_Version.Text = "1"
               Assert.Null(f.Pbox1.Image)
               Assert.Equal("The text does not fit QR_CODE: QRcode classic", f.lbl_Status.Text)
               ' Raising the version to 10 lets the same text fit, so a picture appears without
               ' any other change.
               f.txt_Version.Text = "10"
               Assert.True(f.txt_Version.Enabled)
               Decoder_SetTypes("QR_CODE")
               Decoder_Decode(CType(f.Pbox1.Image, Bitmap))
               Assert.Equal(Greeting, DecodedText)
               Dim Result As ZXing.Result = New ZXing.BarcodeReader().Decode(CType(f.Pbox1.Image, Bitmap))
               ' The test expects error-correction entry 4 to come back from ZXing as level H.
               Assert.Equal("H", Result.ResultMetadata(ZXing.ResultMetadataType.ERROR_CORRECTION_LEVEL))

               f.cmb_CodeType.SelectedItem = "EAN_13"
               f.rtb_Text.Text = "590123412345"
               ' EAN_13 has no version or error-correction setting, so both fields are disabled.
               Assert.False(f.txt_Version.Enabled)
               Assert.False(f.txt_ErrorCorrection.Enabled)
               Decoder_SetTypes("EAN_13")
               Decoder_Decode(CType(f.Pbox1.Image, Bitmap))
               ' The writer appends the EAN-13 check digit: weights 1,3,1,3… over 590123412345 sum
               ' to 83, and 90 − 83 gives 7.
               Assert.Equal("5901234123457", DecodedText)

               ' Letters cannot go into EAN_13, so the previous picture is cleared rather than
               ' kept.
               f.rtb_Text.Text = "ABC"
               Assert.Null(f.Pbox1.Image)
               Assert.Equal("The text does not fit EAN_13: Barcode with 12 numeric digits", f.lbl_Status.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub SaveImage_IsTheSizeHighPlusTwoMarginsAtTheResolution_WithTheCodeInTheMiddle()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "QuavoLorCode.png")
        Ui(Sub(f)
               f.cmb_CodeType.SelectedItem = "QR_CODE"
               f.rtb_Text.Text = "Middle"
               ' Even with version "0", the test still expects a code to be saved.
               f.txt_Version.Text = "0"
               f.txt_Margin.Text = "3"
               f.txt_VerticalSize.Text = "20"
               f.txt_Resolution.Text = "200"
               f.SaveImage(FileName)
               ' The in-memory image carries the requested 200 dpi; only the saved file lacks it.
               Assert.Equal(200.0F, f.Pbox1.Image.VerticalResolution)
           End Sub)
        ' Mono's PNG encoder writes no resolution into the file: its pixels are counted.
        Using Saved As New Bitmap(FileName)
            ' 26 mm at 200 dpi: 157 pixels of code and 24 of margin on each side.
            Assert.Equal(157 + 2 * 24, Saved.Height)
            Assert.Equal(Saved.Height, Saved.Width)
            ' The box starts inverted, so the first dark pixel sets all four edges.
            Dim Left As Integer = Saved.Width, Right As Integer = 0, Top As Integer = Saved.Height, Bottom As Integer = 0
            For y As Integer = 0 To Saved.Height - 1
                For x As Integer = 0 To Saved.Width - 1
                    ' A red channel below 128 counts as a dark module pixel.
                    If Saved.GetPixel(x, y).R < 128 Then
                        Left = Math.Min(Left, x) : Right = Math.Max(Right, x)
                        Top = Math.Min(Top, y) : Bottom = Math.Max(Bottom, y)
                    End If
                Next
            Next
            Assert.True(Left >= 24 And Top >= 24)
            ' The left and right margins may differ by at most one pixel from rounding; for
            ' example, Left 24 and Right 180 in a 205-pixel width give 24 − 24 = 0.
            Assert.InRange(Left - (Saved.Width - 1 - Right), -1, 1)
            Assert.InRange(Top - (Saved.Height - 1 - Bottom), -1, 1)
        End Using
    End Sub

    <Fact>
    Public Sub ReadCode_TheSavedPictureDecodesBack_NotWithNumericBarCodesOnly_AndEachHintMatchesItsName()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "QuavoLorRead.png")
        Ui(Sub(f)
               f.cmb_CodeType.SelectedItem = "QR_CODE"
               f.rtb_Text.Text = Greeting
               f.txt_Version.Text = "0"
               f.SaveImage(FileName)

               f.cmb_DecoderType.SelectedItem = "All QR codes and BAR codes"
               ' The decoded text is the found code type, then CRLF, then the content.
               f.DecodeImage(FileName)
               Assert.Equal("QR_CODE" & vbCrLf & Greeting, f.txt_Decoded.Text)
               f.cmb_DecoderType.SelectedItem = "All numeric BAR codes"
               f.DecodeImage(FileName)
               ' A decoder limited to numeric bar codes must not find the saved QR code.
               Assert.Equal("No code found", f.txt_Decoded.Text)

               For Each Name As String In f.cmb_DecoderType.Items
                   f.cmb_DecoderType.SelectedItem = Name
                   ' Selecting a decoder type alone must update its hint label to the text from
                   ' GetDecoderComments.
                   Assert.NotEqual("", f.lbl_DecoderHint.Text)
                   Assert.Equal(GetDecoderComments(Name), f.lbl_DecoderHint.Text)
               Next
               ' Every code type is a name that the writer knows: each has a hint too.
               For Each Name As String In f.cmb_CodeType.Items
                   Assert.NotEqual("", GetDecoderComments(Name))
               Next
           End Sub)
    End Sub

    <Fact>
    Public Sub Settings_ComeBackAfterClosingAndStartingAgain()
        Ui(Sub(f)
               f.cmb_CodeType.SelectedItem = "CODE_128"
               f.rtb_Text.Text = "Line one" & vbLf & "Zeile zwei = ü"
               f.txt_Margin.Text = "4"
               f.txt_Version.Text = "7"
               f.txt_ErrorCorrection.Text = "3"
               ' The size is typed with a comma and must come back as the same string.
               f.txt_VerticalSize.Text = "12,5"
               f.txt_Resolution.Text = "600"
           End Sub)
        ' Closing the form writes the settings file next to the program; the second Ui then starts
        ' a new form that reads it.
        CloseForm()
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "QuavoLor_INI.txt")))
        Ui(Sub(f)
               Assert.Equal("CODE_128", f.cmb_CodeType.Text)
               Assert.Equal("Line one" & vbLf & "Zeile zwei = ü", f.rtb_Text.Text)
               Assert.Equal({"4", "7", "3", "12,5", "600"}, {f.txt_Margin.Text, f.txt_Version.Text, f.txt_ErrorCorrection.Text, f.txt_VerticalSize.Text, f.txt_Resolution.Text})
               ' The restarted form's title must match AppTitleAndVersion.
               Assert.Equal(AppTitleAndVersion(), f.Text)
           End Sub)
    End Sub

End Class
