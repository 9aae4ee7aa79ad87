' Runs ReadSlots on a background thread of raised priority, about once per millisecond, until
' StopThreadFlag is set. While the thread runs, the Windows timer resolution is raised to 1 ms so
' that Thread.Sleep(1) stays short, and FastTimer_Stop restores it with the matching call.
' FastTimer_Start always stops any running worker first, so only one exists at a time.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms


Module FastTimer

#Region " A PRIVATE MINI-AUTOMATION OBJECT for the FastTimer "
    Private FastTimerThread As Thread
    Friend StopThreadFlag As Boolean

    Friend Sub FastTimer_Start()
        FastTimer_Stop()
        SchedulerMaxPrecision()
        FastTimerThread = New Thread(AddressOf FastThread_Execute)
        FastTimerThread.IsBackground = True
        FastTimerThread.Priority = ThreadPriority.AboveNormal
        StopThreadFlag = False
        FastTimerThread.Start()
    End Sub
    Friend Sub FastTimer_Stop()
        If FastTimerThread Is Nothing Then Exit Sub
        If FastTimerThread.IsAlive = False Then Exit Sub

        ' Join the HighPerformanceTimer thread to force it closing.
        StopThreadFlag = True
        FastTimerThread.Join(10)
        Try
            While FastTimerThread.IsAlive
                Thread.Sleep(10)
                Application.DoEvents()
            End While
            If FastTimerThread.IsAlive Then
                MessageBox.Show("ExecutionThread not closed correctly.", "Message from Automation", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                FastTimerThread.Abort()
            End If
        Catch
            Try
                FastTimerThread.Abort()
            Catch
            End Try
        End Try
        FastTimerThread = Nothing
        SchedulerDefaultPrecision()
    End Sub
    Private Sub FastThread_Execute()
        ' The flag is checked after the call, so ReadSlots runs at least once per start.
        Do
            ReadSlots()
            Thread.Sleep(1)
        Loop Until StopThreadFlag
    End Sub

    ' FORCE SCHEDULER TO HIGHEST PRECISION FOR WINDOWS 10 ms
    Private Declare Function timeBeginPeriod Lib "winmm.dll" (ByVal uPeriod As Integer) As Integer
    Private Declare Function timeEndPeriod Lib "winmm.dll" (ByVal uPeriod As Integer) As Integer
    Private Sub SchedulerMaxPrecision()
        If Theremino.OperatingSystemIsWindows Then timeBeginPeriod(1)
    End Sub
    Private Sub SchedulerDefaultPrecision()
        If Theremino.OperatingSystemIsWindows Then timeEndPeriod(1)
    End Sub
#End Region

End Module
