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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_CodeType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Margin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_Version = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_ErrorCorrection = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rtb_Text = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_VerticalSize = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_Resolution = New System.Windows.Forms.TextBox()
        Me.btn_SaveImage = New System.Windows.Forms.Button()
        Me.Pbox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_Status = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmb_DecoderType = New System.Windows.Forms.ComboBox()
        Me.lbl_DecoderHint = New System.Windows.Forms.Label()
        Me.btn_DecodeImage = New System.Windows.Forms.Button()
        Me.txt_Decoded = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Pbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_CodeType)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_Margin)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_Version)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_ErrorCorrection)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(210, 124)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Code"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.Text = "Type"
        '
        'cmb_CodeType
        '
        Me.cmb_CodeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CodeType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_CodeType.Items.AddRange(New Object() {"QR_CODE", "AZTEC", "DATA_MATRIX", "PDF_417", "CODE_128", "CODE_39", "CODE_93", "CODABAR", "EAN_13", "EAN_8", "ITF", "MSI", "PLESSEY", "UPC_A", "UPC_E"})
        Me.cmb_CodeType.Location = New System.Drawing.Point(70, 19)
        Me.cmb_CodeType.Name = "cmb_CodeType"
        Me.cmb_CodeType.Size = New System.Drawing.Size(130, 21)
        Me.cmb_CodeType.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(6, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.Text = "Margin (mm)"
        '
        'txt_Margin
        '
        Me.txt_Margin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Margin.Location = New System.Drawing.Point(150, 46)
        Me.txt_Margin.Name = "txt_Margin"
        Me.txt_Margin.Size = New System.Drawing.Size(50, 22)
        Me.txt_Margin.TabIndex = 2
        Me.txt_Margin.Text = "2"
        Me.txt_Margin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(6, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 13)
        Me.Label3.Text = "Version (0 = auto)"
        '
        'txt_Version
        '
        Me.txt_Version.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Version.Location = New System.Drawing.Point(150, 72)
        Me.txt_Version.Name = "txt_Version"
        Me.txt_Version.Size = New System.Drawing.Size(50, 22)
        Me.txt_Version.TabIndex = 3
        Me.txt_Version.Text = "0"
        Me.txt_Version.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(6, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 13)
        Me.Label4.Text = "Error correction (1-4)"
        '
        'txt_ErrorCorrection
        '
        Me.txt_ErrorCorrection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ErrorCorrection.Location = New System.Drawing.Point(150, 98)
        Me.txt_ErrorCorrection.Name = "txt_ErrorCorrection"
        Me.txt_ErrorCorrection.Size = New System.Drawing.Size(50, 22)
        Me.txt_ErrorCorrection.TabIndex = 4
        Me.txt_ErrorCorrection.Text = "1"
        Me.txt_ErrorCorrection.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox2.Controls.Add(Me.rtb_Text)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 160)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Text"
        '
        'rtb_Text
        '
        Me.rtb_Text.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtb_Text.Location = New System.Drawing.Point(8, 20)
        Me.rtb_Text.Name = "rtb_Text"
        Me.rtb_Text.Size = New System.Drawing.Size(194, 132)
        Me.rtb_Text.TabIndex = 6
        Me.rtb_Text.Text = "Hello"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txt_VerticalSize)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txt_Resolution)
        Me.GroupBox3.Controls.Add(Me.btn_SaveImage)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 302)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(210, 110)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Output"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(6, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 13)
        Me.Label5.Text = "Height (mm)"
        '
        'txt_VerticalSize
        '
        Me.txt_VerticalSize.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_VerticalSize.Location = New System.Drawing.Point(150, 20)
        Me.txt_VerticalSize.Name = "txt_VerticalSize"
        Me.txt_VerticalSize.Size = New System.Drawing.Size(50, 22)
        Me.txt_VerticalSize.TabIndex = 8
        Me.txt_VerticalSize.Text = "30"
        Me.txt_VerticalSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(6, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 13)
        Me.Label6.Text = "Resolution (dpi)"
        '
        'txt_Resolution
        '
        Me.txt_Resolution.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Resolution.Location = New System.Drawing.Point(150, 46)
        Me.txt_Resolution.Name = "txt_Resolution"
        Me.txt_Resolution.Size = New System.Drawing.Size(50, 22)
        Me.txt_Resolution.TabIndex = 9
        Me.txt_Resolution.Text = "300"
        Me.txt_Resolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_SaveImage
        '
        Me.btn_SaveImage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SaveImage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btn_SaveImage.Location = New System.Drawing.Point(8, 74)
        Me.btn_SaveImage.Name = "btn_SaveImage"
        Me.btn_SaveImage.Size = New System.Drawing.Size(194, 28)
        Me.btn_SaveImage.TabIndex = 10
        Me.btn_SaveImage.Text = "Save image"
        '
        'Pbox1
        '
        Me.Pbox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pbox1.BackColor = System.Drawing.Color.Gainsboro
        Me.Pbox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pbox1.Location = New System.Drawing.Point(226, 10)
        Me.Pbox1.Name = "Pbox1"
        Me.Pbox1.Size = New System.Drawing.Size(526, 300)
        Me.Pbox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pbox1.TabStop = False
        '
        'lbl_Status
        '
        Me.lbl_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Status.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Status.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lbl_Status.Location = New System.Drawing.Point(226, 314)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(526, 18)
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox4.Controls.Add(Me.cmb_DecoderType)
        Me.GroupBox4.Controls.Add(Me.lbl_DecoderHint)
        Me.GroupBox4.Controls.Add(Me.btn_DecodeImage)
        Me.GroupBox4.Controls.Add(Me.txt_Decoded)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(226, 336)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(526, 110)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Decode"
        '
        'cmb_DecoderType
        '
        Me.cmb_DecoderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DecoderType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_DecoderType.Items.AddRange(New Object() {"All QR codes and BAR codes", "All QR codes", "QR_CODE", "AZTEC", "DATA_MATRIX", "PDF_417", "All alphanumeric BAR codes", "CODE_128", "CODE_39", "CODE_93", "All numeric BAR codes", "CODABAR", "EAN_13", "EAN_8", "ITF", "MSI", "PLESSEY", "UPC_A", "UPC_E"})
        Me.cmb_DecoderType.Location = New System.Drawing.Point(8, 20)
        Me.cmb_DecoderType.Name = "cmb_DecoderType"
        Me.cmb_DecoderType.Size = New System.Drawing.Size(200, 21)
        Me.cmb_DecoderType.TabIndex = 12
        '
        'lbl_DecoderHint
        '
        Me.lbl_DecoderHint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DecoderHint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lbl_DecoderHint.Location = New System.Drawing.Point(216, 23)
        Me.lbl_DecoderHint.Name = "lbl_DecoderHint"
        Me.lbl_DecoderHint.Size = New System.Drawing.Size(302, 13)
        '
        'btn_DecodeImage
        '
        Me.btn_DecodeImage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DecodeImage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btn_DecodeImage.Location = New System.Drawing.Point(8, 48)
        Me.btn_DecodeImage.Name = "btn_DecodeImage"
        Me.btn_DecodeImage.Size = New System.Drawing.Size(120, 28)
        Me.btn_DecodeImage.TabIndex = 13
        Me.btn_DecodeImage.Text = "Decode image"
        '
        'txt_Decoded
        '
        Me.txt_Decoded.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Decoded.Location = New System.Drawing.Point(136, 48)
        Me.txt_Decoded.Multiline = True
        Me.txt_Decoded.Name = "txt_Decoded"
        Me.txt_Decoded.ReadOnly = True
        Me.txt_Decoded.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Decoded.Size = New System.Drawing.Size(382, 54)
        Me.txt_Decoded.TabIndex = 14
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(760, 454)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.Pbox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimumSize = New System.Drawing.Size(600, 480)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Pbox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_CodeType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Margin As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Version As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_ErrorCorrection As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rtb_Text As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_VerticalSize As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_Resolution As System.Windows.Forms.TextBox
    Friend WithEvents btn_SaveImage As System.Windows.Forms.Button
    Friend WithEvents Pbox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_DecoderType As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_DecoderHint As System.Windows.Forms.Label
    Friend WithEvents btn_DecodeImage As System.Windows.Forms.Button
    Friend WithEvents txt_Decoded As System.Windows.Forms.TextBox

End Class
