Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's default Form1 with its own message loop, as the program does, and runs test
''' code on that loop's thread, where the default instance lives. Each test project names the form's
''' type AppForm and the program's My.MyProject AppMy, and holds BeforeStart.
''' </summary>
Friend Module FormHost

    Private Form As AppForm
    Private UiThread As Thread

    Friend Function Ui(Of T)(ByVal Action As Func(Of AppForm, T)) As T
        If Form Is Nothing OrElse Form.IsDisposed Then Start()
        Return CType(Form.Invoke(Action, Form), T)
    End Function

    Friend Sub Ui(ByVal Action As Action(Of AppForm))
        Ui(Function(f)
               Action(f)
               Return True
           End Function)
    End Sub

    Private Sub Start()
        BeforeStart()
        Dim Shown As New ManualResetEvent(False)
        UiThread = New Thread(Sub()
                                  Form = AppMy.Forms.Form1
                                  AddHandler Form.Shown, Sub() Shown.Set()
                                  Application.Run(Form)
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Shown.WaitOne()
        ' Lets the program's timers and threads take their first turn before a test starts.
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
