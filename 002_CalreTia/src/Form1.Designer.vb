<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DesignerRectTracker1 As CalreTia.DesignerRectTracker = New CalreTia.DesignerRectTracker()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim CBlendItems1 As CalreTia.cBlendItems = New CalreTia.cBlendItems()
        Dim CBlendItems2 As CalreTia.cBlendItems = New CalreTia.cBlendItems()
        Dim DesignerRectTracker2 As CalreTia.DesignerRectTracker = New CalreTia.DesignerRectTracker()
        Dim DesignerRectTracker3 As CalreTia.DesignerRectTracker = New CalreTia.DesignerRectTracker()
        Dim CBlendItems3 As CalreTia.cBlendItems = New CalreTia.cBlendItems()
        Dim CBlendItems4 As CalreTia.cBlendItems = New CalreTia.cBlendItems()
        Dim DesignerRectTracker4 As CalreTia.DesignerRectTracker = New CalreTia.DesignerRectTracker()
        Dim DesignerRectTracker5 As CalreTia.DesignerRectTracker = New CalreTia.DesignerRectTracker()
        Dim CBlendItems5 As CalreTia.cBlendItems = New CalreTia.cBlendItems()
        Dim CBlendItems6 As CalreTia.cBlendItems = New CalreTia.cBlendItems()
        Dim DesignerRectTracker6 As CalreTia.DesignerRectTracker = New CalreTia.DesignerRectTracker()
        Dim DesignerRectTracker7 As CalreTia.DesignerRectTracker = New CalreTia.DesignerRectTracker()
        Dim CBlendItems7 As CalreTia.cBlendItems = New CalreTia.cBlendItems()
        Dim CBlendItems8 As CalreTia.cBlendItems = New CalreTia.cBlendItems()
        Dim DesignerRectTracker8 As CalreTia.DesignerRectTracker = New CalreTia.DesignerRectTracker()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Pbox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_TrueXYZ = New System.Windows.Forms.CheckBox()
        Me.chk_ScaleText = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_SaveBuffer = New CalreTia.MyButton()
        Me.btn_LoadBuffer = New CalreTia.MyButton()
        Me.btn_ResetDimensions = New CalreTia.MyButton()
        Me.btn_Restart = New CalreTia.MyButton()
        Me.txt_SlotRestart = New CalreTia.MyTextBox()
        Me.txt_SlotZ = New CalreTia.MyTextBox()
        Me.txt_SlotX = New CalreTia.MyTextBox()
        Me.txt_SlotY = New CalreTia.MyTextBox()
        Me.txt_SewingAreaMaxX = New CalreTia.MyTextBox()
        Me.txt_SewingAreaMinX = New CalreTia.MyTextBox()
        Me.txt_SewingAreaMaxY = New CalreTia.MyTextBox()
        Me.txt_SewingAreaMinY = New CalreTia.MyTextBox()
        Me.txt_WireDiam = New CalreTia.MyTextBox()
        Me.txt_NeedleDiam = New CalreTia.MyTextBox()
        Me.GroupBox9.SuspendLayout()
        CType(Me.Pbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox9.Controls.Add(Me.Pbox1)
        Me.GroupBox9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(157, 4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(589, 481)
        Me.GroupBox9.TabIndex = 149
        Me.GroupBox9.TabStop = False
        '
        'Pbox1
        '
        Me.Pbox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pbox1.BackColor = System.Drawing.Color.Gainsboro
        Me.Pbox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pbox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pbox1.Location = New System.Drawing.Point(7, 9)
        Me.Pbox1.Name = "Pbox1"
        Me.Pbox1.Size = New System.Drawing.Size(575, 464)
        Me.Pbox1.TabIndex = 153
        Me.Pbox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 243
        Me.Label1.Text = "Wire (mm)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(10, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 245
        Me.Label2.Text = "Needle (mm)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox1.Controls.Add(Me.txt_WireDiam)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_NeedleDiam)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(144, 67)
        Me.GroupBox1.TabIndex = 154
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dimensions"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox2.Controls.Add(Me.chk_TrueXYZ)
        Me.GroupBox2.Controls.Add(Me.chk_ScaleText)
        Me.GroupBox2.Controls.Add(Me.txt_SewingAreaMaxX)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txt_SewingAreaMinX)
        Me.GroupBox2.Controls.Add(Me.txt_SewingAreaMaxY)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txt_SewingAreaMinY)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(7, 81)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(144, 149)
        Me.GroupBox2.TabIndex = 245
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sewing area"
        '
        'chk_TrueXYZ
        '
        Me.chk_TrueXYZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_TrueXYZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_TrueXYZ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.chk_TrueXYZ.Location = New System.Drawing.Point(5, 125)
        Me.chk_TrueXYZ.Name = "chk_TrueXYZ"
        Me.chk_TrueXYZ.Size = New System.Drawing.Size(130, 17)
        Me.chk_TrueXYZ.TabIndex = 252
        Me.chk_TrueXYZ.Text = "Read true XYZ"
        Me.chk_TrueXYZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_TrueXYZ.UseVisualStyleBackColor = True
        '
        'chk_ScaleText
        '
        Me.chk_ScaleText.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_ScaleText.Checked = True
        Me.chk_ScaleText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_ScaleText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_ScaleText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.chk_ScaleText.Location = New System.Drawing.Point(5, 105)
        Me.chk_ScaleText.Name = "chk_ScaleText"
        Me.chk_ScaleText.Size = New System.Drawing.Size(130, 17)
        Me.chk_ScaleText.TabIndex = 251
        Me.chk_ScaleText.Text = "Enable scale text"
        Me.chk_ScaleText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_ScaleText.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(10, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 247
        Me.Label6.Text = "Max X (mm)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(10, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 249
        Me.Label7.Text = "Min X (mm)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(10, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 243
        Me.Label3.Text = "Max Y (mm)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(10, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 13)
        Me.Label16.TabIndex = 245
        Me.Label16.Text = "Min Y (mm)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txt_SlotRestart)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txt_SlotZ)
        Me.GroupBox3.Controls.Add(Me.txt_SlotX)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txt_SlotY)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(7, 238)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(144, 103)
        Me.GroupBox3.TabIndex = 246
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Input slots"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(1, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 13)
        Me.Label9.TabIndex = 249
        Me.Label9.Text = "Slot RESTART"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(1, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 247
        Me.Label8.Text = "Slot Z (needle)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(10, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 243
        Me.Label4.Text = "Slot X"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(10, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 245
        Me.Label5.Text = "Slot Y"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 489)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(752, 22)
        Me.StatusStrip1.TabIndex = 248
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel1
        '
        Me.StatusLabel1.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel1.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Size = New System.Drawing.Size(706, 17)
        Me.StatusLabel1.Spring = True
        Me.StatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_SaveBuffer
        '
        Me.btn_SaveBuffer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DesignerRectTracker1.IsActive = False
        DesignerRectTracker1.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker1.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_SaveBuffer.CenterPtTracker = DesignerRectTracker1
        CBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(140, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(0, Byte), Integer))}
        CBlendItems1.iPoint = New Single() {0.0!, 0.3978495!, 1.0!}
        Me.btn_SaveBuffer.ColorFillBlend = CBlendItems1
        CBlendItems2.iColor = New System.Drawing.Color() {System.Drawing.Color.Red, System.Drawing.Color.Orange, System.Drawing.Color.Orange}
        CBlendItems2.iPoint = New Single() {0.0!, 0.5!, 1.0!}
        Me.btn_SaveBuffer.ColorFillBlendChecked = CBlendItems2
        Me.btn_SaveBuffer.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_SaveBuffer.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_SaveBuffer.Corners.All = CType(6, Short)
        Me.btn_SaveBuffer.Corners.LowerLeft = CType(6, Short)
        Me.btn_SaveBuffer.Corners.LowerRight = CType(6, Short)
        Me.btn_SaveBuffer.Corners.UpperLeft = CType(6, Short)
        Me.btn_SaveBuffer.Corners.UpperRight = CType(6, Short)
        Me.btn_SaveBuffer.FillType = CalreTia.MyButton.eFillType.LinearVertical
        Me.btn_SaveBuffer.FillTypeChecked = CalreTia.MyButton.eFillType.LinearHorizontal
        Me.btn_SaveBuffer.FocalPoints.CenterPtX = 0.5073529!
        Me.btn_SaveBuffer.FocalPoints.CenterPtY = 0.2083333!
        Me.btn_SaveBuffer.FocalPoints.FocusPtX = 0.0!
        Me.btn_SaveBuffer.FocalPoints.FocusPtY = 0.0!
        Me.btn_SaveBuffer.FocalPointsChecked.CenterPtX = 0.5!
        Me.btn_SaveBuffer.FocalPointsChecked.CenterPtY = 0.5!
        Me.btn_SaveBuffer.FocalPointsChecked.FocusPtX = 0.0!
        Me.btn_SaveBuffer.FocalPointsChecked.FocusPtY = 0.0!
        DesignerRectTracker2.IsActive = False
        DesignerRectTracker2.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker2.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_SaveBuffer.FocusPtTracker = DesignerRectTracker2
        Me.btn_SaveBuffer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SaveBuffer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btn_SaveBuffer.Image = Nothing
        Me.btn_SaveBuffer.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_SaveBuffer.ImageIndex = 0
        Me.btn_SaveBuffer.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_SaveBuffer.Location = New System.Drawing.Point(82, 369)
        Me.btn_SaveBuffer.Name = "btn_SaveBuffer"
        Me.btn_SaveBuffer.Shape = CalreTia.MyButton.eShape.Rectangle
        Me.btn_SaveBuffer.SideImage = Nothing
        Me.btn_SaveBuffer.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_SaveBuffer.SideImageSize = New System.Drawing.Size(48, 48)
        Me.btn_SaveBuffer.Size = New System.Drawing.Size(63, 35)
        Me.btn_SaveBuffer.TabIndex = 251
        Me.btn_SaveBuffer.Text = "Save buffer"
        Me.btn_SaveBuffer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_SaveBuffer.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btn_SaveBuffer.TextMargin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.btn_SaveBuffer.TextShadow = System.Drawing.Color.Transparent
        '
        'btn_LoadBuffer
        '
        Me.btn_LoadBuffer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DesignerRectTracker3.IsActive = False
        DesignerRectTracker3.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker3.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_LoadBuffer.CenterPtTracker = DesignerRectTracker3
        CBlendItems3.iColor = New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(140, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(0, Byte), Integer))}
        CBlendItems3.iPoint = New Single() {0.0!, 0.3978495!, 1.0!}
        Me.btn_LoadBuffer.ColorFillBlend = CBlendItems3
        CBlendItems4.iColor = New System.Drawing.Color() {System.Drawing.Color.Red, System.Drawing.Color.Orange, System.Drawing.Color.Orange}
        CBlendItems4.iPoint = New Single() {0.0!, 0.5!, 1.0!}
        Me.btn_LoadBuffer.ColorFillBlendChecked = CBlendItems4
        Me.btn_LoadBuffer.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_LoadBuffer.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_LoadBuffer.Corners.All = CType(6, Short)
        Me.btn_LoadBuffer.Corners.LowerLeft = CType(6, Short)
        Me.btn_LoadBuffer.Corners.LowerRight = CType(6, Short)
        Me.btn_LoadBuffer.Corners.UpperLeft = CType(6, Short)
        Me.btn_LoadBuffer.Corners.UpperRight = CType(6, Short)
        Me.btn_LoadBuffer.FillType = CalreTia.MyButton.eFillType.LinearVertical
        Me.btn_LoadBuffer.FillTypeChecked = CalreTia.MyButton.eFillType.LinearHorizontal
        Me.btn_LoadBuffer.FocalPoints.CenterPtX = 0.5073529!
        Me.btn_LoadBuffer.FocalPoints.CenterPtY = 0.2083333!
        Me.btn_LoadBuffer.FocalPoints.FocusPtX = 0.0!
        Me.btn_LoadBuffer.FocalPoints.FocusPtY = 0.0!
        Me.btn_LoadBuffer.FocalPointsChecked.CenterPtX = 0.5!
        Me.btn_LoadBuffer.FocalPointsChecked.CenterPtY = 0.5!
        Me.btn_LoadBuffer.FocalPointsChecked.FocusPtX = 0.0!
        Me.btn_LoadBuffer.FocalPointsChecked.FocusPtY = 0.0!
        DesignerRectTracker4.IsActive = False
        DesignerRectTracker4.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker4.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_LoadBuffer.FocusPtTracker = DesignerRectTracker4
        Me.btn_LoadBuffer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LoadBuffer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btn_LoadBuffer.Image = Nothing
        Me.btn_LoadBuffer.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_LoadBuffer.ImageIndex = 0
        Me.btn_LoadBuffer.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_LoadBuffer.Location = New System.Drawing.Point(11, 369)
        Me.btn_LoadBuffer.Name = "btn_LoadBuffer"
        Me.btn_LoadBuffer.Shape = CalreTia.MyButton.eShape.Rectangle
        Me.btn_LoadBuffer.SideImage = Nothing
        Me.btn_LoadBuffer.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_LoadBuffer.SideImageSize = New System.Drawing.Size(48, 48)
        Me.btn_LoadBuffer.Size = New System.Drawing.Size(64, 35)
        Me.btn_LoadBuffer.TabIndex = 250
        Me.btn_LoadBuffer.Text = "Load buffer"
        Me.btn_LoadBuffer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_LoadBuffer.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btn_LoadBuffer.TextMargin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.btn_LoadBuffer.TextShadow = System.Drawing.Color.Transparent
        '
        'btn_ResetDimensions
        '
        Me.btn_ResetDimensions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DesignerRectTracker5.IsActive = False
        DesignerRectTracker5.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker5.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_ResetDimensions.CenterPtTracker = DesignerRectTracker5
        CBlendItems5.iColor = New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(140, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(0, Byte), Integer))}
        CBlendItems5.iPoint = New Single() {0.0!, 0.3978495!, 1.0!}
        Me.btn_ResetDimensions.ColorFillBlend = CBlendItems5
        CBlendItems6.iColor = New System.Drawing.Color() {System.Drawing.Color.Red, System.Drawing.Color.Orange, System.Drawing.Color.Orange}
        CBlendItems6.iPoint = New Single() {0.0!, 0.5!, 1.0!}
        Me.btn_ResetDimensions.ColorFillBlendChecked = CBlendItems6
        Me.btn_ResetDimensions.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_ResetDimensions.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_ResetDimensions.Corners.All = CType(6, Short)
        Me.btn_ResetDimensions.Corners.LowerLeft = CType(6, Short)
        Me.btn_ResetDimensions.Corners.LowerRight = CType(6, Short)
        Me.btn_ResetDimensions.Corners.UpperLeft = CType(6, Short)
        Me.btn_ResetDimensions.Corners.UpperRight = CType(6, Short)
        Me.btn_ResetDimensions.FillType = CalreTia.MyButton.eFillType.LinearVertical
        Me.btn_ResetDimensions.FillTypeChecked = CalreTia.MyButton.eFillType.LinearHorizontal
        Me.btn_ResetDimensions.FocalPoints.CenterPtX = 0.5073529!
        Me.btn_ResetDimensions.FocalPoints.CenterPtY = 0.2083333!
        Me.btn_ResetDimensions.FocalPoints.FocusPtX = 0.0!
        Me.btn_ResetDimensions.FocalPoints.FocusPtY = 0.0!
        Me.btn_ResetDimensions.FocalPointsChecked.CenterPtX = 0.5!
        Me.btn_ResetDimensions.FocalPointsChecked.CenterPtY = 0.5!
        Me.btn_ResetDimensions.FocalPointsChecked.FocusPtX = 0.0!
        Me.btn_ResetDimensions.FocalPointsChecked.FocusPtY = 0.0!
        DesignerRectTracker6.IsActive = False
        DesignerRectTracker6.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker6.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_ResetDimensions.FocusPtTracker = DesignerRectTracker6
        Me.btn_ResetDimensions.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ResetDimensions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btn_ResetDimensions.Image = Nothing
        Me.btn_ResetDimensions.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_ResetDimensions.ImageIndex = 0
        Me.btn_ResetDimensions.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_ResetDimensions.Location = New System.Drawing.Point(10, 411)
        Me.btn_ResetDimensions.Name = "btn_ResetDimensions"
        Me.btn_ResetDimensions.Shape = CalreTia.MyButton.eShape.Rectangle
        Me.btn_ResetDimensions.SideImage = Nothing
        Me.btn_ResetDimensions.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ResetDimensions.SideImageSize = New System.Drawing.Size(48, 48)
        Me.btn_ResetDimensions.Size = New System.Drawing.Size(136, 30)
        Me.btn_ResetDimensions.TabIndex = 249
        Me.btn_ResetDimensions.Text = "Reset dimensions"
        Me.btn_ResetDimensions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_ResetDimensions.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btn_ResetDimensions.TextMargin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.btn_ResetDimensions.TextShadow = System.Drawing.Color.Transparent
        '
        'btn_Restart
        '
        Me.btn_Restart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DesignerRectTracker7.IsActive = False
        DesignerRectTracker7.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker7.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_Restart.CenterPtTracker = DesignerRectTracker7
        CBlendItems7.iColor = New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(140, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(0, Byte), Integer))}
        CBlendItems7.iPoint = New Single() {0.0!, 0.3978495!, 1.0!}
        Me.btn_Restart.ColorFillBlend = CBlendItems7
        CBlendItems8.iColor = New System.Drawing.Color() {System.Drawing.Color.Red, System.Drawing.Color.Orange, System.Drawing.Color.Orange}
        CBlendItems8.iPoint = New Single() {0.0!, 0.5!, 1.0!}
        Me.btn_Restart.ColorFillBlendChecked = CBlendItems8
        Me.btn_Restart.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_Restart.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_Restart.Corners.All = CType(6, Short)
        Me.btn_Restart.Corners.LowerLeft = CType(6, Short)
        Me.btn_Restart.Corners.LowerRight = CType(6, Short)
        Me.btn_Restart.Corners.UpperLeft = CType(6, Short)
        Me.btn_Restart.Corners.UpperRight = CType(6, Short)
        Me.btn_Restart.FillType = CalreTia.MyButton.eFillType.LinearVertical
        Me.btn_Restart.FillTypeChecked = CalreTia.MyButton.eFillType.LinearHorizontal
        Me.btn_Restart.FocalPoints.CenterPtX = 0.5073529!
        Me.btn_Restart.FocalPoints.CenterPtY = 0.2083333!
        Me.btn_Restart.FocalPoints.FocusPtX = 0.0!
        Me.btn_Restart.FocalPoints.FocusPtY = 0.0!
        Me.btn_Restart.FocalPointsChecked.CenterPtX = 0.5!
        Me.btn_Restart.FocalPointsChecked.CenterPtY = 0.5!
        Me.btn_Restart.FocalPointsChecked.FocusPtX = 0.0!
        Me.btn_Restart.FocalPointsChecked.FocusPtY = 0.0!
        DesignerRectTracker8.IsActive = False
        DesignerRectTracker8.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker8.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_Restart.FocusPtTracker = DesignerRectTracker8
        Me.btn_Restart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Restart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btn_Restart.Image = Nothing
        Me.btn_Restart.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Restart.ImageIndex = 0
        Me.btn_Restart.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_Restart.Location = New System.Drawing.Point(10, 454)
        Me.btn_Restart.Name = "btn_Restart"
        Me.btn_Restart.Shape = CalreTia.MyButton.eShape.Rectangle
        Me.btn_Restart.SideImage = Nothing
        Me.btn_Restart.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Restart.SideImageSize = New System.Drawing.Size(48, 48)
        Me.btn_Restart.Size = New System.Drawing.Size(136, 28)
        Me.btn_Restart.TabIndex = 247
        Me.btn_Restart.Text = "RESTART"
        Me.btn_Restart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Restart.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btn_Restart.TextMargin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.btn_Restart.TextShadow = System.Drawing.Color.Transparent
        '
        'txt_SlotRestart
        '
        Me.txt_SlotRestart.ArrowsIncrement = 1.0R
        Me.txt_SlotRestart.BackColor = System.Drawing.Color.MintCream
        Me.txt_SlotRestart.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SlotRestart.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SlotRestart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SlotRestart.Increment = 0.2R
        Me.txt_SlotRestart.Location = New System.Drawing.Point(101, 77)
        Me.txt_SlotRestart.MaxValue = 999.0R
        Me.txt_SlotRestart.MinValue = 0.0R
        Me.txt_SlotRestart.Multiline = True
        Me.txt_SlotRestart.Name = "txt_SlotRestart"
        Me.txt_SlotRestart.NumericValue = 8.0R
        Me.txt_SlotRestart.NumericValueInteger = 8
        Me.txt_SlotRestart.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SlotRestart.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SlotRestart.RoundingStep = 0.0R
        Me.txt_SlotRestart.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SlotRestart.Size = New System.Drawing.Size(35, 15)
        Me.txt_SlotRestart.SuppressZeros = True
        Me.txt_SlotRestart.TabIndex = 250
        Me.txt_SlotRestart.Text = "8"
        Me.txt_SlotRestart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SlotZ
        '
        Me.txt_SlotZ.ArrowsIncrement = 1.0R
        Me.txt_SlotZ.BackColor = System.Drawing.Color.MintCream
        Me.txt_SlotZ.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SlotZ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SlotZ.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SlotZ.Increment = 0.2R
        Me.txt_SlotZ.Location = New System.Drawing.Point(101, 57)
        Me.txt_SlotZ.MaxValue = 999.0R
        Me.txt_SlotZ.MinValue = 0.0R
        Me.txt_SlotZ.Multiline = True
        Me.txt_SlotZ.Name = "txt_SlotZ"
        Me.txt_SlotZ.NumericValue = 5.0R
        Me.txt_SlotZ.NumericValueInteger = 5
        Me.txt_SlotZ.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SlotZ.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SlotZ.RoundingStep = 0.0R
        Me.txt_SlotZ.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SlotZ.Size = New System.Drawing.Size(35, 15)
        Me.txt_SlotZ.SuppressZeros = True
        Me.txt_SlotZ.TabIndex = 248
        Me.txt_SlotZ.Text = "5"
        Me.txt_SlotZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SlotX
        '
        Me.txt_SlotX.ArrowsIncrement = 1.0R
        Me.txt_SlotX.BackColor = System.Drawing.Color.MintCream
        Me.txt_SlotX.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SlotX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SlotX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SlotX.Increment = 0.2R
        Me.txt_SlotX.Location = New System.Drawing.Point(101, 17)
        Me.txt_SlotX.MaxValue = 999.0R
        Me.txt_SlotX.MinValue = 0.0R
        Me.txt_SlotX.Multiline = True
        Me.txt_SlotX.Name = "txt_SlotX"
        Me.txt_SlotX.NumericValue = 1.0R
        Me.txt_SlotX.NumericValueInteger = 1
        Me.txt_SlotX.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SlotX.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SlotX.RoundingStep = 0.0R
        Me.txt_SlotX.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SlotX.Size = New System.Drawing.Size(35, 15)
        Me.txt_SlotX.SuppressZeros = True
        Me.txt_SlotX.TabIndex = 244
        Me.txt_SlotX.Text = "1"
        Me.txt_SlotX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SlotY
        '
        Me.txt_SlotY.ArrowsIncrement = 1.0R
        Me.txt_SlotY.BackColor = System.Drawing.Color.MintCream
        Me.txt_SlotY.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SlotY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SlotY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SlotY.Increment = 0.2R
        Me.txt_SlotY.Location = New System.Drawing.Point(101, 37)
        Me.txt_SlotY.MaxValue = 999.0R
        Me.txt_SlotY.MinValue = 0.0R
        Me.txt_SlotY.Multiline = True
        Me.txt_SlotY.Name = "txt_SlotY"
        Me.txt_SlotY.NumericValue = 3.0R
        Me.txt_SlotY.NumericValueInteger = 3
        Me.txt_SlotY.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SlotY.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SlotY.RoundingStep = 0.0R
        Me.txt_SlotY.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SlotY.Size = New System.Drawing.Size(35, 15)
        Me.txt_SlotY.SuppressZeros = True
        Me.txt_SlotY.TabIndex = 246
        Me.txt_SlotY.Text = "3"
        Me.txt_SlotY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SewingAreaMaxX
        '
        Me.txt_SewingAreaMaxX.ArrowsIncrement = 1.0R
        Me.txt_SewingAreaMaxX.BackColor = System.Drawing.Color.MintCream
        Me.txt_SewingAreaMaxX.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SewingAreaMaxX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SewingAreaMaxX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SewingAreaMaxX.Increment = 1.0R
        Me.txt_SewingAreaMaxX.Location = New System.Drawing.Point(101, 63)
        Me.txt_SewingAreaMaxX.MaxValue = 9999.0R
        Me.txt_SewingAreaMaxX.MinValue = -9999.0R
        Me.txt_SewingAreaMaxX.Multiline = True
        Me.txt_SewingAreaMaxX.Name = "txt_SewingAreaMaxX"
        Me.txt_SewingAreaMaxX.NumericValue = 200.0R
        Me.txt_SewingAreaMaxX.NumericValueInteger = 200
        Me.txt_SewingAreaMaxX.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SewingAreaMaxX.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SewingAreaMaxX.RoundingStep = 0.0R
        Me.txt_SewingAreaMaxX.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SewingAreaMaxX.Size = New System.Drawing.Size(35, 15)
        Me.txt_SewingAreaMaxX.SuppressZeros = True
        Me.txt_SewingAreaMaxX.TabIndex = 248
        Me.txt_SewingAreaMaxX.Text = "200"
        Me.txt_SewingAreaMaxX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SewingAreaMinX
        '
        Me.txt_SewingAreaMinX.ArrowsIncrement = 1.0R
        Me.txt_SewingAreaMinX.BackColor = System.Drawing.Color.MintCream
        Me.txt_SewingAreaMinX.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SewingAreaMinX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SewingAreaMinX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SewingAreaMinX.Increment = 1.0R
        Me.txt_SewingAreaMinX.Location = New System.Drawing.Point(101, 82)
        Me.txt_SewingAreaMinX.MaxValue = 9999.0R
        Me.txt_SewingAreaMinX.MinValue = -9999.0R
        Me.txt_SewingAreaMinX.Multiline = True
        Me.txt_SewingAreaMinX.Name = "txt_SewingAreaMinX"
        Me.txt_SewingAreaMinX.NumericValue = 0.0R
        Me.txt_SewingAreaMinX.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SewingAreaMinX.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SewingAreaMinX.RoundingStep = 0.0R
        Me.txt_SewingAreaMinX.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SewingAreaMinX.Size = New System.Drawing.Size(35, 15)
        Me.txt_SewingAreaMinX.SuppressZeros = True
        Me.txt_SewingAreaMinX.TabIndex = 250
        Me.txt_SewingAreaMinX.Text = "0"
        Me.txt_SewingAreaMinX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SewingAreaMaxY
        '
        Me.txt_SewingAreaMaxY.ArrowsIncrement = 1.0R
        Me.txt_SewingAreaMaxY.BackColor = System.Drawing.Color.MintCream
        Me.txt_SewingAreaMaxY.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SewingAreaMaxY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SewingAreaMaxY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SewingAreaMaxY.Increment = 1.0R
        Me.txt_SewingAreaMaxY.Location = New System.Drawing.Point(101, 22)
        Me.txt_SewingAreaMaxY.MaxValue = 9999.0R
        Me.txt_SewingAreaMaxY.MinValue = -9999.0R
        Me.txt_SewingAreaMaxY.Multiline = True
        Me.txt_SewingAreaMaxY.Name = "txt_SewingAreaMaxY"
        Me.txt_SewingAreaMaxY.NumericValue = 100.0R
        Me.txt_SewingAreaMaxY.NumericValueInteger = 100
        Me.txt_SewingAreaMaxY.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SewingAreaMaxY.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SewingAreaMaxY.RoundingStep = 0.0R
        Me.txt_SewingAreaMaxY.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SewingAreaMaxY.Size = New System.Drawing.Size(35, 15)
        Me.txt_SewingAreaMaxY.SuppressZeros = True
        Me.txt_SewingAreaMaxY.TabIndex = 244
        Me.txt_SewingAreaMaxY.Text = "100"
        Me.txt_SewingAreaMaxY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SewingAreaMinY
        '
        Me.txt_SewingAreaMinY.ArrowsIncrement = 1.0R
        Me.txt_SewingAreaMinY.BackColor = System.Drawing.Color.MintCream
        Me.txt_SewingAreaMinY.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SewingAreaMinY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SewingAreaMinY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SewingAreaMinY.Increment = 1.0R
        Me.txt_SewingAreaMinY.Location = New System.Drawing.Point(101, 41)
        Me.txt_SewingAreaMinY.MaxValue = 9999.0R
        Me.txt_SewingAreaMinY.MinValue = -9999.0R
        Me.txt_SewingAreaMinY.Multiline = True
        Me.txt_SewingAreaMinY.Name = "txt_SewingAreaMinY"
        Me.txt_SewingAreaMinY.NumericValue = 0.0R
        Me.txt_SewingAreaMinY.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SewingAreaMinY.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SewingAreaMinY.RoundingStep = 0.0R
        Me.txt_SewingAreaMinY.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SewingAreaMinY.Size = New System.Drawing.Size(35, 15)
        Me.txt_SewingAreaMinY.SuppressZeros = True
        Me.txt_SewingAreaMinY.TabIndex = 246
        Me.txt_SewingAreaMinY.Text = "0"
        Me.txt_SewingAreaMinY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_WireDiam
        '
        Me.txt_WireDiam.ArrowsIncrement = 0.1R
        Me.txt_WireDiam.BackColor = System.Drawing.Color.MintCream
        Me.txt_WireDiam.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_WireDiam.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_WireDiam.Decimals = 1
        Me.txt_WireDiam.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_WireDiam.Increment = 0.1R
        Me.txt_WireDiam.Location = New System.Drawing.Point(101, 22)
        Me.txt_WireDiam.MaxValue = 9.0R
        Me.txt_WireDiam.MinValue = 0.0R
        Me.txt_WireDiam.Multiline = True
        Me.txt_WireDiam.Name = "txt_WireDiam"
        Me.txt_WireDiam.NumericValue = 1.0R
        Me.txt_WireDiam.NumericValueInteger = 1
        Me.txt_WireDiam.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_WireDiam.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_WireDiam.RoundingStep = 0.0R
        Me.txt_WireDiam.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_WireDiam.Size = New System.Drawing.Size(35, 15)
        Me.txt_WireDiam.SuppressZeros = True
        Me.txt_WireDiam.TabIndex = 244
        Me.txt_WireDiam.Text = "1"
        Me.txt_WireDiam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_NeedleDiam
        '
        Me.txt_NeedleDiam.ArrowsIncrement = 0.1R
        Me.txt_NeedleDiam.BackColor = System.Drawing.Color.MintCream
        Me.txt_NeedleDiam.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_NeedleDiam.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_NeedleDiam.Decimals = 1
        Me.txt_NeedleDiam.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NeedleDiam.Increment = 0.1R
        Me.txt_NeedleDiam.Location = New System.Drawing.Point(101, 41)
        Me.txt_NeedleDiam.MaxValue = 9.0R
        Me.txt_NeedleDiam.MinValue = 0.0R
        Me.txt_NeedleDiam.Multiline = True
        Me.txt_NeedleDiam.Name = "txt_NeedleDiam"
        Me.txt_NeedleDiam.NumericValue = 1.0R
        Me.txt_NeedleDiam.NumericValueInteger = 1
        Me.txt_NeedleDiam.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_NeedleDiam.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_NeedleDiam.RoundingStep = 0.0R
        Me.txt_NeedleDiam.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_NeedleDiam.Size = New System.Drawing.Size(35, 15)
        Me.txt_NeedleDiam.SuppressZeros = True
        Me.txt_NeedleDiam.TabIndex = 246
        Me.txt_NeedleDiam.Text = "1"
        Me.txt_NeedleDiam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(752, 511)
        Me.Controls.Add(Me.btn_SaveBuffer)
        Me.Controls.Add(Me.btn_LoadBuffer)
        Me.Controls.Add(Me.btn_ResetDimensions)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btn_Restart)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(400, 200)
        Me.Name = "Form1"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "WELTANOR SewScope"
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.Pbox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Pbox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_NeedleDiam As MyTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_WireDiam As MyTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_SewingAreaMaxY As MyTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_SewingAreaMinY As MyTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_SlotX As MyTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_SlotY As MyTextBox
    Friend WithEvents btn_Restart As MyButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txt_SewingAreaMaxX As MyTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_SewingAreaMinX As MyTextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btn_ResetDimensions As MyButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_SlotZ As MyTextBox
    Friend WithEvents chk_ScaleText As System.Windows.Forms.CheckBox
    Friend WithEvents chk_TrueXYZ As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_SlotRestart As MyTextBox
    Friend WithEvents btn_LoadBuffer As MyButton
    Friend WithEvents btn_SaveBuffer As MyButton

End Class
