' Saves and restores the window geometry and the program settings as a text file of "Name= value"
' lines, and holds small helpers for the title, the version text, form placement and image files.
' Save_INI and Load_INI use the same key names: loading reads each line, splits it at the first
' "=" with ExtractParamName and assigns the value by key, so line order, blank lines and section
' banners don't matter. Called without a file name, both use the default file beside the
' executable and also handle Form1's position, size and state; given a name, they handle the
' settings only. Every load ends with LimitFormPosition, which keeps Form1 on the screens.
Option Explicit On
Imports System.IO
Imports System.Globalization
Imports System.Drawing.Imaging

Module Module_SaveLoad

    ''' <summary>
    ''' Culture passed to every number formatting call here and in SewInfo.
    ''' </summary>
    Friend GCI As CultureInfo
    Friend EventsAreEnabled As Boolean
    ''' <summary>
    ''' Union of the working areas of all screens, built by GetMaxScreenBounds and read by
    ''' EnsureFormVisible; it is not reset between calls, so each call adds to the previous union.
    ''' </summary>
    Dim SB As Rectangle

#Region "Version String"

    ''' <summary>
    ''' The title comes from the executable's file name with underscores turned into spaces, e.g.
    ''' "My_Tool" gives "My Tool - V1.2".
    ''' </summary>
    Friend Function AppTitleAndVersion(Optional RemoveThereminoPrefix As Boolean = False) As String
        Dim Nome As String = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
        Dim s As String = Replace(Nome, "_", " ")
        If RemoveThereminoPrefix Then s = Replace(s, "Theremino ", "")
        Return s & " - V" & GetVersionString()
    End Function

    Friend Function GetVersionString() As String
        Dim Parts() As String = Split(My.Application.Info.Version.ToString, ".")
        GetVersionString = Parts(0) & "." & Parts(1)
        If Parts(2) <> "0" Then
            GetVersionString = GetVersionString & "." & Parts(2)
            If Parts(3) <> "0" Then GetVersionString = GetVersionString & "." & Parts(3)
        End If
    End Function

#End Region

#Region "Keep Form visible"

    Friend Sub LimitFormPosition(ByVal f As System.Windows.Forms.Form)
        ' A maximized or minimized form keeps the bounds the system gave it.
        If f.WindowState <> FormWindowState.Normal Then Exit Sub
        GetMaxScreenBounds()
        EnsureFormVisible(f)
    End Sub
    Private Sub GetMaxScreenBounds()
        For Each ss As Screen In Screen.AllScreens
            SB = Rectangle.Union(SB, ss.WorkingArea)
        Next
    End Sub
    ''' <summary>
    ''' Size is clamped first to the screen union and then to at least 32 x 24. Position is clamped
    ''' next, so that at least 50 px show at the right edge, 100 px at the bottom and 100 px at the
    ''' left, and the top goes at most 10 px above the area. Example: with an area of 0,0,1920,1080,
    ''' an 800 px wide form at Left = -900 moves to Max(-900, 100 - 800) = -700.
    ''' </summary>
    Private Sub EnsureFormVisible(ByVal frm As System.Windows.Forms.Form)
        With frm
            .Width = Math.Min(.Width, SB.Width)
            .Height = Math.Min(.Height, SB.Height)
            .Width = Math.Max(.Width, 32)
            .Height = Math.Max(.Height, 24)
            .Left = Math.Min(.Left, SB.Right - 50)
            .Top = Math.Min(.Top, SB.Bottom - 100)
            .Left = Math.Max(.Left, SB.Left + 100 - .Width)
            .Top = Math.Max(.Top, SB.Top - 10)
        End With
    End Sub
    ''' <summary>
    ''' RestoreBounds is used for a maximized or minimized form, so the saved size is the normal one
    ''' and not the full screen or the taskbar icon.
    ''' </summary>
    Public Function GetFormRectangle(ByVal frm As System.Windows.Forms.Form) As Rectangle
        If frm.WindowState = FormWindowState.Normal Then
            GetFormRectangle = frm.Bounds
        Else
            GetFormRectangle = frm.RestoreBounds
        End If
    End Function

#End Region

#Region "Tab String"

    ''' <summary>
    ''' Padding after "=" lines values up at column 23 for names of up to 22 characters: "StartX"
    ''' gets 16 spaces. With the default NaN only the name is returned, so TabString("") writes a
    ''' blank line. Integers passed here go through the Double overload and print in general format.
    ''' </summary>
    Private Function TabString(ByVal Name As String, Optional ByVal Value As Double = Double.NaN, Optional ByVal fmt As String = "") As String
        Dim ExtraTab As Integer = Math.Max(0, 22 - Name.Length)
        If Double.IsNaN(Value) Then Return Name
        Return Name & "=" & StrDup(ExtraTab, " ") & Value.ToString(fmt, GCI)
    End Function
    ''' <summary>
    ''' Writes "True" or "False", which Load_INI compares against "True".
    ''' </summary>
    Private Function TabString(ByVal Name As String, ByVal Value As Boolean) As String
        Dim ExtraTab As Integer = Math.Max(0, 22 - Name.Length)
        Return Name & "=" & StrDup(ExtraTab, " ") & Value.ToString
    End Function
    Private Function TabString(ByVal Name As String, ByVal Value As String) As String
        Dim ExtraTab As Integer = Math.Max(0, 22 - Name.Length)
        Return Name & "=" & StrDup(ExtraTab, " ") & Value
    End Function

#End Region

#Region "Val"

    ''' <summary>
    ''' Val only reads a dot as the decimal sign and stops at the first character it can't parse, so
    ''' the comma is swapped first: "0,5" gives 0.5 instead of 0.
    ''' </summary>
    Private Function Val_Single(ByVal l As String) As Single
        Val_Single = Val(l.Replace(",", "."))
    End Function
    Private Function Val_Double(ByVal l As String) As Double
        Val_Double = Val(l.Replace(",", "."))
    End Function
    ''' <summary>
    ''' No comma swap here; the Double from Val is rounded when converted, so "12.7" gives 13.
    ''' </summary>
    Private Function Val_Int(ByVal l As String) As Integer
        Val_Int = Val(l)
    End Function
    ''' <summary>
    ''' The line is split at its first "=": the trimmed name is returned and s keeps the trimmed
    ''' value, so "StartX=   12.5" gives "StartX" and leaves "12.5". A banner line of "=" signs
    ''' yields an empty name, which no key matches. A line with no "=" becomes the name, and s is
    ''' left empty.
    ''' </summary>
    Private Function ExtractParamName(ByRef s As String) As String
        Dim x As Integer = InStr(s, "=")
        If x > 0 Then
            ExtractParamName = Trim(Left(s, x - 1))
            s = Trim(Mid(s, x + 1))
        Else : ExtractParamName = Trim(s)
            s = ""
        End If
    End Function

