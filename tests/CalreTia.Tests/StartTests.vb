Imports System.IO
Imports CalreTia

Public Class StartTests
    Inherits FormTest

    ''' <summary>
    ''' Both files sit next to the executable, where the form reads them at start.
    ''' </summary>
    Private ReadOnly IniFile As String = Path.Combine(Application.StartupPath, "CalreTia_INI.txt")
    Private ReadOnly LastBuffer As String = Path.Combine(Application.StartupPath, "Buffers", "LastBuffer.csv")

    <Fact>
    Public Sub Start_ReadsIniAndLastBuffer_DrawsTheArea_AndClosingWritesBothBack()
        ' The form is closed so that the next Ui call starts a new one that reads these files.
        CloseForm()
        ' The comma in "0,5" and an unknown key are both in the file, and neither stops the load.
        File.WriteAllLines(IniFile, {"Form1_Width= 900", "Form1_Height= 640", "PixelPerMM= 2", "StartX= -20", "StartY= -20",
                                     "WireDiam= 0,5", "SlotX= 11", "SewingAreaMaxX= 200", "SewingAreaMaxY= 100", "Unknown= 3"})
        Directory.CreateDirectory(Path.GetDirectoryName(LastBuffer))
        File.WriteAllLines(LastBuffer, {"150.000, 080.000, 000.250, 1000", "152.000, 080.000, 000.500, 1010"})

        ' This first Ui call starts the form.
        Assert.Equal(AppTitleAndVersion(), Ui(Function(f) f.Text))
        Assert.Equal("0.5", Ui(Function(f) f.txt_WireDiam.Text))
        Assert.Equal(0.5F, DrawBitmap.WireDiam)
        Assert.Equal(11, SlotReader.SlotX)
        ' The slot reader may have added a sample after them, from what the slots hold.
        Assert.Equal(New DataArray.DataSample(152, 80, 0.5, 1010), DataArray1.GetElement(1))
        ' The sewing area's left edge, 0 mm, is drawn in its own colour.
        Dim Edge As Color = Ui(Function(f) CType(f.Pbox1.Image, Bitmap).GetPixel(CInt(DrawBitmap.MMtoPixelX(0)), CInt(DrawBitmap.MMtoPixelY(50))))
        ' At 2 px/mm, the pixel at x = 0 mm, halfway up the 100 mm area, has the edge colour.
        Assert.Equal(Color.FromArgb(150, 150, 0).ToArgb(), Edge.ToArgb())

        Ui(Sub(f) f.txt_NeedleDiam.NumericValue = 2)
        CloseForm()
        ' Each key is padded so that its value starts at column 24: "NeedleDiam=" is 11 characters
        ' plus 12 spaces.
        Assert.Contains("NeedleDiam=            2", File.ReadAllLines(IniFile))
        Assert.Contains("SlotX=                 11", File.ReadAllLines(IniFile))
        ' Only two lines are compared, because the slot reader may have added a third.
        Assert.Equal({"150.000, 080.000, 000.250, 1000", "152.000, 080.000, 000.500, 1010"}, File.ReadAllLines(LastBuffer).Take(2))
    End Sub

End Class
