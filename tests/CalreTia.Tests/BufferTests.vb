Imports System.IO
Imports CalreTia

''' <summary>
''' The FormTest base closes the form after the test, so the next test starts a new one.
''' </summary>
Public Class BufferTests
    Inherits FormTest

    <Fact>
    Public Sub SaveBuffer_WritesXYZTPerSample_AndLoadBuffer_ReadsItBackAndDrawsIt()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "CalreTiaBuffer.csv")
        Ui(Sub(f)
               DrawBitmap.InitDrawing()
               DataArray1.AddElement(30, 40, 0.25, 1000)
               DataArray1.AddElement(31.5, 40, 0.5, 1010)
               DataArray1.AddElement(33, -2.25, 3.125, 1100)
               DataArray1.SaveBufferTo(FileName)
               ' The buffer is emptied after saving, so the counts checked below can only come
               ' from LoadBufferFrom.
               DataArray1.Flush()
           End Sub)
        ' Each coordinate is written with three decimals and at least three integer digits, with
        ' the minus sign before the padding ("-002.250"). The time is written as a whole number.
        Assert.Equal({"030.000, 040.000, 000.250, 1000", "031.500, 040.000, 000.500, 1010", "033.000, -002.250, 003.125, 1100"},
                     File.ReadAllLines(FileName))

        Ui(Sub(f)
               DataArray1.LoadBufferFrom(FileName)
               DrawBitmap.ResetDimensions()
               ' The redraw happens on the form's timer, not here, which is why the pixel check
               ' below waits.
               DrawBitmap.UpdateImage = True
           End Sub)
        Assert.Equal(3, DataArray1.GetNumEntries())
        Assert.Equal(New DataArray.DataSample(33, -2.25, 3.125, 1100), DataArray1.GetElement(2))
        ' Samples more than 30 ms after the one before start a seam: a red start circle.
        Dim X As Integer = CInt(DrawBitmap.MMtoPixelX(33)), Y As Integer = CInt(DrawBitmap.MMtoPixelY(-2.25))
        ' The third sample comes 1100 − 1010 = 90 ms after the second, more than 30 ms, so the
        ' pixel at (33, −2.25) must turn red.
        Assert.True(WaitFor(Function() Ui(Function(f) CType(f.Pbox1.Image, Bitmap).GetPixel(X, Y).ToArgb() = Color.Red.ToArgb())))
    End Sub

    <Fact>
    Public Sub DataArray_KeepsItsBufferOnAMissingFile_CountsBadLines_AndOverwritesTheLastSlotWhenFull()
        ' A buffer that holds at most 3 samples.
        Dim Buffer As New DataArray(3)
        Buffer.AddElement(1, 1, 0, 1)
        Buffer.AddElement(2, 2, 0, 2)
        ' Loading a file that does not exist leaves both samples in place.
        Buffer.LoadBufferFrom(Path.Combine(Path.GetTempPath(), "NoSuchBuffer.csv"))
        Assert.Equal(2, Buffer.GetNumEntries())

        Dim FileName As String = Path.Combine(Path.GetTempPath(), "CalreTiaBadBuffer.csv")
        File.WriteAllLines(FileName, {"5, 6, 0.5, 7", "not a sample"})
        ' The good line replaces sample 0, the bad line is skipped, and sample 1 survives from
        ' before. So loading writes from the start without clearing, and the count stays 2.
        Buffer.LoadBufferFrom(FileName)
        Assert.Equal(2, Buffer.GetNumEntries())
        Assert.Equal(New DataArray.DataSample(5, 6, 0.5, 7), Buffer.GetElement(0))
        Assert.Equal(New DataArray.DataSample(2, 2, 0, 2), Buffer.GetElement(1))

        Buffer.AddElement(3, 3, 0, 3)
        ' The buffer is already full at 3, so this fourth sample replaces the last slot instead of
        ' growing the count.
        Buffer.AddElement(4, 4, 0, 4)
        Assert.Equal(3, Buffer.GetNumEntries())
        Assert.Equal(New DataArray.DataSample(4, 4, 0, 4), Buffer.GetElement(2))

        File.WriteAllLines(FileName, {"1, 1, 0, 1", "2, 2, 0, 2", "3, 3, 0, 3"})
        Buffer.LoadBufferFrom(FileName)
        ' Loading 3 lines fills the buffer, so the next sample again lands in slot 2.
        Buffer.AddElement(5, 5, 0, 5)
        Assert.Equal(3, Buffer.GetNumEntries())
        Assert.Equal(New DataArray.DataSample(5, 5, 0, 5), Buffer.GetElement(2))
    End Sub

End Class
