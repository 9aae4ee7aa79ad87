Imports System.Globalization

Friend Module Setup

    ''' <summary>
    ''' What the program's start sets up before Form1 is made.
    ''' </summary>
    Friend Sub BeforeStart()
        QuavoLor.Module_SaveLoad.GCI = CultureInfo.InvariantCulture
    End Sub

End Module