#End Region

#Region "Save Load INI"

    Private Function AssemblyName() As String
        Return System.Reflection.Assembly.GetExecutingAssembly.GetName.Name
    End Function

    Friend Sub Save_INI(Optional ByVal iniFileName As String = "")
        Dim DoMain As Boolean = False
        ' The default file is the executable's folder plus the assembly name plus "_INI.txt", and
        ' only this default path sets DoMain.
        If iniFileName = "" Then iniFileName = Application.StartupPath & "\" & AssemblyName() & "_INI.txt" : DoMain = True
        Dim SW As StreamWriter = Nothing

        Dim rect As Rectangle


        Try
            ' CreateText replaces any existing file, so every save writes the full list again.
            SW = File.CreateText(iniFileName)


            If DoMain Then
                SW.WriteLine("")

                SW.WriteLine("===========================================")
                SW.WriteLine(" Program Params")
                SW.WriteLine("===========================================")
                rect = GetFormRectangle(Form1)
                SW.WriteLine(TabString("Form1_Top", rect.Top))
                SW.WriteLine(TabString("Form1_Left", rect.Left))
                SW.WriteLine(TabString("Form1_Width", rect.Width))
                SW.WriteLine(TabString("Form1_Height", rect.Height))
                ' A minimized window is saved as normal, so the next start shows it.
                SW.WriteLine(TabString("Form1_WindowState", If(Form1.WindowState = FormWindowState.Minimized, FormWindowState.Normal, Form1.WindowState)))

                SW.WriteLine(TabString(""))
                SW.WriteLine("===========================================")
                SW.WriteLine(TabString(" Vectorization and GCode"))
                SW.WriteLine("===========================================")
            End If

            'Hide / show Groupbox and Panels
            SW.WriteLine(TabString("GroupBox1_Height", Form1.GroupBox1.Height))
            SW.WriteLine(TabString("GroupBox2_Height", Form1.GroupBox2.Height))
            SW.WriteLine(TabString("GroupBox3_Height", Form1.GroupBox3.Height))

            'Pixel per MM and Start point
            SW.WriteLine(TabString("PixelPerMM", DrawBitmap.PixelPerMM))
            SW.WriteLine(TabString("StartX", DrawBitmap.StartX))
            SW.WriteLine(TabString("StartY", DrawBitmap.StartY))

            ' Every key written below has a matching case in Load_INI; a key added here is ignored
            ' on load until it gets one there too.
            SW.WriteLine(TabString("WireDiam", Form1.txt_WireDiam.NumericValue))
            SW.WriteLine(TabString("NeedleDiam", Form1.txt_NeedleDiam.NumericValue))
            SW.WriteLine(TabString("SewingAreaMaxY", Form1.txt_SewingAreaMaxY.NumericValueInteger))
            SW.WriteLine(TabString("SewingAreaMinY", Form1.txt_SewingAreaMinY.NumericValueInteger))
            SW.WriteLine(TabString("SewingAreaMaxX", Form1.txt_SewingAreaMaxX.NumericValueInteger))
            SW.WriteLine(TabString("SewingAreaMinX", Form1.txt_SewingAreaMinX.NumericValueInteger))


            SW.WriteLine(TabString("ScaleText", Form1.chk_ScaleText.Checked))

            'slot Reader
            SW.WriteLine(TabString("TrueXYZ", Form1.chk_TrueXYZ.Checked))
            SW.WriteLine(TabString("SlotX", Form1.txt_SlotX.NumericValueInteger))
            SW.WriteLine(TabString("SlotY", Form1.txt_SlotY.NumericValueInteger))
            SW.WriteLine(TabString("SlotZ", Form1.txt_SlotZ.NumericValueInteger))
            SW.WriteLine(TabString("SlotRestart", Form1.txt_SlotRestart.NumericValueInteger))


        Catch 'continua senza fare niente
        End Try
        ' Close has its own Try, so the writer is closed even after a failed write; if CreateText
        ' failed, SW is Nothing and the resulting error lands in the empty Catch.
        Try
            SW.Close()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' On Error Resume Next lets a line whose value can't be assigned be skipped while the rest of
    ''' the file still loads.
    ''' </summary>
    Friend Sub Load_INI(Optional ByVal iniFileName As String = "")
        On Error Resume Next
        Dim l As String
        Dim DoMain As Boolean = False

        If iniFileName = "" Then iniFileName = Application.StartupPath & "\" & AssemblyName() & "_INI.txt" : DoMain = True
        ' When the file is absent, every control keeps its current value.
        If My.Computer.FileSystem.FileExists(iniFileName) Then
            With File.OpenText(iniFileName)
                Do While Not .EndOfStream
                    l = .ReadLine
                    ' After this call l holds only the value part of the line.
                    Select Case ExtractParamName(l)
                        Case "Form1_Top" : If DoMain Then Form1.Top = Val_Int(l)
                        Case "Form1_Left" : If DoMain Then Form1.Left = Val_Int(l)
                        Case "Form1_Width" : If DoMain Then Form1.Width = Val_Int(l)
                        Case "Form1_Height" : If DoMain Then Form1.Height = Val_Int(l)
                        ' The number read back becomes the FormWindowState value written by
                        ' Save_INI.
                        Case "Form1_WindowState" : If DoMain Then Form1.WindowState = Val(l)


                        Case "GroupBox1_Height" : Form1.GroupBox1.Height = Val_Int(l)
                        Case "GroupBox2_Height" : Form1.GroupBox2.Height = Val_Int(l)
                        Case "GroupBox3_Height" : Form1.GroupBox3.Height = Val_Int(l)

                        Case "PixelPerMM" : DrawBitmap.PixelPerMM = Val_Single(l)
                        Case "StartX" : DrawBitmap.StartX = Val_Single(l)
                        Case "StartY" : DrawBitmap.StartY = Val_Single(l)

                        Case "WireDiam" : Form1.txt_WireDiam.NumericValue = Val_Double(l)
                        Case "NeedleDiam" : Form1.txt_NeedleDiam.NumericValue = Val_Double(l)
                        Case "SewingAreaMaxY" : Form1.txt_SewingAreaMaxY.NumericValueInteger = Val_Int(l)
                        Case "SewingAreaMinY" : Form1.txt_SewingAreaMinY.NumericValueInteger = Val_Int(l)
                        Case "SewingAreaMaxX" : Form1.txt_SewingAreaMaxX.NumericValueInteger = Val_Int(l)
                        Case "SewingAreaMinX" : Form1.txt_SewingAreaMinX.NumericValueInteger = Val_Int(l)


                        ' Only the exact text "True" checks the box; any other value clears it.
                        Case "ScaleText" : Form1.chk_ScaleText.Checked = (l = "True")
                        Case "TrueXYZ" : Form1.chk_TrueXYZ.Checked = (l = "True")
                        Case "SlotX" : Form1.txt_SlotX.NumericValueInteger = Val_Int(l)
                        Case "SlotY" : Form1.txt_SlotY.NumericValueInteger = Val_Int(l)
                        Case "SlotZ" : Form1.txt_SlotZ.NumericValueInteger = Val_Int(l)
                        Case "SlotRestart" : Form1.txt_SlotRestart.NumericValueInteger = Val_Int(l)

                    End Select
                Loop
                .Close()
            End With
        End If

        ' Runs after every load, even without a file, so a stored position from a screen that is
        ' gone is pulled back into view.
        LimitFormPosition(Form1)


    End Sub


