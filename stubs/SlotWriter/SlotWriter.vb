' Stand-in for the program that, in real use, reads the sewing machine's sensors and writes X, Y, Z
' and the restart value into numbered slots for CalreTia. Neither that program nor the device is
' rebuilt: this one writes the values it is given into the same shared slots (stubs/Theremino).
'   SlotWriter 1=10 3=20.5 5=0.25   writes those slots, then ends
'   SlotWriter                      reads lines of such pairs from standard input and writes each
'                                   line as it arrives, until the input ends
Imports System.Globalization

Module SlotWriter

    Sub Main(ByVal Args As String())
        If Args.Length > 0 Then
            WritePairs(Args)
            Exit Sub
        End If
        Dim Line As String = Console.ReadLine()
        Do Until Line Is Nothing
            WritePairs(Line.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries))
            Line = Console.ReadLine()
        Loop
    End Sub

    Private Sub WritePairs(ByVal Pairs As String())
        For Each Pair As String In Pairs
            Dim Parts As String() = Pair.Split("="c)
            Theremino.Slots.WriteSlot(Integer.Parse(Parts(0)), Single.Parse(Parts(1), CultureInfo.InvariantCulture))
        Next
    End Sub

End Module
