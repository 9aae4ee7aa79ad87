Imports System.Drawing.Imaging
Imports System.IO
Imports CalreTia

''' <summary>
''' SaveImage is called on its own here, so no form is needed.
''' </summary>
Public Class SaveImageTests

    <Fact>
    Public Sub SaveImage_WritesUnderTheGivenNameAndExtension_JpegWithTheGivenQuality()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "CalreTiaImages")
        Directory.CreateDirectory(Folder)
        Dim Picture As New Bitmap(64, 64)
        For i As Integer = 0 To 63
            ' A diagonal of varied colours gives JPEG something to compress, so the file size
            ' follows the quality setting.
            Picture.SetPixel(i, (i * 7) Mod 64, Color.FromArgb(i * 4, 255 - i * 4, (i * 37) Mod 256))
        Next
        Dim Name As String = Path.Combine(Folder, "Seam.png")

        ' The name ends in .png, but the format decides the extension: the file is written as
        ' Seam.jpg, whatever the case of "JPG".
        SaveImage(Picture, Name, "JPG", 95)
        Dim Best As Long = New FileInfo(Path.Combine(Folder, "Seam.jpg")).Length
        SaveImage(Picture, Name, "jpg", 5)
        Using Saved As Image = Image.FromFile(Path.Combine(Folder, "Seam.jpg"))
            Assert.Equal(ImageFormat.Jpeg.Guid, Saved.RawFormat.Guid)
        End Using
        ' Quality 5 must give a smaller file than quality 95.
        Assert.True(New FileInfo(Path.Combine(Folder, "Seam.jpg")).Length < Best)

        ' With the png format the name is kept as given.
        SaveImage(Picture, Name, "png", 0)
        Using Saved As Image = Image.FromFile(Name)
            Assert.Equal(ImageFormat.Png.Guid, Saved.RawFormat.Guid)
        End Using
    End Sub

End Class
