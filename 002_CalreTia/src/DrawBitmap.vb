' Renders recorded sewing samples onto an off-screen bitmap shown in a PictureBox, over a
' millimetre grid and the sewing-area frame. The zoom PixelPerMM and the pixel offsets StartX and
' StartY define the mapping used by the four conversion functions, with Y growing upward in
' millimetres and downward in pixels. ResetDimensions and ChangeZoom change that mapping and
' rebuild the pens through InitDrawingParams, since pen widths follow the zoom. DrawImage then
' redraws everything from DataArray1, but only after InitImage has created the bitmap and its
' Graphics.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms


Module DrawBitmap

#Region " Shared resources "

    ' Shared constants
    Friend StopAngle As Integer = 90
    ''' <summary>
    ''' IsNeedleUp treats angles, in degrees, below StopAngle or above StartAngle as needle up.
    ''' </summary>
    Friend StartAngle As Integer = 270
    ''' <summary>
    ''' Diameters in millimetres, scaled by PixelPerMM into pen widths and dot sizes.
    ''' </summary>
    Friend WireDiam As Single
    Friend NeedleDiam As Single

    ' Shared indexes, values, states
    Friend UpdateImage As Boolean = True
    ''' <summary>
    ''' -1 means DrawImage highlights no sample.
    ''' </summary>
    Friend SelectedIndex As Integer = -1
    Friend PixelPerMM As Single = 10
    ''' <summary>
    ''' Pixel offsets of the view: 0 mm in X lies at pixel -StartX, and 0 mm in Y at pixel BmpH +
    ''' StartY.
    ''' </summary>
    Friend StartX As Single
    Friend StartY As Single

    ' Shared area properties
    Friend SewingAreaMaxY As Integer
    Friend SewingAreaMinY As Integer
    Friend SewingAreaMaxX As Integer
    Friend SewingAreaMinX As Integer
    Friend FlagScaleText As Boolean
#End Region

#Region " Interns resources "
    ' Internal constants:
    Private TextFont As New Font("Arial", 11, FontStyle.Bold)
    Private TextBrush As New SolidBrush(Color.FromArgb(120, 120, 0))
    Private PenSewingArea As New System.Drawing.Pen(Color.FromArgb(150, 150, 0), 4)
    Private PenScale1 As New System.Drawing.Pen(Color.FromArgb(220, 200, 200))
    Private PenScale5 As New System.Drawing.Pen(Color.FromArgb(180, 170, 170))
    Private PenScale10 As New System.Drawing.Pen(Color.FromArgb(150, 130, 130))

    ' Internal drawing (initialized during the InitDrawingParams function)
    Private StartColor As Color = Color.FromArgb(255, 0, 0)
    Private StartPen As Pen
    Private StartBrush As SolidBrush
    Private WireColor As Color = Color.FromArgb(80, 0, 150, 0)
    Private WirePen As Pen
    Private WireBrush As SolidBrush
    Private NeedleColor As Color = Color.Black
    Private NeedlePen As Pen
    Private NeedleBrush As SolidBrush
    Private SelectionColor As Color = Color.Aquamarine
    Private SelectionPen As Pen
    Private SelectionBrush As SolidBrush

    ' Internal graphics
    Private GFX As Graphics
    Private BMP As Bitmap

    ' Internal variables (always realtime)
    Private BmpW As Integer
    Private BmpH As Integer

    Private BackColor As Color = Color.FromArgb(250, 250, 250)


#End Region

#Region " Resize Picture Size "
    ''' <summary>
    ''' Scales offsets and zoom by the geometric mean of the width and height ratios, e.g. 800x600
    ''' growing to 1600x600 gives s = sqrt(2*1) ≈ 1.414, so 10 px/mm becomes about 14.1. The ratios
    ''' must be taken before DrawImage, because its InitImage call overwrites BmpW and BmpH with the
    ''' new size.
    ''' </summary>
    Friend Sub ResizeDimensions(ByVal pbox As PictureBox)
        If pbox.ClientSize.Width < 1 Or pbox.ClientSize.Height < 1 Then Exit Sub
        Dim sx, sy, s As Double
        ' Set ZOOM and O coordinates
        If BmpW < 1 Or BmpH < 1 Then InitImage(pbox)
        sx = pbox.ClientSize.Width / BmpW
        sy = pbox.ClientSize.Height / BmpH
        s = Math.Sqrt(sx * sy)
        StartX = CInt(StartX * s)
        StartY = CInt(StartY * s)
        PixelPerMM = CSng(PixelPerMM * s)
        ' draw after resize
        DrawImage(pbox)
        pbox.Refresh()
    End Sub
    ''' <summary>
    ''' Fits the sewing area at 90% of the tighter scale, which needs an area of nonzero width and
    ''' height. Example: an 800x600 bitmap and an area of 0..200 by 0..100 mm give sx = 4, sy = 6,
    ''' PixelPerMM = 3.6, w = 720, h = 360, StartX = -40, StartY = -120, so the area spans pixels
    ''' 40..760 across and 120..480 down. The margins come from the area's size alone, so 0 mm sits
    ''' at the left and bottom margin.
    ''' </summary>
    Friend Sub ResetDimensions()
        Dim sx, sy, w, h As Double
        ' Calculate zoom to fit screen
        sx = BmpW / (SewingAreaMaxX - SewingAreaMinX)
        sy = BmpH / (SewingAreaMaxY - SewingAreaMinY)
        If sx < sy Then
            PixelPerMM = CSng(sx * 0.9)
        Else
            PixelPerMM = CSng(sy * 0.9)
        End If
        ' Set the zero coordinates to more or less centered (so bounce the -Y coordinate)
        w = PixelPerMM * (SewingAreaMaxX - SewingAreaMinX)
        h = PixelPerMM * (SewingAreaMaxY - SewingAreaMinY)
        StartX = CInt(-(BmpW - w) / 2)
        StartY = CInt(-(BmpH - h) / 2)
        InitDrawingParams()
    End Sub

