Imports System.Globalization
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs CalreTia's default Form1 with its own message loop, as the program does, and runs test code
''' on that loop's thread, where the default instance lives.
''' </summary>
Friend Module FormHost

    Private Form As CalreTia.Form1
    Private UiThread As Thread

    Friend Function Ui(Of T)(ByVal Action As Func(Of CalreTia.Form1, T)) As T
        If Form Is Nothing OrElse Form.IsDisposed Then Start()
        Return CType(Form.Invoke(Action, Form), T)
    End Function

    Friend Sub Ui(ByVal Action As Action(Of CalreTia.Form1))
        Ui(Function(f)
               Action(f)
               Return True
           End Function)
    End Sub

    Private Sub Start()
        CalreTia.Module_SaveLoad.GCI = CultureInfo.InvariantCulture
        ' A new process starts with no picture: the new form gets its own.
        GetType(CalreTia.DrawBitmap).GetField("BmpW", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, 0)
        Dim Shown As New ManualResetEvent(False)
        UiThread = New Thread(Sub()
                                  Form = CalreTia.My.MyProject.Forms.Form1
                                  AddHandler Form.Shown, Sub() Shown.Set()
                                  Application.Run(Form)
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Shown.WaitOne()
        ' Lets the sampling thread take in what the slots already hold before a test starts.
        Thread.Sleep(50)
    End Sub

    Friend Sub CloseForm()
        If Form Is Nothing OrElse Form.IsDisposed Then Exit Sub
        Form.Invoke(New Action(AddressOf Form.Close))
        UiThread.Join()
    End Sub

    ''' <summary>
    ''' Calls a control's protected On… method, as Windows Forms does for a user's input.
    ''' </summary>
    Friend Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal e As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(Target, {e})
    End Sub

    ''' <summary>
    ''' Waits until the form's timers have had the time to act.
    ''' </summary>
    Friend Function WaitFor(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim SW As Stopwatch = Stopwatch.StartNew()
        Do Until Condition() OrElse SW.ElapsedMilliseconds > 2000
            Thread.Sleep(10)
        Loop
        Return Condition()
    End Function

End Module

''' <summary>
''' A test that uses the form closes it when it ends, as the user does.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForm()
    End Sub

End Class
