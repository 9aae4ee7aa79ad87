' Holds recorded samples of x, y, z and time in one shared fixed array of 100000 entries,
' DataArray1, filled in order by AddElement and read back by index. The buffer does not wrap: once
' full, each new sample overwrites the last slot. Contents are saved to and loaded from text files
' with four comma-separated fields per line, by default in a Buffers folder beside the executable.
Imports System.IO
Imports System.Windows.Forms

Module Module_Buffer
    Friend DataArray1 As New DataArray(100000)
End Module

Public Class DataArray
    Structure DataSample
        Dim x, y, z As Single
        Dim t As Long
        Public Sub New(ByVal _x As Single, ByVal _y As Single, ByVal _z As Single, ByVal _t As Long)
            x = _x
            y = _y
            z = _z
            t = _t
        End Sub
    End Structure

    Private m_ArrayMaxLength As Integer
    Private m_WriteIndex As Integer
    Private m_DataArray() As DataSample
    Private m_NumEntries As Integer
    Private LogFilesFolder As String = Application.StartupPath & "\Buffers\"
    Private LogFileName As String

    Friend Sub New(ByVal ArrayMaxLength As Integer)
        m_ArrayMaxLength = ArrayMaxLength
        ' Capacity is fixed here, and every index clamp below uses it.
        ReDim m_DataArray(m_ArrayMaxLength - 1)
        Flush()
    End Sub
    Friend Sub Flush()
        m_WriteIndex = 0
        m_NumEntries = 0
    End Sub
    Friend Function GetWriteIndex() As Integer
        Return m_WriteIndex
    End Function
    Friend Sub SetWriteIndex(ByVal WriteIndex As Integer)
        If WriteIndex < 0 Then WriteIndex = 0
        If WriteIndex > m_ArrayMaxLength - 1 Then WriteIndex = m_ArrayMaxLength - 1
        m_WriteIndex = WriteIndex
    End Sub
    Friend Sub SetNumEntries(ByVal n As Integer)
        If n < 0 Then n = 0
        If n > m_ArrayMaxLength - 1 Then n = m_ArrayMaxLength - 1
        m_NumEntries = n
    End Sub
    Friend Function GetNumEntries() As Integer
        Return m_NumEntries
    End Function
    ''' <summary>
    ''' Returns the internal array itself, so writes by the caller change the buffer.
    ''' </summary>
    Friend Function GetBuffer() As DataSample()
        Return m_DataArray
    End Function


    ''' <summary>
    ''' When full, the write index stays on the last slot, so with capacity 100000 every add after
    ''' the 100000th replaces slot 99999 while the count stays 100000.
    ''' </summary>
    Friend Sub AddElement(ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal t As Long)
        Dim Sample As New DataSample(x, y, z, t)
        m_DataArray(m_WriteIndex) = Sample
        m_WriteIndex += 1
        If m_WriteIndex > m_ArrayMaxLength - 1 Then m_WriteIndex = m_ArrayMaxLength - 1
        m_NumEntries += 1
        If m_NumEntries > m_ArrayMaxLength Then m_NumEntries = m_ArrayMaxLength
    End Sub
    ''' <summary>
    ''' Puts the -99999 marker in every field of every slot without changing the count or write
    ''' index.
    ''' </summary>
    Friend Sub FillWithInvalidData()
        Dim Sample As New DataSample(-99999, -99999, -99999, -99999)
        For i As Integer = 0 To m_ArrayMaxLength - 1
            m_DataArray(i) = Sample
        Next
    End Sub
    ''' <summary>
    ''' Out-of-range indexes are clamped instead of raising an error, so -1 reads slot 0. Slots at
    ''' or beyond the count hold old or default data.
    ''' </summary>
    Friend Function GetElement(ByVal Index As Integer) As DataSample
        If Index < 0 Then Index = 0
        If Index > m_ArrayMaxLength - 1 Then Index = m_ArrayMaxLength - 1
        Return m_DataArray(Index)
    End Function

    Friend Sub SaveLastBuffer()
        ' Create if doesn't exist
        Directory.CreateDirectory(LogFilesFolder)
        Dim Filename As String = LogFilesFolder & "LastBuffer.csv"
        SaveBufferTo(Filename)
    End Sub
    Friend Sub SaveBuffer_Dialog()
        Dim Dialog As New SaveFileDialog
        Dialog.InitialDirectory = LogFilesFolder
        Dialog.DefaultExt = ".csv"
        Dialog.AddExtension = True
        ' The default name embeds the current time, so each save proposes a new name.
        Dialog.FileName = "Buffer_" & DateTime.Now.ToString("yyyy_MM_dd_HH_mm_ss")
        Dialog.Filter = "Buffer file (*.csv)|*.csv"

        ' Create if doesn't exist
        Directory.CreateDirectory(Dialog.InitialDirectory)

        If Dialog.ShowDialog() = DialogResult.OK Then
            SaveBufferTo(Dialog.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Writes only the first count entries. The 000.000 format pads to three integer digits, e.g.
    ''' 12.5 becomes 012.500.
    ''' </summary>
    Friend Sub SaveBufferTo(ByVal filename As String)
        Using w As New StreamWriter(filename)
            For i As Integer = 0 To m_NumEntries - 1
                w.WriteLine(m_DataArray(i).x.ToString("000.000", GCI) & _
                    ", " & m_DataArray(i).y.ToString("000.000", GCI) & _
                    ", " & m_DataArray(i).z.ToString("000.000", GCI) & _
                    ", " & m_DataArray(i).t.ToString)
            Next
        End Using
    End Sub

    Friend Sub LoadBuffer_Dialog()
        Dim Dialog As New OpenFileDialog
        Dialog.InitialDirectory = LogFilesFolder
        ' Create if doesn't exist
        Directory.CreateDirectory(Dialog.InitialDirectory)
        Dialog.Filter = "All files (*.*)|*.*"
        Dialog.DefaultExt = ".csv"
        Dialog.Multiselect = True
        If Dialog.ShowDialog() = DialogResult.OK Then
            LogFileName = Dialog.FileName
            LoadBufferFrom(LogFileName)
        End If
    End Sub
    Friend Sub LoadLastBuffer()
        Dim Filename As String = LogFilesFolder & "LastBuffer.csv"
        LoadBufferFrom(Filename)
    End Sub
    ''' <summary>
    ''' A missing file leaves the buffer untouched. Val reads a period as the decimal separator
    ''' regardless of culture and skips spaces, so the space after each comma is harmless. A line
    ''' without exactly four fields leaves its slot unchanged but still counts as read.
    ''' </summary>
    Friend Sub LoadBufferFrom(ByVal filename As String)
        If My.Computer.FileSystem.FileExists(filename) Then
            Flush()
            ' Using closes the file also when a line fails to convert.
            Using r As StreamReader = File.OpenText(filename)
                Dim i As Integer
                Dim sArray() As String
                For i = 0 To m_DataArray.Length - 1
                    If r.EndOfStream Then Exit For
                    sArray = r.ReadLine().Split(","c)
                    If sArray.Length = 4 Then
                        m_DataArray(i).x = CSng(Val(sArray(0)))
                        m_DataArray(i).y = CSng(Val(sArray(1)))
                        m_DataArray(i).z = CSng(Val(sArray(2)))
                        m_DataArray(i).t = CLng(Val(sArray(3)))
                    End If
                Next
                ' After Exit For, i is the number of lines read. After a full loop it is the array
                ' length, e.g. a 3-line file gives 3, and the write index stays on the last slot,
                ' as in AddElement.
                m_NumEntries = i
                SetWriteIndex(i)
            End Using
        End If
    End Sub

End Class