#End Region

#Region " Change Zoom "
    ''' <summary>
    ''' Zooms by 1 + delta around the cursor: the millimetre point under the mouse is read first,
    ''' then the offsets are solved so that MMtoPixelX(xmm) = xmm * PixelPerMM - StartX = mousex,
    ''' and likewise in Y. Example: delta 0.1 at 10 px/mm gives 11. The result is clamped to 2..100.
    ''' </summary>
    Friend Sub ChangeZoom(ByVal delta As Single, ByVal mousex As Integer, ByVal mousey As Integer)
        Dim xmm As Single = PixelXtoMM(mousex)
        Dim ymm As Single = PixelYtoMM(mousey)
        PixelPerMM = PixelPerMM * (1 + delta)
        If PixelPerMM > 100 Then PixelPerMM = 100
        If PixelPerMM < 2 Then PixelPerMM = 2
        Dim xp As Single = MMtoPixelX(xmm)
        Dim yp As Single = MMtoPixelY(ymm)
        StartX = xmm * PixelPerMM - mousex
        StartY = PixelPerMM * ymm - BmpH + mousey
        InitDrawingParams()
        UpdateImage = True
    End Sub

#End Region

#Region " PixelMM conversions"
    ''' <summary>
    ''' Each pair is exactly inverse. Example: 10 px/mm and StartX -50 put 0 mm at pixel 50, so
    ''' pixel 150 maps to 10 mm and back.
    ''' </summary>
    Friend Function PixelXtoMM(ByVal x As Single) As Single
        Return (x + StartX) / PixelPerMM
    End Function
    ''' <summary>
    ''' Y is flipped: pixel BmpH + StartY is 0 mm, and millimetres grow as pixel y decreases.
    ''' </summary>
    Friend Function PixelYtoMM(ByVal y As Single) As Single
        Return (BmpH + StartY - y) / PixelPerMM
    End Function
    Friend Function MMtoPixelX(ByVal mm As Single) As Single
        Return mm * PixelPerMM - StartX
    End Function
    Friend Function MMtoPixelY(ByVal mm As Single) As Single
        Return BmpH - PixelPerMM * mm + StartY
    End Function
#End Region

#Region " Init Drawing "
    Friend Sub InitDrawing()
        SelectedIndex = -1
        DataArray1.Flush()
        SW1.Reset()
        SW1.Start()
    End Sub
    Friend Sub InitDrawingParams()
        ' The old pens and brushes are released first, so repeated zooms do not pile up GDI handles.
        If StartPen IsNot Nothing Then
            StartPen.Dispose() : StartBrush.Dispose() : WirePen.Dispose() : WireBrush.Dispose()
            NeedlePen.Dispose() : NeedleBrush.Dispose() : SelectionPen.Dispose() : SelectionBrush.Dispose()
        End If
        ' The start pen is four times the wire width; e.g. WireDiam 0.2 at 10 px/mm gives a 2 px
        ' wire pen and an 8 px start pen.
        StartPen = New Pen(StartColor, 4 * WireDiam * PixelPerMM)
        StartBrush = New SolidBrush(StartColor)
        WirePen = New Pen(WireColor, WireDiam * PixelPerMM)
        WireBrush = New SolidBrush(WireColor)
        NeedlePen = New Pen(NeedleColor, WireDiam * PixelPerMM)
        NeedleBrush = New SolidBrush(NeedleColor)
        SelectionPen = New Pen(SelectionColor, WireDiam * PixelPerMM)
        SelectionBrush = New SolidBrush(SelectionColor)
    End Sub
