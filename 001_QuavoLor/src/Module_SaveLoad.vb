' Supplies startup helpers for the main form: title and version text, keeping the window on the
' visible screens, and saving and restoring settings in a text file of Name=value lines. Save_INI
' writes the form geometry and the contents of Form1's input controls. Load_INI reads them back
' line by line into the same controls, then calls LimitFormPosition so that a restored position
' cannot leave the window off screen. Window geometry is written and read only when the default
' file name is used.
Imports System.Globalization
Imports QuavoLor.Utils
Imports System.IO
Imports System.Reflection
Imports System.Drawing.Drawing2D

Module Module_SaveLoad
    Friend EventsAreEnabled As Boolean
    ''' <summary>
    ''' Culture used by the Double TabString overload to format numbers written to the file.
    ''' </summary>
    Friend GCI As CultureInfo
    ''' <summary>
    ''' Union of the working areas of all screens, built by GetMaxScreenBounds. It is never reset,
    ''' so each call can only grow it.
    ''' </summary>
    Private SB As Rectangle

    ' ========================================================================================================
    '   APP - APP - APP - APP - APP - APP - APP - APP - APP - APP - APP - APP - APP - APP - APP - APP - APP 
    ' ========================================================================================================

    ' Die Applicationsname and Version via "replace"
    Friend Function AppTitleAndVersion(Optional ByVal RemovePribevelPrefix As Boolean = False) As String
        ' The title comes from the executable file name, so renaming the file changes it; e.g.
        ' "My_App.exe" becomes "My App".
        Dim s As String = System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath)
        Dim t As String = Replace(s, "_", " ")
        If RemovePribevelPrefix Then
            t = Replace(t, "Pribevel ", "")
        End If
        Return t & " - V" & GetVersionString()
    End Function

    ' Die Version via "Application.Info.Version" abholen
    Friend Function GetVersionString() As String
        Dim s As String() = Split(My.Application.Info.Version.ToString, ".")
        Dim t As String = s(0) & "." & s(1)
        If s(2) <> "0" Then
            t &= "." & s(2)
            If s(3) <> "0" Then t &= "." & s(3)
        End If
        Return t
    End Function

    ' ========================================================================================================
    '   BOUNDS - BOUNDS - BOUNDS - BOUNDS - BOUNDS - BOUNDS - BOUNDS - BOUNDS - BOUNDS - BOUNDS - BOUNDS - 
    ' ========================================================================================================
    Friend Sub LimitFormPosition(ByVal f As Form)
        If f.WindowState <> FormWindowState.Normal Then Exit Sub
        GetMaxScreenBounds()
        EnsureFormVisible(f)
    End Sub

    Private Sub GetMaxScreenBounds()
        For Each s As Screen In Screen.AllScreens
            SB = Rectangle.Union(SB, s.WorkingArea)
        Next
    End Sub

    Private Sub EnsureFormVisible(ByVal frm As Form)
        With frm
            ' Size is clamped to the screen union first, so the position limits below use the
            ' final width.
            .Width = Math.Min(.Width, SB.Width)
            .Height = Math.Min(.Height, SB.Height)

            .Width = Math.Max(.Width, 32)
            .Height = Math.Max(.Height, 24)

            ' Left and Top are capped so that at least 50 pixels of width and 100 of height stay
            ' inside the right and bottom edges. They are then floored so that 150 pixels stay
            ' inside the left edge and the top never goes above the screens. E.g. with SB spanning
            ' 0 to 1920 and a width of 800, a Left of -1000 becomes 150 - 800 = -650.
            .Left = Math.Min(.Left, SB.Right - 50)
            .Top = Math.Min(.Top, SB.Bottom - 100)

            .Left = Math.Max(.Left, SB.Left + 150 - .Width)
            .Top = Math.Max(.Top, SB.Top)
        End With
    End Sub

    ''' <summary>
    ''' RestoreBounds gives the normal-state place and size of a maximized or minimized form, so
    ''' saving never stores the maximized size as the normal one.
    ''' </summary>
    Friend Function GetFormRectangle(ByVal frm As Form) As Rectangle
        If frm.WindowState = FormWindowState.Normal Then
            Return frm.Bounds
        End If
        Return frm.RestoreBounds
    End Function


    ' ========================================================================================================
    '   INI - INI - INI - INI - INI - INI - INI - INI - INI - INI - INI - INI - INI - INI - INI - INI - INI 
    ' ========================================================================================================

    Private Function TabString(ByVal Name As String, Optional ByVal Value As Double = Double.NaN, Optional ByVal fmt As String = "") As String
        ' Pads with spaces so values line up after the equals sign: "Margin" (6 letters) gets 22 -
        ' 6 = 16 spaces, and names of 22 letters or more get none. With the default NaN value only
        ' the name is returned, which the header lines use.
        Dim TabsNum As Integer = Math.Max(0, 22 - Name.Length)
        If Double.IsNaN(Value) Then Return Name
        Return Name & "=" & StrDup(TabsNum, " ") & Value.ToString(fmt, GCI)
    End Function

    Private Function TabString(ByVal Name As String, ByVal Value As Boolean) As String
        Dim TabsNum As Integer = Math.Max(0, 22 - Name.Length)
        Return Name & "=" & StrDup(TabsNum, " ") & Value.ToString
    End Function

    Private Function TabString(ByVal Name As String, ByVal Value As String) As String
        Dim TabsNum As Integer = Math.Max(0, 22 - Name.Length)
        Return Name & "=" & StrDup(TabsNum, " ") & Value
    End Function
    ''' <summary>
    ''' Val reads only a dot as the decimal separator, so a comma written under a comma-decimal
    ''' culture is turned into a dot first.
    ''' </summary>
    Private Function Val_Single(ByVal l As String) As Single
        Return Val(l.Replace(",", "."))
    End Function
    Private Function Val_Double(ByVal l As String) As Double
        Return Val(l.Replace(",", "."))
    End Function
    Private Function Val_Int(ByVal l As String) As Integer
        Return Val(l)
    End Function

    ''' <summary>
    ''' Splits a line at its first equals sign, returns the trimmed name and leaves the trimmed
    ''' value in s through ByRef. A line without an equals sign becomes all name with an empty
    ''' value. A separator line of equals signs gives an empty name, which matches no setting.
    ''' </summary>
    Private Function ExtractParamName(ByRef s As String) As String
        Dim i As Integer = InStr(s, "=")
        Dim ret As String
        If i > 0 Then
            ret = Trim(Left(s, i - 1))
            s = Trim(Mid(s, i + 1))
        Else
            ret = Trim(s)
            s = ""
        End If
        Return ret
    End Function

    Private Function AssemblyName() As String
        Return Assembly.GetExecutingAssembly.GetName.Name
    End Function


    ' Save INI file
    Friend Sub Save_INI(Optional ByVal iniFileName As String = "")
        Dim f As StreamWriter
        Dim firstCall As Boolean = False
        ' Only the default file gets a full save. A call with an explicit name writes just the
        ' control values, and Load_INI likewise ignores geometry lines for such files.
        If iniFileName = "" Then iniFileName = Application.StartupPath & "\" & AssemblyName() & "_INI.txt" : firstCall = True
        f = Nothing
        Try
            f = File.CreateText(iniFileName)
            If firstCall Then
                f.WriteLine("")
                f.WriteLine("===========================================")
                f.WriteLine(" Program Params")
                f.WriteLine("===========================================")
                Dim B As Rectangle = GetFormRectangle(Form1)
                f.WriteLine(TabString("Form1_Top", B.Top))
                f.WriteLine(TabString("Form1_Left", B.Left))
                f.WriteLine(TabString("Form1_Width", B.Width))
                f.WriteLine(TabString("Form1_Height", B.Height))
                ' WindowState goes through the Double overload, so it is stored as its number and
                ' read back with Val_Int. A minimized window is saved as normal, so the next start
                ' shows it.
                f.WriteLine(TabString("Form1_WindowState", If(Form1.WindowState = FormWindowState.Minimized, FormWindowState.Normal, Form1.WindowState)))
                f.WriteLine(TabString(""))
                f.WriteLine("===========================================")
                f.WriteLine(TabString(" Vectorization and GCode"))
                f.WriteLine("===========================================")
            End If
            f.WriteLine(TabString("GroupBox1_Height", Form1.GroupBox1.Height))
            f.WriteLine(TabString("GroupBox2_Height", Form1.GroupBox2.Height))
            f.WriteLine(TabString("GroupBox3_Height", Form1.GroupBox3.Height))
            f.WriteLine(TabString("CodeType", Form1.cmb_CodeType.SelectedIndex))
            f.WriteLine(TabString("Margin", Form1.txt_Margin.Text))
            f.WriteLine(TabString("Version", Form1.txt_Version.Text))
            f.WriteLine(TabString("ErrorCorrection", Form1.txt_ErrorCorrection.Text))
            ' Line feeds are stored as "%M" so that the whole text fits on one line; Load_INI
            ' turns them back.
            f.WriteLine(TabString("Text", Form1.rtb_Text.Text.Replace(vbLf, "%M")))
            f.WriteLine(TabString("VerticalSize", Form1.txt_VerticalSize.Text))
            f.WriteLine(TabString("Resolution", Form1.txt_Resolution.Text))
        Catch
        End Try
        ' Close runs in its own Try because f is still Nothing if CreateText failed. Closing also
        ' flushes whatever was written before an error.
        Try : f.Close() : Catch : End Try
    End Sub

    ' Load INI file
    Friend Sub Load_INI(Optional ByVal iniFileName As String = "")
        ' A failing statement is skipped and the next one runs, so a bad value affects only its
        ' own setting.
        On Error Resume Next
        Dim s As String, lcmd As String
        Dim firstCall As Boolean = False
        If iniFileName = "" Then iniFileName = Application.StartupPath & "\" & AssemblyName() & "_INI.txt" : firstCall = True
        If My.Computer.FileSystem.FileExists(iniFileName) Then
            Dim f As StreamReader = File.OpenText(iniFileName)
            While (Not f.EndOfStream)
                s = f.ReadLine
                lcmd = ExtractParamName(s)
                ' Names not listed here, including header and blank lines, are ignored, and the
                ' order of lines in the file does not matter.
                Select Case lcmd
                    Case "Form1_Top" : If firstCall Then Form1.Top = Val_Int(s)
                    Case "Form1_Left" : If firstCall Then Form1.Left = Val_Int(s)
                    Case "Form1_Width" : If firstCall Then Form1.Width = Val_Int(s)
                    Case "Form1_Height" : If firstCall Then Form1.Height = Val_Int(s)
                    Case "Form1_WindowState" : If firstCall Then Form1.WindowState = Val_Int(s)
                    Case "GroupBox1_Height" : Form1.GroupBox1.Height = Val_Int(s)
                    Case "GroupBox2_Height" : Form1.GroupBox2.Height = Val_Int(s)
                    Case "GroupBox3_Height" : Form1.GroupBox3.Height = Val_Int(s)
                    Case "CodeType" : Combo_SetIndex(Form1.cmb_CodeType, Val_Int(s))
                    Case "Margin" : Form1.txt_Margin.Text = s
                    Case "Version" : Form1.txt_Version.Text = s
                    Case "ErrorCorrection" : Form1.txt_ErrorCorrection.Text = s
                    Case "Text" : Form1.rtb_Text.Text = s.Replace("%M", vbLf)
                    Case "VerticalSize" : Form1.txt_VerticalSize.Text = s
                    Case "Resolution" : Form1.txt_Resolution.Text = s
                End Select
            End While
            f.Close()
        End If
        ' Runs even when no file exists. It pulls the form back inside the current screens, e.g.
        ' when the saved position lay on a monitor that is no longer attached.
        LimitFormPosition(Form1)
    End Sub
End Module
