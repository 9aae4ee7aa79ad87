' Main window of a sewing-data viewer that restores its settings and last data buffer on load,
' draws that data into Pbox1, and saves both again on close. EventsAreEnabled is shared state that
' keeps the change, resize and move handlers idle while Load_INI fills the controls and during
' shutdown. Handlers never draw directly: they set DrawBitmap.UpdateImage, and Timer1_Tick does
' the drawing every 20 ms. The same tick also watches the restart slot. Mouse drags pan the view,
' the wheel zooms, hovering reports millimetre coordinates and nearest-stitch info, and the arrow
' keys step the selected stitch.
Imports Theremino

Public Class Form1

    ' ----------------------
    ' -------------- Variables for init panels
    ' -------------- to collapse them with a click on the title
    ' ----------------------
    Private PanelHeight(3) As Integer

    ' ----------------------
    ' -------------- Variables (used by the mouse)
    ' ----------------------
    Private MouseStartX, MouseStartY As Single
    ''' <summary>
    ''' MousePressed is set in MouseDown and cleared in MouseUp; while it is true, MouseMove pans
    ''' the view instead of reporting coordinates.
    ''' </summary>
    Private MousePressed As Boolean

    ' ----------------------
    ' -------------- Load Form
    ' ----------------------
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Text = AppTitleAndVersion(False)

        ' Keeps the TextChanged, LostFocus and resize handlers from running InitParams or Save_INI
        ' while Load_INI is still filling the controls.
        EventsAreEnabled = False

        ' -------------- panels adjust --------
        InitPanels()

        ' -------------- Read INI --------
        Load_INI("")
        ' Must follow Load_INI, because it copies the loaded control values into DrawBitmap and
        ' SlotReader.
        InitParams()

        ' --------------  Init  --------
        DrawBitmap.InitDrawing()
        DrawBitmap.InitDrawingParams()
        ' Restores the buffer that SaveLastBuffer wrote when the form last closed.
        DataArray1.LoadLastBuffer()
        ' Relies on the heights InitPanels has already recorded.
        UpdateAllPanels()

        ' --------------  Start Timers  --------
        FastTimer_Start()

        ' At 20 ms the tick polls the restart slot and redraws at most about 50 times a second,
        ' and only when UpdateImage is set.
        Timer1.Interval = 20
        Timer1.Start()

        ' --------------  Activate Save INI  --------
        EventsAreEnabled = True
        ResizeDimensions(Pbox1)
        Me.Refresh()
        Me.Opacity = 1

    End Sub

    ' ----------------------
    ' -------------- FormClose
    ' ----------------------
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Disabled first, so that controls losing focus during shutdown cannot trigger extra
        ' Save_INI calls; the final save is made explicitly below.
        EventsAreEnabled = False

        DataArray1.SaveLastBuffer()
        FastTimer_Stop()
        Timer1.Stop()

        Save_INI("")

    End Sub

    ' ----------------------
    ' -------------- Changing form position or size
    ' ----------------------
    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
        If Not EventsAreEnabled Then
            Exit Sub
        End If
        LimitFormPosition(Me)
    End Sub
    ''' <summary>
    ''' WinForms raises both Resize and SizeChanged on a size change, so ResizeDimensions can run
    ''' twice; only Resize also re-lays out the panels.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        If Not EventsAreEnabled Then
            Exit Sub
        End If
        UpdateAllPanels()
        ResizeDimensions(Pbox1)
    End Sub
    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Not EventsAreEnabled Then
            Exit Sub
        End If
        ResizeDimensions(Pbox1)
    End Sub

    ' ----------------------
    ' -------------- Set Initial Focus
    ' ----------------------
    Private Sub SetDefaultFocus()
        Label1.Focus()
    End Sub

    ' ----------------------
    ' -------------- Load buffer
    ' ----------------------
    Private Sub btn_LoadBuffer_ClickButtonArea(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btn_LoadBuffer.ClickButtonArea

        DataArray1.LoadBuffer_Dialog()

        ' Nothing is drawn here; the next Timer1 tick sees the flag and redraws.
        DrawBitmap.UpdateImage = True

    End Sub

    ' ----------------------
    ' -------------- Save buffer
    ' ----------------------
    Private Sub btn_SaveBuffer_ClickButtonArea(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btn_SaveBuffer.ClickButtonArea

        DataArray1.SaveBuffer_Dialog()

    End Sub

    Private Sub btn_ResetDimensions_ClickButtonArea(Sender As Object, e As EventArgs) Handles btn_ResetDimensions.ClickButtonArea
        DrawBitmap.ResetDimensions()
        DrawBitmap.UpdateImage = True
    End Sub

    Private Sub btn_Restart_ClickButtonArea(Sender As Object, e As EventArgs) Handles btn_Restart.ClickButtonArea
        ' This is the same InitDrawing that Timer1_Tick runs when the restart slot goes above 500.
        DrawBitmap.InitDrawing()
        DrawBitmap.UpdateImage = True
    End Sub

    ' ----------------------
    ' -------------- Mouse Events
    ' ----------------------
    Private Sub Pbox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Pbox1.MouseDown
        ' The press point becomes the origin for the first pan delta.
        MouseStartX = e.X
        MouseStartY = e.Y
        MousePressed = True
    End Sub
    Private Sub Pbox1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Pbox1.MouseUp
        MousePressed = False
    End Sub
    Private Sub Pbox1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Pbox1.MouseEnter
        ' Under Mono the wheel goes to the focused control, so the picture takes the focus here.
        Pbox1.Select()
    End Sub
    Private Sub Pbox1_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles Pbox1.PreviewKeyDown
        ' Left and Right step the selected stitch in Form1_KeyDown, so they must not move the focus.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then e.IsInputKey = True
    End Sub
    Private Sub Pbox1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Pbox1.MouseLeave
        StatusLabel1.Text = ""
    End Sub
    Private Sub Pbox1_MouseMove(sender As Object, e As MouseEventArgs) Handles Pbox1.MouseMove
        ' ------ Pan mode ------
        If MousePressed Then
            ' The origin is moved to the current point after each move, so each event applies only
            ' the movement since the previous one. For example, a 10-pixel drag right lowers
            ' StartX by 10, and a 10-pixel drag down raises StartY by 10, because the two signs
            ' are opposite.
            StartX = StartX - (e.X - MouseStartX)
            StartY = StartY + (e.Y - MouseStartY)
            MouseStartX = e.X
            MouseStartY = e.Y
            DrawBitmap.UpdateImage = True
            Exit Sub
        End If
        ' ------ Show X,Y  ------
        Dim MyX As Single = DrawBitmap.PixelXtoMM(e.X)
        Dim MyY As Single = DrawBitmap.PixelYtoMM(e.Y)
        StatusLabel1.Text = ("X = " & MyX.ToString("0", GCI) & " mm").PadRight(11) &
                            ("Y = " & MyY.ToString("0", GCI) & " mm").PadRight(11)


        ' find nearest
        SewInfo.FindArrayIndex(MyX, MyY)
        ' Hover info is appended after the coordinates, whereas KeyDown replaces the whole label
        ' with the stitch info alone.
        StatusLabel1.Text &= SewInfo.DecodeInfoFromIndex
    End Sub
    Private Sub Pbox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pbox1.MouseWheel
        ' A standard wheel notch of 120 gives a zoom step of 0.12, which is negative when
        ' scrolling toward the user, and the zoom is centred on the cursor.
        Dim Delta As Single = e.Delta * 0.001F
        ChangeZoom(Delta, e.X, e.Y)
    End Sub

    ''' <summary>
    ''' SelectedIndex is clamped to 0..GetNumEntries-1; with 10 entries, Right stops at 9. A redraw
    ''' is still requested at either end, and the status label is refreshed for any key.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Left
                If SelectedIndex > 0 Then
                    SelectedIndex -= 1
                End If
                DrawBitmap.UpdateImage = True
            Case Keys.Right
                If SelectedIndex < (DataArray1.GetNumEntries - 1) Then
                    SelectedIndex += 1
                End If
                DrawBitmap.UpdateImage = True
        End Select
        StatusLabel1.Text = SewInfo.DecodeInfoFromIndex()
    End Sub

    ' ----------------------
    ' -------------- Params changed 
    ' ----------------------
    Private Sub Params_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WireDiam.LostFocus, txt_NeedleDiam.LostFocus, _
                                                                                               chk_ScaleText.LostFocus, _
                                                                                               chk_TrueXYZ.LostFocus, _
                                                                                               txt_SewingAreaMaxY.LostFocus, txt_SewingAreaMinY.LostFocus, _
                                                                                               txt_SewingAreaMaxX.LostFocus, txt_SewingAreaMinX.LostFocus, _
                                                                                               txt_SlotX.LostFocus, txt_SlotY.LostFocus, txt_SlotZ.LostFocus, txt_SlotRestart.LostFocus
        ' Only this LostFocus path writes the INI file; TextChanged below applies edits live
        ' without saving them.
        If Not EventsAreEnabled Then
            Exit Sub
        End If
        Save_INI("")
    End Sub
    Private Sub Params_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WireDiam.TextChanged, txt_NeedleDiam.TextChanged, _
                                                                                                 chk_ScaleText.CheckedChanged, _
                                                                                                 chk_TrueXYZ.CheckedChanged, _
                                                                                                 txt_SewingAreaMaxY.TextChanged, txt_SewingAreaMinY.TextChanged, _
                                                                                                 txt_SewingAreaMaxX.TextChanged, txt_SewingAreaMinX.TextChanged, _
                                                                                                 txt_SlotX.TextChanged, txt_SlotY.TextChanged, txt_SlotZ.TextChanged, txt_SlotRestart.TextChanged
        If Not EventsAreEnabled Then
            Exit Sub
        End If
        InitParams()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Both diameters are floored at 0.1 before InitDrawingParams runs, so an entry of 0 is drawn
    ''' as 0.1.
    ''' </summary>
    Private Sub InitParams()
        ' --------------- Entry 1: ----------
        DrawBitmap.WireDiam = txt_WireDiam.NumericValue
        DrawBitmap.NeedleDiam = txt_NeedleDiam.NumericValue
        If DrawBitmap.WireDiam < 0.1 Then DrawBitmap.WireDiam = 0.1
        If DrawBitmap.NeedleDiam < 0.1 Then DrawBitmap.NeedleDiam = 0.1
        InitDrawingParams()

        ' ---------------   Entry 2:  ------------
        DrawBitmap.SewingAreaMaxY = txt_SewingAreaMaxY.NumericValueInteger
        ' Sewing-area limits are taken as integers, unlike the diameters.
        DrawBitmap.SewingAreaMinY = txt_SewingAreaMinY.NumericValueInteger
        DrawBitmap.SewingAreaMaxX = txt_SewingAreaMaxX.NumericValueInteger
        DrawBitmap.SewingAreaMinX = txt_SewingAreaMinX.NumericValueInteger

        ' -------------------   Entry 3:  -------------------
        DrawBitmap.FlagScaleText = chk_ScaleText.Checked
        SlotReader.FlagTrueXYZ = chk_TrueXYZ.Checked

        SlotReader.SlotX = txt_SlotX.NumericValueInteger
        SlotReader.SlotY = txt_SlotY.NumericValueInteger
        SlotReader.SlotZ = txt_SlotZ.NumericValueInteger
        SlotReader.SlotRestart = txt_SlotRestart.NumericValueInteger

        ' Runs the tick at once, so the change is drawn without waiting for the timer and the
        ' restart slot is read with the new SlotRestart.
        DrawBitmap.UpdateImage = True
        Timer1_Tick(Nothing, Nothing)

    End Sub

    ' ----------------------
    ' -------------- init panel params (called when the program starts)
    ' ----------------------
    Private Sub InitPanels()
        ' Records the designer heights as the expanded heights, indexed by the digit that ends
        ' each GroupBox name; index 0 is not filled.
        PanelHeight(1) = GroupBox1.Height
        PanelHeight(2) = GroupBox2.Height
        PanelHeight(3) = GroupBox3.Height
    End Sub


    ' ----------------------
    ' --------------  Groupbox expand or collapse
    '                 with mouse left click on the title 
    ' ----------------------
    Private Sub GroupBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                                            GroupBox1.Click, _
                                                            GroupBox2.Click, _
                                                            GroupBox3.Click

        Dim gbox As GroupBox = sender
        ' Only clicks within the top 20 pixels of the box, its title strip, toggle it.
        If gbox.PointToClient(MousePosition).Y > 20 Then Exit Sub
        ToggleGboxHeight(gbox) : UpdateAllPanels()
    End Sub
    Private Sub ToggleGboxHeight(ByVal gbox As GroupBox)
        ' N comes from the last character of the control name, which links the box to its
        ' PanelHeight entry.
        Dim N As Integer = Val(gbox.Name.Substring(gbox.Name.Length - 1))
        ' A height above 20 counts as expanded and collapses to 16; otherwise the stored height is
        ' restored.
        If gbox.Height > 20 Then
            gbox.Height = 16
        Else
            gbox.Height = PanelHeight(N)
        End If
    End Sub
    ''' <summary>
    ''' Unlike ToggleGboxHeight this never flips the state: it only snaps a collapsed box to 16 and
    ''' an expanded one to its stored height.
    ''' </summary>
    Private Sub SetGboxHeight(ByVal gbox As GroupBox)
        Dim N As Integer = Val(gbox.Name.Substring(gbox.Name.Length - 1))
        If gbox.Height <= 20 Then
            gbox.Height = 16
        Else
            gbox.Height = PanelHeight(N)
        End If
    End Sub
    ' --------------------------------------------
    ' --------------  Update panels Positions
    ' --------------------------------------------
    Private Sub UpdateAllPanels()

        ' Layout is skipped while minimized, so the minimum size is not recomputed from a
        ' minimized window.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' -----------------------------
        ' Expand or collapse groupboxes
        ' -----------------------------
        SetGboxHeight(GroupBox1)
        SetGboxHeight(GroupBox2)
        SetGboxHeight(GroupBox3)


        ' ------------------------------------
        ' Adjust Top position of the panels
        ' ------------------------------------

        GroupBox2.Top = GroupBox1.Bottom + 6
        ' Each box is stacked 6 pixels below the previous one, so collapsing one moves every box
        ' under it up.
        GroupBox3.Top = GroupBox2.Bottom + 6

        ' ------------------------------------
        ' Adjust minimum height of the form
        ' ------------------------------------
        Dim DiffY As Integer = Height - ClientSize.Height
        ' DiffY is the window frame and title height. With GroupBox3.Bottom = 400 and DiffY = 39,
        ' the minimum height becomes 589.
        Dim YMin As Integer = GroupBox3.Bottom + DiffY + 150

        If YMin < 100 Then YMin = 100
        MinimumSize = New System.Drawing.Size(MinimumSize.Width, YMin)

    End Sub

    ' -----------------------------------------------
    ' -------------- Restart for slot > 500
    ' -----------------------------------------------
    Dim FlagRestartReady As Boolean

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' This is edge-triggered. A restart happens only when the slot value crosses from 500 or
        ' less to above 500, and it re-arms only after the value drops back. Because
        ' FlagRestartReady starts False, a slot that is already high at startup does not trigger a
        ' restart.
        If Slots.ReadSlot(SlotReader.SlotRestart) > 500 Then
            If FlagRestartReady Then
                FlagRestartReady = False
                InitDrawing()
                UpdateImage = True
            End If
        Else
            FlagRestartReady = True
        End If

        ' All drawing happens here. The flag is cleared before drawing, and the picture box is
        ' refreshed afterwards to show the new image.
        If DrawBitmap.UpdateImage Then
            DrawBitmap.UpdateImage = False
            DrawBitmap.DrawImage(Pbox1)
            Pbox1.Refresh()
        End If

    End Sub


End Class