#End Region

#Region " Draw Image "

    ''' <summary>
    ''' Rebuilds the bitmap only when the client size changed and is nonzero. The new bitmap is
    ''' attached to Form1.Pbox1, and pbox only supplies the size.
    ''' </summary>
    Friend Sub InitImage(ByVal pbox As PictureBox)
        If pbox.ClientSize.Width = BmpW And _
            pbox.ClientSize.Height = BmpH Then Exit Sub
        If pbox.ClientSize.Width < 1 Or pbox.ClientSize.Height < 1 Then Exit Sub
        BmpW = pbox.ClientSize.Width
        BmpH = pbox.ClientSize.Height
        ' The previous bitmap and its graphics are released once the picture shows the new one.
        Dim OldBMP As Bitmap = BMP, OldGFX As Graphics = GFX
        BMP = New Bitmap(BmpW, BmpH)
        Form1.Pbox1.Image = BMP
        GFX = Graphics.FromImage(Form1.Pbox1.Image)
        If OldGFX IsNot Nothing Then OldGFX.Dispose() : OldBMP.Dispose()
        GFX.SmoothingMode = SmoothingMode.AntiAlias
        GFX.Clear(BackColor)
    End Sub

    ''' <summary>
    ''' Up means within 90 degrees of zero, e.g. 45 or 300; exactly 90 and 270 count as down, like
    ''' 180.
    ''' </summary>
    Friend Function IsNeedleUp(ByVal Zangle As Single) As Boolean
        If Zangle < StopAngle Or Zangle > StartAngle Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The visible millimetre range is widened with Floor and Ceiling so partial millimetres at the
    ''' edges still get lines; because of the flip, the bottom pixel row gives the lowest Y.
    ''' </summary>
    Friend Sub DrawScale()
        Dim x, y As Single, ix, iy As Integer
        Dim ix1 As Integer = CInt(Floor(PixelXtoMM(0)))
        Dim iy1 As Integer = CInt(Floor(PixelYtoMM(BmpH)))
        Dim ix2 As Integer = CInt(Ceiling(PixelXtoMM(BmpW)))
        Dim iy2 As Integer = CInt(Ceiling(PixelYtoMM(0)))
        ' Draw the grid of milimeters
        For ix = ix1 To ix2
            x = MMtoPixelX(ix)
            ' Density follows the zoom: every 10 mm always, lighter below 3 px/mm; every 5 mm
            ' above 3 px/mm; every millimetre above 6 px/mm. At 4 px/mm only multiples of 5 are
            ' drawn. VB Mod keeps the sign, so negative multiples such as -10 match too.
            If ix Mod 10 = 0 Then
                If PixelPerMM < 3 Then
                    GFX.DrawLine(PenScale5, x, 0, x, BmpH)
                Else
                    GFX.DrawLine(PenScale10, x, 0, x, BmpH)
                End If
            ElseIf ix Mod 5 = 0 And PixelPerMM > 3 Then
                GFX.DrawLine(PenScale5, x, 0, x, BmpH)
            ElseIf PixelPerMM > 6 Then
                GFX.DrawLine(PenScale1, x, 0, x, BmpH)
            End If
        Next

        For iy = iy1 To iy2
            y = MMtoPixelY(iy)
            If iy Mod 10 = 0 Then
                If PixelPerMM < 3 Then
                    GFX.DrawLine(PenScale5, 0, y, BmpW, y)
                Else
                    GFX.DrawLine(PenScale10, 0, y, BmpW, y)
                End If
            ElseIf iy Mod 5 = 0 And PixelPerMM > 3 Then
                GFX.DrawLine(PenScale5, 0, y, BmpW, y)
            ElseIf PixelPerMM > 6 Then
                GFX.DrawLine(PenScale1, 0, y, BmpW, y)
            End If
        Next

        ' Draw sewing area
        Dim ymax As Integer = CInt(MMtoPixelY(SewingAreaMaxY))
        Dim ymin As Integer = CInt(MMtoPixelY(SewingAreaMinY))
        Dim xmax As Integer = CInt(MMtoPixelX(SewingAreaMaxX))
        Dim xmin As Integer = CInt(MMtoPixelX(SewingAreaMinX))
        ' ymax is the top edge because Y is flipped, so ymin - ymax is the positive height.
        GFX.DrawRectangle(PenSewingArea, xmin, ymax, xmax - xmin, ymin - ymax)


        ' Write the grid of milimeters
        If FlagScaleText Then
            ' Labels appear only from 3 px/mm up and only for multiples of 10 inside the sewing
            ' area. X labels sit 18 px above the bottom, and Y labels sit 2 px from the left, just
            ' above their line.
            If PixelPerMM >= 3 Then
                For ix = ix1 To ix2
                    x = MMtoPixelX(ix)
                    If ix Mod 10 = 0 Then
                        If ix >= SewingAreaMinX And ix <= SewingAreaMaxX Then
                            GFX.DrawString(ix.ToString, TextFont, TextBrush, x, BmpH - 18)
                        End If
                    End If
                Next
                For iy = iy1 To iy2
                    y = MMtoPixelY(iy)
                    If iy Mod 10 = 0 Then
                        If iy >= SewingAreaMinY And iy <= SewingAreaMaxY Then
                            GFX.DrawString(iy.ToString, TextFont, TextBrush, 2, y - 16)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resizes if needed, clears, draws the scale and then replays every stored sample in order,
    ''' each mark relating a sample to the one before it.
    ''' </summary>
    Friend Sub DrawImage(ByVal pbox As PictureBox)
        If GFX Is Nothing Then Exit Sub
        ' Clear and init image
        InitImage(pbox)
        GFX.Clear(BackColor)
        ' Draw scale
        DrawScale()
        Dim X1, Y1, Zangle1 As Single
        Dim T1 As Long
        ' Draw the graph
        Dim x, y, Z, z_actual As Single
        Dim t As Long
        Dim Sample, Sample_actual, Sample_previous As DataArray.DataSample
        ' The start circle is twice the needle dot, and each radius centres its ellipse on the
        ' sample point.
        Dim diam As Single = NeedleDiam * 2 * PixelPerMM
        Dim xr As Single = diam / 2
        Dim diamw As Single = WireDiam * PixelPerMM
        Dim xrw As Single = diamw / 2
        Dim diamn As Single = NeedleDiam * PixelPerMM
        Dim xrn As Single = diamn / 2

        ' -99999 marks that there is no previous point yet, so the first sample only seeds X1, Y1
        ' and T1.
        X1 = -99999
        Y1 = -99999
        T1 = 0
        For i As Integer = 0 To DataArray1.GetNumEntries - 1
            Sample = DataArray1.GetElement(i)
            x = Sample.x
            y = Sample.y
            Z = Sample.z
            t = Sample.t

            ' Draw the start circle and a wire piece
            x = MMtoPixelX(x)
            y = MMtoPixelY(y)
            ' The fractional part of Z is one needle turn, e.g. Z = 3.25 gives 90 degrees. A
            ' negative Z gives a negative angle, which IsNeedleUp treats as up.
            Zangle1 = 360 * (Z Mod 1)

            If X1 > -99999 Then
                ' A gap over 30 in t starts a new stroke, so its first point gets the start circle
                ' rather than a line from the previous stroke.
                If t - T1 > 30 Then ' there is more than 30 mS from the previous sample
                    ' draw the start circle
                    GFX.FillEllipse(StartBrush, x - xr, y - xr, diam, diam)
                Else
                    ' draw a piece of wire
                    If IsNeedleUp(Zangle1) Then
                        If FlagTrueXYZ Then
                            GFX.FillEllipse(WireBrush, x - xrw, y - xrw, diamw, diamw)
                        Else
                            GFX.DrawLine(WirePen, X1, Y1, x, y)
                        End If
                    Else
                        ' draw the needle
                        GFX.FillEllipse(NeedleBrush, x - xrn, y - xrn, diamn, diamn)
                    End If
                End If
            End If

            ' store the previous data
            X1 = x
            Y1 = y
            T1 = t
        Next

        ' The selected sample is redrawn on top in the selection colour, or in grey when the
        ' needle is down, without the gap rule. For index 0, GetElement clamps -1 to 0, so the
        ' segment has zero length.
        If SelectedIndex >= 0 Then
            Sample_actual = DataArray1.GetElement(SelectedIndex)
            x = MMtoPixelX(Sample_actual.x)
            y = MMtoPixelY(Sample_actual.y)
            z_actual = 360 * (Sample_actual.z Mod 1)

            Sample_previous = DataArray1.GetElement(SelectedIndex - 1)
            X1 = MMtoPixelX(Sample_previous.x)
            Y1 = MMtoPixelY(Sample_previous.y)

            ' draw a piece of wire
            If IsNeedleUp(z_actual) Then
                If FlagTrueXYZ Then
                    GFX.FillEllipse(SelectionBrush, x - xrw, y - xrw, diamw, diamw)
                Else
                    GFX.DrawLine(SelectionPen, X1, Y1, x, y)
                End If
            Else
                ' draw the needle
                GFX.FillEllipse(Brushes.Gray, x - xrn, y - xrn, diamn, diamn)
            End If


        End If
    End Sub
#End Region

End Module
