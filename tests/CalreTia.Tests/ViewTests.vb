Imports System.IO
Imports System.Reflection
Imports CalreTia

Public Class ViewTests
    Inherits FormTest

    <Fact>
    Public Sub Parameters_ApplyAsTyped_AndAreSavedWhenABoxLosesFocus()
        Dim IniFile As String = Path.Combine(Application.StartupPath, "CalreTia_INI.txt")
        Ui(Sub(f)
               f.txt_WireDiam.Focus()
               f.txt_WireDiam.Text = "0,3"
               ' Setting the text does not move the focus.
               Assert.True(f.txt_WireDiam.Focused)
               f.txt_SewingAreaMaxX.Text = "250"
               f.txt_SlotZ.Text = "21"
               f.chk_TrueXYZ.Checked = True
           End Sub)
        Assert.Equal(0.3F, DrawBitmap.WireDiam)
        Assert.Equal(250, DrawBitmap.SewingAreaMaxX)
        Assert.Equal(21, SlotReader.SlotZ)
        Assert.True(SlotReader.FlagTrueXYZ)

        ' Deleting the file proves that the next write comes from the focus change.
        File.Delete(IniFile)
        Ui(Sub(f) f.txt_NeedleDiam.Focus())
        Assert.True(WaitFor(Function() File.Exists(IniFile)))
        ' The value typed as "0,3" is saved with a period.
        Assert.Contains("WireDiam=              0.3", File.ReadAllLines(IniFile))
        Assert.Contains("SlotZ=                 21", File.ReadAllLines(IniFile))
    End Sub

    <Fact>
    Public Sub NumericBoxes_KeepTheirLimits_AndStepWithTheArrowKeys()
        Ui(Sub(f)
               ' 12.345 is held at the maximum, 9, and shown with one optional decimal, so "9"
               ' rather than "9.0".
               f.txt_WireDiam.NumericValue = 12.345
               Assert.Equal("9", f.txt_WireDiam.Text)
               f.txt_WireDiam.NumericValue = 0.25
               ' One decimal rounds 0.25 to "0.3".
               Assert.Equal("0.3", f.txt_WireDiam.Text)
               ' Up reads the shown 0.3 and adds one step, giving 0.4. Two Downs then give 0.2.
               Raise(f.txt_WireDiam, "OnKeyDown", New KeyEventArgs(Keys.Up))
               Assert.Equal("0.4", f.txt_WireDiam.Text)
               Raise(f.txt_WireDiam, "OnKeyDown", New KeyEventArgs(Keys.Down))
               Raise(f.txt_WireDiam, "OnKeyDown", New KeyEventArgs(Keys.Down))
               Assert.Equal("0.2", f.txt_WireDiam.Text)
               f.txt_SlotX.Text = "-4"
               ' −4 is below the minimum and reads back as 0.
               Assert.Equal(0, f.txt_SlotX.NumericValueInteger)
               ' The slot box is put back to a valid value.
               f.txt_SlotX.Text = "1"
           End Sub)
    End Sub

    <Fact>
    Public Sub ResetDimensions_FitsTheSewingArea_AndRestartClearsTheDrawing()
        Ui(Sub(f)
               f.txt_SewingAreaMaxX.Text = "200"
               f.txt_SewingAreaMaxY.Text = "100"
               f.btn_ResetDimensions.PerformClick()
               Dim Size As Size = f.Pbox1.ClientSize
               Assert.InRange(DrawBitmap.MMtoPixelX(0), 0, Size.Width)
               Assert.InRange(DrawBitmap.MMtoPixelX(200), 0, Size.Width)
               Assert.InRange(DrawBitmap.MMtoPixelY(0), 0, Size.Height)
               Assert.InRange(DrawBitmap.MMtoPixelY(100), 0, Size.Height)
               ' 90% of the picture's width or height, whichever is tighter.
               Assert.Equal(0.9 * Math.Min(Size.Width / 200, Size.Height / 100), DrawBitmap.PixelPerMM, 2)

               DataArray1.AddElement(5, 5, 0, 10)
               ' The sleep lets the stopwatch pass 15 ms, so the elapsed time checked below shows
               ' that Restart reset it.
               Threading.Thread.Sleep(20)
               f.btn_Restart.PerformClick()
               Assert.Equal(0, DataArray1.GetNumEntries())
               Assert.InRange(SlotReader.SW1.ElapsedMilliseconds, 0, 15)
           End Sub)
    End Sub

    <Fact>
    Public Sub Mouse_DragPans_WheelZoomsAroundThePointer_HoverShowsTheNearestStitch()
        Ui(Sub(f)
               DrawBitmap.InitDrawing()
               Dim StartX As Single = DrawBitmap.StartX, StartY As Single = DrawBitmap.StartY
               Raise(f.Pbox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
               Raise(f.Pbox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 110, 105, 0))
               Raise(f.Pbox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 110, 105, 0))
               ' Dragging 10 px right and 5 px down lowers StartX by 10 and raises StartY by 5.
               Assert.Equal(StartX - 10, DrawBitmap.StartX)
               Assert.Equal(StartY + 5, DrawBitmap.StartY)

               Dim Xmm As Single = DrawBitmap.PixelXtoMM(200), Ymm As Single = DrawBitmap.PixelYtoMM(150)
               Dim Zoom As Single = DrawBitmap.PixelPerMM
               ' Mono sends the wheel to the focused control; the pointer entering the picture focuses it.
               f.txt_WireDiam.Focus()
               Raise(f.Pbox1, "OnMouseEnter", EventArgs.Empty)
               Assert.True(f.Pbox1.Focused)
               ' A delta of 120 is one wheel notch: the zoom grows by 12%, and the millimetre
               ' point under the pointer stays at the same pixel.
               Raise(f.Pbox1, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 200, 150, 120))
               Assert.Equal(Zoom * 1.12, DrawBitmap.PixelPerMM, 2)
               Assert.Equal(Xmm, DrawBitmap.PixelXtoMM(200), 2)
               Assert.Equal(Ymm, DrawBitmap.PixelYtoMM(150), 2)

               DataArray1.AddElement(20, 30, 0.25, 100)
               DataArray1.AddElement(23, 34, 0.5, 120)
               DataArray1.AddElement(26, 34, 0.75, 150)
               ' The pointer rests on the second stitch. Its pitch is √(3² + 4²) = 5 mm from the
               ' first, and its delta time is 120 − 100 = 20 ms.
               Raise(f.Pbox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, CInt(DrawBitmap.MMtoPixelX(23)), CInt(DrawBitmap.MMtoPixelY(34)), 0))
               Assert.Equal(1, DrawBitmap.SelectedIndex)
               Assert.Equal("X = 23 mm  Y = 34 mm   Angles = 90°  180°  Pitch = 5 mm   DeltaTime = 20 ms  Time = 120 ms   Index = 1", f.StatusLabel1.Text)

               ' With the picture focused, Right comes in as the message loop hands it on: it is left
               ' for the picture instead of moving the focus, and reaches the form through KeyPreview.
               Dim KeyMessage As Message = Message.Create(f.Pbox1.Handle, &H100, New IntPtr(Keys.Right), IntPtr.Zero)
               Assert.Equal(PreProcessControlState.MessageNeeded, f.Pbox1.PreProcessControlMessage(KeyMessage))
               GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.Pbox1, {KeyMessage})
               Assert.True(f.Pbox1.Focused)
               Assert.Equal(2, DrawBitmap.SelectedIndex)
               ' At the last stitch, Right leaves the selection at 2.
               Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Right))
               Assert.Equal(2, DrawBitmap.SelectedIndex)
               Assert.EndsWith("Index = 2", f.StatusLabel1.Text)
               Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Left))
               Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Left))
               ' Three Lefts from 2 stop at the first stitch, 0.
               Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Left))
               Assert.Equal(0, DrawBitmap.SelectedIndex)

               ' More than 1 mm from every stitch the selection stays.
               Raise(f.Pbox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, CInt(DrawBitmap.MMtoPixelX(40)), CInt(DrawBitmap.MMtoPixelY(34)), 0))
               Assert.Equal(0, DrawBitmap.SelectedIndex)
           End Sub)
    End Sub

    <Fact>
    Public Sub ClickOnAGroupBoxTitle_CollapsesOrExpandsIt_AndMovesTheBoxesBelow()
        Ui(Sub(f)
               Dim Full As Integer = f.GroupBox1.Height
               ' The click handler reads the cursor position, so the cursor is placed 5 px down,
               ' inside the title strip.
               Cursor.Position = f.GroupBox1.PointToScreen(New Point(40, 5))
               Raise(f.GroupBox1, "OnClick", EventArgs.Empty)
               ' A collapsed box is 16 px high, and each box below moves up to keep a 6 px gap.
               Assert.Equal(16, f.GroupBox1.Height)
               Assert.Equal(f.GroupBox1.Bottom + 6, f.GroupBox2.Top)
               Assert.Equal(f.GroupBox2.Bottom + 6, f.GroupBox3.Top)
               ' A click below the title changes nothing.
               Cursor.Position = f.GroupBox2.PointToScreen(New Point(40, 40))
               Raise(f.GroupBox2, "OnClick", EventArgs.Empty)
               Assert.True(f.GroupBox2.Height > 20)
               Cursor.Position = f.GroupBox1.PointToScreen(New Point(40, 5))
               Raise(f.GroupBox1, "OnClick", EventArgs.Empty)
               ' A second click on the title restores the full height and moves the boxes below
               ' back down.
               Assert.Equal(Full, f.GroupBox1.Height)
               Assert.Equal(f.GroupBox1.Bottom + 6, f.GroupBox2.Top)
           End Sub)
    End Sub

End Class
