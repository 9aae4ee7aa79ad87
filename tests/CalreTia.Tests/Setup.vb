Imports System.Globalization
Imports System.Reflection

Friend Module Setup

    ''' <summary>
    ''' What the program's start sets up before Form1 is made.
    ''' </summary>
    Friend Sub BeforeStart()
        CalreTia.Module_SaveLoad.GCI = CultureInfo.InvariantCulture
        ' A new process starts with no picture: the new form gets its own.
        GetType(CalreTia.DrawBitmap).GetField("BmpW", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, 0)
    End Sub

End Module
