Imports CalreTia
Imports Theremino

Public Class SlotTests
    Inherits FormTest

    <Fact>
    Public Sub ReadSlots_AddsASampleWhenXYOrZChanges_TrueXYZSubtractsTheNextSlot()
        ' True XYZ subtracts the slot after each one, here 102, 104 and 106.
        SlotReader.SlotX = 101 : SlotReader.SlotY = 103 : SlotReader.SlotZ = 105
        SlotReader.FlagTrueXYZ = False
        Slots.WriteSlot(102, 0) : Slots.WriteSlot(104, 0) : Slots.WriteSlot(106, 0)
        SlotReader.ReadSlots()
        ' The first read takes in whatever the slots already held. Flushing it means only the
        ' changes below are counted.
        DataArray1.Flush()
        ' One more than the current value makes sure X changes.
        Dim X As Single = Slots.ReadSlot(101) + 1

        Slots.WriteSlot(101, X) : Slots.WriteSlot(103, 7) : Slots.WriteSlot(105, 0.25)
        SlotReader.ReadSlots()
        ' A second read with nothing changed adds no sample, so the count stays 1.
        SlotReader.ReadSlots()
        Assert.Equal(1, DataArray1.GetNumEntries())
        Assert.Equal(New Single() {X, 7, 0.25}, {DataArray1.GetElement(0).x, DataArray1.GetElement(0).y, DataArray1.GetElement(0).z})

        SlotReader.FlagTrueXYZ = True
        ' The sample becomes X − 2.5, 7 − 7 = 0 and 0.25 − 0.25 = 0.
        Slots.WriteSlot(102, 2.5) : Slots.WriteSlot(104, 7) : Slots.WriteSlot(106, 0.25)
        SlotReader.ReadSlots()
        Assert.Equal(2, DataArray1.GetNumEntries())
        Assert.Equal(New Single() {X - 2.5F, 0, 0}, {DataArray1.GetElement(1).x, DataArray1.GetElement(1).y, DataArray1.GetElement(1).z})
    End Sub

    <Fact>
    Public Sub SlotsWrittenByAnotherProcess_BecomeOneSampleAChange_AndTheRestartSlotRestartsOnceUntilItDrops()
        ' All four slots are zeroed first, so no value left by an earlier run counts as a change.
        For Each Slot As Integer In {201, 203, 205, 208}
            Slots.WriteSlot(Slot, 0)
        Next
        Ui(Sub(f)
               f.chk_TrueXYZ.Checked = False
               f.txt_SlotX.Text = "201" : f.txt_SlotY.Text = "203" : f.txt_SlotZ.Text = "205" : f.txt_SlotRestart.Text = "208"
           End Sub)
        ' Y and Z are set before the writer starts: the form reads the slots at any moment, so a line
        ' that changes several slots may become more than one sample.
        Slots.WriteSlot(203, 40) : Slots.WriteSlot(205, 0.25)
        ' This gives the form's timer time to take in Y and Z before the samples are cleared.
        Threading.Thread.Sleep(50)
        Ui(Sub(f) DataArray1.Flush())

        Dim Writer As New Process()
        ' The writer reads lines from standard input and writes each line into the shared slots as
        ' it arrives.
        Writer.StartInfo = New ProcessStartInfo("mono", "SlotWriter.exe") With {.UseShellExecute = False, .RedirectStandardInput = True}
        Writer.Start()
        Dim Send = Sub(Line As String) Writer.StandardInput.WriteLine(Line)

        Send("201=12.5")
        Assert.True(WaitFor(Function() DataArray1.GetNumEntries() = 1))
        Send("201=13.5")
        Assert.True(WaitFor(Function() DataArray1.GetNumEntries() = 2))
        ' With the slots unchanged, no more samples appear.
        Threading.Thread.Sleep(100)
        Assert.Equal(2, DataArray1.GetNumEntries())
        ' The time is set by the reader, so it is taken from the sample itself.
        Assert.Equal(New DataArray.DataSample(13.5, 40, 0.25, DataArray1.GetElement(1).t), DataArray1.GetElement(1))

        ' The restart slot rising from 0 to 501 clears the samples.
        Send("208=501")
        Assert.True(WaitFor(Function() DataArray1.GetNumEntries() = 0))
        Send("201=14.5")
        Assert.True(WaitFor(Function() DataArray1.GetNumEntries() = 1))
        ' A lower value, 500, does not clear them. Only the rise to 900 clears them again.
        Send("208=500")
        Threading.Thread.Sleep(100)
        Assert.Equal(1, DataArray1.GetNumEntries())
        Send("208=900")
        Assert.True(WaitFor(Function() DataArray1.GetNumEntries() = 0))

        ' Closing standard input ends the writer's read loop, so the process exits.
        Writer.StandardInput.Close()
        Assert.True(Writer.WaitForExit(5000))
    End Sub

End Class
