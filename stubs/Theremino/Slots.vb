' Stand-in for the maker's shared slot library (namespace Theremino), which is served nowhere.
' Slots are numbered Single values that any program on this machine can write and read. They are
' kept in one file-backed map in the temp folder, because under Mono a named map is not shared
' between processes.
Imports System.IO
Imports System.IO.MemoryMappedFiles

Namespace Global.Theremino

    Friend Module Slots

        ' The slot boxes accept 0 to 999, and "Read true XYZ" also reads the next slot.
        Private Const SlotCount As Integer = 1001
        Private ReadOnly View As MemoryMappedViewAccessor = OpenView()

        Private Function OpenView() As MemoryMappedViewAccessor
            Dim FileName As String = Path.Combine(Path.GetTempPath(), "SharedSlots.bin")
            Dim Map As MemoryMappedFile = MemoryMappedFile.CreateFromFile(FileName, FileMode.OpenOrCreate, Nothing, SlotCount * 4)
            Return Map.CreateViewAccessor()
        End Function

        ''' <summary>
        ''' The value last written into the slot, 0 when nothing was.
        ''' </summary>
        Public Function ReadSlot(ByVal Slot As Integer) As Single
            Return View.ReadSingle(Slot * 4)
        End Function

        Public Sub WriteSlot(ByVal Slot As Integer, ByVal Value As Single)
            View.Write(Slot * 4, Value)
        End Sub

    End Module

    Friend Module Platform

        Public ReadOnly Property OperatingSystemIsWindows As Boolean
            Get
                Return Environment.OSVersion.Platform = PlatformID.Win32NT
            End Get
        End Property

    End Module

End Namespace
