Imports CalreTia
Imports Theremino

Public Class SlotTests
    Inherits FormTest

    <Fact>
    Public Sub ReadSlots_AddsASampleWhenXYOrZChanges_TrueXYZSubtractsTheNextSlot()
        SlotReader.SlotX = 101 : SlotReader.SlotY = 103 : SlotReader.SlotZ = 105
        SlotReader.FlagTrueXYZ = False
        Slots.WriteSlot(102, 0) : Slots.WriteSlot(104, 0) : Slots.WriteSlot(106, 0)
        SlotReader.ReadSlots()
        DataArray1.Flush()
        Dim X As Single = Slots.ReadSlot(101) + 1

        Slots.WriteSlot(101, X) : Slots.WriteSlot(103, 7) : Slots.WriteSlot(105, 0.25)
        SlotReader.ReadSlots()
        SlotReader.ReadSlots()
        Assert.Equal(1, DataArray1.GetNumEntries())
        Assert.Equal(New Single() {X, 7, 0.25}, {DataArray1.GetElement(0).x, DataArray1.GetElement(0).y, DataArray1.GetElement(0).z})

        SlotReader.FlagTrueXYZ = True
        Slots.WriteSlot(102, 2.5) : Slots.WriteSlot(104, 7) : Slots.WriteSlot(106, 0.25)
        SlotReader.ReadSlots()
        Assert.Equal(2, DataArray1.GetNumEntries())
        Assert.Equal(New Single() {X - 2.5F, 0, 0}, {DataArray1.GetElement(1).x, DataArray1.GetElement(1).y, DataArray1.GetElement(1).z})
    End Sub

    <Fact>
    Public Sub RestartSlotAbove500_RestartsTheDrawingOnce_AndReArmsAt500OrBelow()
        Slots.WriteSlot(108, 0)
        Ui(Sub(f) f.txt_SlotRestart.Text = "108")
        Ui(Sub(f) DataArray1.AddElement(1, 2, 0, 5))
        Slots.WriteSlot(108, 501)
        Assert.True(WaitFor(Function() DataArray1.GetNumEntries() = 0))

        Ui(Sub(f) DataArray1.AddElement(1, 2, 0, 5))
        Threading.Thread.Sleep(100)
        Assert.Equal(1, DataArray1.GetNumEntries())

        Slots.WriteSlot(108, 500)
        Threading.Thread.Sleep(100)
        Assert.Equal(1, DataArray1.GetNumEntries())
        Slots.WriteSlot(108, 900)
        Assert.True(WaitFor(Function() DataArray1.GetNumEntries() = 0))
        Slots.WriteSlot(108, 0)
    End Sub

End Class
