''' <summary>
''' Reads three values from the Theremino slots, either directly or, with FlagTrueXYZ set, each as
''' one slot minus the next. Only when a value changes does it append them to DataArray1, stamped
''' with SW1's milliseconds, and flag DrawBitmap for a redraw.
''' </summary>
Module SlotReader

    Friend SlotX As Integer = 1
    Friend SlotY As Integer = 3
    Friend SlotZ As Integer = 5
    Friend SlotRestart As Integer = 8

    Friend FlagTrueXYZ As Boolean = True

    Private x, y, z, oldx, oldy, oldz As Single
    Friend SW1 As New Stopwatch

    Friend Sub ReadSlots()
        If FlagTrueXYZ Then
            x = Theremino.Slots.ReadSlot(SlotX) - Theremino.Slots.ReadSlot(SlotX + 1)
            y = Theremino.Slots.ReadSlot(SlotY) - Theremino.Slots.ReadSlot(SlotY + 1)
            z = Theremino.Slots.ReadSlot(SlotZ) - Theremino.Slots.ReadSlot(SlotZ + 1)
        Else
            x = Theremino.Slots.ReadSlot(SlotX)
            y = Theremino.Slots.ReadSlot(SlotY)
            z = Theremino.Slots.ReadSlot(SlotZ)
        End If


        If x <> oldx Or y <> oldy Or z <> oldz Then
            oldx = x : oldy = y : oldz = z
            DataArray1.AddElement(x, y, z, SW1.ElapsedMilliseconds)
            DrawBitmap.UpdateImage = True
        End If
    End Sub
End Module