#End Region

    ''' <summary>
    ''' Any extension on the name is replaced by the given one in lower case, so "a.bmp" with "PNG"
    ''' is saved as "a.png". An existing file of that name is deleted first. A failure shows a
    ''' message box instead of raising.
    ''' </summary>
    Public Sub SaveImage(ByVal img As Image, ByVal filename As String, ByVal [extension] As String, ByVal Quality As Integer)
        [extension] = LCase([extension])
        filename = RemoveExtension(filename)
        filename = filename & "." & [extension]

        If img Is Nothing Then Exit Sub
        Try
            File_Kill(filename)
            Dim myEncoder As Encoder
            Dim myImageCodecInfo As ImageCodecInfo
            Dim myEncoderParameter As EncoderParameter
            Dim myEncoderParameters As EncoderParameters
            ' Only JPEG takes the Quality value, passed as a 64-bit encoder parameter; every other
            ' format is chosen by ImageFormatFromFileExtension.
            If [extension] = "jpg" Then
                myImageCodecInfo = ImageCodecInfo.GetImageEncoders()(1)
                myEncoder = Encoder.Quality
                myEncoderParameters = New EncoderParameters(1)
                myEncoderParameter = New EncoderParameter(myEncoder, CLng(Quality))
                myEncoderParameters.Param(0) = myEncoderParameter
                img.Save(filename, myImageCodecInfo, myEncoderParameters)
            Else
                img.Save(filename, ImageFormatFromFileExtension([extension]))
            End If
        Catch ex As Exception
            MsgBox("Image save error", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Any extension not listed, such as "tif", falls back to JPEG.
    ''' </summary>
    Private Function ImageFormatFromFileExtension(ByVal [extension] As String) As ImageFormat
        Select Case LCase([extension])
            Case "jpg" : Return ImageFormat.Jpeg
            Case "png" : Return ImageFormat.Png
            Case "tiff" : Return ImageFormat.Tiff
            Case "exif" : Return ImageFormat.Exif
            Case "emf" : Return ImageFormat.Emf
            Case "wmf" : Return ImageFormat.Wmf
            Case "gif" : Return ImageFormat.Gif
            Case "bmp" : Return ImageFormat.Bmp
            Case Else : Return ImageFormat.Jpeg
        End Select
    End Function

#Region "Delete Files"

    ''' <summary>
    ''' Deletes permanently, without dialogs: Mono's DeleteFile with UI options looks for a folder.
    ''' </summary>
    Friend Sub File_Kill(ByVal filename As String)
        If My.Computer.FileSystem.FileExists(filename) Then _
            My.Computer.FileSystem.DeleteFile(filename)
    End Sub

    Friend Function RemoveExtension(ByVal str As String) As String
        On Error Resume Next
        ' On an error the function returns Nothing instead of raising.
        ' Path.Combine joins with the system's separator: the image encoders of Mono take the name
        ' as it is, and a backslash there would become part of the file name.
        RemoveExtension = IO.Path.Combine(IO.Path.GetDirectoryName(str), IO.Path.GetFileNameWithoutExtension(str))
    End Function

#End Region

End Module
