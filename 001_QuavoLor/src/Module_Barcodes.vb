' Wraps one shared ZXing barcode writer and one shared reader for the rest of the program.
' Codifier_SetType picks the writer's symbology from a name string. Encode then draws the text as
' a 640 by 640 image in that format, and also applies QrVersion and QrErrorCorrection when the
' format is QR_CODE. Decoder_SetTypes narrows the reader to one format or a named group, after
' which Decoder_Decode scans a bitmap and leaves what it found in DecodedFormat and DecodedText.
' GetDecoderComments accepts the same names as Decoder_SetTypes and returns a short description
' for display.
Imports System.Drawing.Imaging
Imports ZXing

Module Module_Barcodes


    ''' <summary>
    ''' Kept for the module's lifetime, so the format chosen by Codifier_SetType stays in force for
    ''' every later Encode call until it is set again.
    ''' </summary>
    Private BW As New ZXing.BarcodeWriter         ' Barcodes Writer
    ''' <summary>
    ''' Shared by Decoder_SetTypes and Decoder_Decode: the format list set by the first is what the
    ''' second searches.
    ''' </summary>
    Private BR As New ZXing.BarcodeReader         ' Barcodes Reader
    ''' <summary>
    ''' Both outputs are cleared at the start of each Decoder_Decode call. They stay empty after a
    ''' failed or unreadable scan and never hold a previous result.
    ''' </summary>
    Friend DecodedFormat As String = ""           ' Decoded Type
    Friend DecodedText As String = ""             ' Decoded Text
    Friend QrMargin As Integer                    ' QR Margin
    ''' <summary>
    ''' Read by Encode only when the writer format is QR_CODE; a value of 0 or below leaves the
    ''' version choice to the library.
    ''' </summary>
    Friend QrVersion As Integer                   ' QR Version
    Friend QrErrorCorrection As Integer           ' QR Error Correction


    ' ========================================================================================================
    '   TEST - TEST - TEST - TEST - TEST - TEST - TEST - TEST - TEST - TEST - TEST - TEST - TEST - TEST - TEST 
    ' ========================================================================================================
    Private Sub TestNamespaces()
    End Sub


    ' ========================================================================================================
    '   ENCODE - ENCODE - ENCODE - ENCODE - ENCODE - ENCODE - ENCODE - ENCODE - ENCODE - ENCODE - ENCODE - 
    ' ========================================================================================================
    Friend Function Encode(ByVal txt As String) As Image

        ' BARCODE OPTIONS
        Dim barcodeOptions As New ZXing.QrCode.QrCodeEncodingOptions
        ' Every format is asked for the same 640 by 640 pixel image, linear barcodes included.
        barcodeOptions.Width = 640
        barcodeOptions.Height = 640
        barcodeOptions.DisableECI = False       'Multilanguage support
        barcodeOptions.CharacterSet = "UTF-8"

        barcodeOptions.Margin = 0

        ' FABRIC ENCODE
        If BW.Format = ZXing.BarcodeFormat.QR_CODE Then
            If QrVersion > 0 Then barcodeOptions.QrVersion = QrVersion
            ' Numbers 1 to 4 pick L, M, Q, H, from the weakest to the strongest. Any other
            ' number, including 0, keeps the library default.
            Select Case QrErrorCorrection
                Case 1 : barcodeOptions.ErrorCorrection = ZXing.QrCode.Internal.ErrorCorrectionLevel.L ' 7%
                Case 2 : barcodeOptions.ErrorCorrection = ZXing.QrCode.Internal.ErrorCorrectionLevel.M '15%
                Case 3 : barcodeOptions.ErrorCorrection = ZXing.QrCode.Internal.ErrorCorrectionLevel.Q '25%
                Case 4 : barcodeOptions.ErrorCorrection = ZXing.QrCode.Internal.ErrorCorrectionLevel.H '30%
            End Select
        End If

        ' The options object is replaced as a whole on each call, so no option from a previous
        ' Encode carries over; only BW.Format persists between calls.
        BW.Options = barcodeOptions

        Try
            ' Any writer exception, such as letters given to a numeric format or a wrong digit
            ' count, returns Nothing instead of an image, so callers must check the result.
            ' The writer's own bitmap is released once it is copied.
            Using Code As Bitmap = BW.Write(txt)
                Return New Bitmap(Code)
            End Using
        Catch
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Maps a name such as "EAN_13", with surrounding spaces trimmed, to the writer format. The
    ''' names are the same strings Decoder_SetTypes accepts for single formats. A name that matches
    ''' no case leaves Format at the enum's zero value, and that value is still written to
    ''' BW.Format.
    ''' </summary>
    Friend Sub Codifier_SetType(ByVal CodeType As String)
        Dim Format As BarcodeFormat
        Select Case CodeType.Trim
            Case "QR_CODE" : Format = BarcodeFormat.QR_CODE
            Case "AZTEC" : Format = BarcodeFormat.AZTEC
            Case "DATA_MATRIX" : Format = BarcodeFormat.DATA_MATRIX
            Case "PDF_417" : Format = BarcodeFormat.PDF_417

            Case "CODE_128" : Format = BarcodeFormat.CODE_128
            Case "CODE_39" : Format = BarcodeFormat.CODE_39
            Case "CODE_93" : Format = BarcodeFormat.CODE_93
            Case "CODABAR" : Format = BarcodeFormat.CODABAR
            Case "EAN_13" : Format = BarcodeFormat.EAN_13
            Case "EAN_8" : Format = BarcodeFormat.EAN_8
            Case "ITF" : Format = BarcodeFormat.ITF
            Case "MSI" : Format = BarcodeFormat.MSI
            Case "PLESSEY" : Format = BarcodeFormat.PLESSEY
            Case "UPC_A" : Format = BarcodeFormat.UPC_A
            Case "UPC_E" : Format = BarcodeFormat.UPC_E
        End Select
        BW.Format = Format
    End Sub

    ''' <summary>
    ''' Judged from the writer's current format, it returns True for all four 2D formats the module
    ''' knows (QR_CODE, AZTEC, DATA_MATRIX, PDF_417), not just QR, and False for every linear
    ''' format.
    ''' </summary>
    Friend Function IsQrCode() As Boolean
        Select Case BW.Format
            Case BarcodeFormat.QR_CODE, BarcodeFormat.AZTEC, BarcodeFormat.DATA_MATRIX, BarcodeFormat.PDF_417
                Return True
            Case Else
                Return False
        End Select
    End Function


    ' ========================================================================================================
    '   DECODE - DECODE - DECODE - DECODE - DECODE - DECODE - DECODE - DECODE - DECODE - DECODE - DECODE - 
    ' ========================================================================================================
    Friend Sub Decoder_Decode(ByVal bmp As Bitmap)
        DecodedFormat = ""
        DecodedText = ""

        Try
            ' These reader settings are reapplied on every call. They trade speed for finding
            ' rotated, colour-inverted or hard-to-read symbols.
            BR.AutoRotate = True
            BR.Options.TryInverted = True
            BR.Options.TryHarder = True

            ' Only the formats last set by Decoder_SetTypes are searched. When nothing is found
            ' the result is Nothing and both outputs stay empty; exceptions are swallowed with the
            ' same effect.
            Dim result As ZXing.Result = BR.Decode(bmp)
            If result IsNot Nothing Then
                ' The format is stored as its enum name, e.g. "EAN_13", which is the same spelling
                ' the Set methods accept.
                DecodedFormat = result.BarcodeFormat.ToString()
                DecodedText = result.ToString()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Builds the reader's format list from either a single format name or a group name. "All QR
    ''' codes and BAR codes" is the union of the three smaller groups: the four 2D formats, the
    ''' three alphanumeric linear ones and the eight numeric linear ones. An unknown name falls
    ''' through every case and leaves the list empty.
    ''' </summary>
    Friend Sub Decoder_SetTypes(ByVal DecodeTypes As String)

        Dim list As New List(Of BarcodeFormat)()


        Select Case DecodeTypes.Trim

            Case "All QR codes and BAR codes"
                list.Add(BarcodeFormat.QR_CODE)
                list.Add(BarcodeFormat.AZTEC)
                list.Add(BarcodeFormat.DATA_MATRIX)
                list.Add(BarcodeFormat.PDF_417)

                list.Add(BarcodeFormat.CODE_128)
                list.Add(BarcodeFormat.CODE_39)
                list.Add(BarcodeFormat.CODE_93)
                list.Add(BarcodeFormat.CODABAR)
                list.Add(BarcodeFormat.EAN_13)
                list.Add(BarcodeFormat.EAN_8)
                list.Add(BarcodeFormat.ITF)
                list.Add(BarcodeFormat.MSI)
                list.Add(BarcodeFormat.PLESSEY)
                list.Add(BarcodeFormat.UPC_A)
                list.Add(BarcodeFormat.UPC_E)


            Case "All QR codes"
                list.Add(BarcodeFormat.QR_CODE)
                list.Add(BarcodeFormat.AZTEC)
                list.Add(BarcodeFormat.DATA_MATRIX)
                list.Add(BarcodeFormat.PDF_417)

            Case "QR_CODE" : list.Add(BarcodeFormat.QR_CODE)
            Case "AZTEC" : list.Add(BarcodeFormat.AZTEC)
            Case "DATA_MATRIX" : list.Add(BarcodeFormat.DATA_MATRIX)
            Case "PDF_417" : list.Add(BarcodeFormat.PDF_417)

            Case "All alphanumeric BAR codes"
                list.Add(BarcodeFormat.CODE_128)
                list.Add(BarcodeFormat.CODE_39)
                list.Add(BarcodeFormat.CODE_93)

            Case "CODE_128" : list.Add(BarcodeFormat.CODE_128)
            Case "CODE_39" : list.Add(BarcodeFormat.CODE_39)
            Case "CODE_93" : list.Add(BarcodeFormat.CODE_93)

            Case "All numeric BAR codes"
                list.Add(BarcodeFormat.CODABAR)
                list.Add(BarcodeFormat.EAN_13)
                list.Add(BarcodeFormat.EAN_8)
                list.Add(BarcodeFormat.ITF)
                list.Add(BarcodeFormat.MSI)
                list.Add(BarcodeFormat.PLESSEY)
                list.Add(BarcodeFormat.UPC_A)
                list.Add(BarcodeFormat.UPC_E)

            Case "CODABAR" : list.Add(BarcodeFormat.CODABAR)
            Case "EAN_13" : list.Add(BarcodeFormat.EAN_13)
            Case "EAN_8" : list.Add(BarcodeFormat.EAN_8)
            Case "ITF" : list.Add(BarcodeFormat.ITF)
            Case "MSI" : list.Add(BarcodeFormat.MSI)
            Case "PLESSEY" : list.Add(BarcodeFormat.PLESSEY)
            Case "UPC_A" : list.Add(BarcodeFormat.UPC_A)
            Case "UPC_E" : list.Add(BarcodeFormat.UPC_E)
        End Select
        ' A new list is assigned on each call, so formats from an earlier selection never remain.
        BR.Options.PossibleFormats = list

    End Sub

        ''' <summary>
        ''' Takes the same names as Decoder_SetTypes and returns a one-line description. A name with
        ''' no matching case returns an empty string.
        ''' </summary>
        Friend Function GetDecoderComments(ByVal DecodeTypes As String) As String
            Dim Txt As String = ""
            Select Case DecodeTypes.Trim

                Case "All QR codes and BAR codes" : Txt = "Decode all the code types"
                Case "All QR codes" : Txt = "Decode the QR codes only"
                Case "QR_CODE" : Txt = "QRcode classic"
                Case "AZTEC" : Txt = "QRcode centered"
                Case "DATA_MATRIX" : Txt = "QRcode centered with black left lines"
                Case "PDF_417" : Txt = "QRcode with aspect similar to barcode"

                Case "All alphanumeric BAR codes" : Txt = "Decode the alphanumeric BAR codes only"
                Case "CODE_128" : Txt = "Barcode with 1 to 80 digits "
                Case "CODE_39" : Txt = "Barcode with 1 to 80 digits (letters = 2 digits)"
                Case "CODE_93" : Txt = "Barcode with 1 to 80 digits (letters = 2 digits)"


                Case "All numeric BAR codes" : Txt = "Decode the numeric BAR codes only"
                Case "CODABAR" : Txt = "Barcode with 1 or more numeric only digits"
                Case "EAN_13" : Txt = "Barcode with 12 numeric digits "
                Case "EAN_8" : Txt = "Barcode with 7 numeric digits "
                Case "ITF" : Txt = "Barcode with 2,4,6,8... up to 80 numeric only digits"
                Case "MSI" : Txt = "Barcode with 1 or more numeric only digits"
                Case "PLESSEY" : Txt = "Barcode with 1 or more numeric only digits"
                Case "UPC_A" : Txt = "Barcode with 11 numeric digits"
                Case "UPC_E" : Txt = "Barcode with 7 numeric digits"
            End Select
            Return Txt
        End Function

    End Module
