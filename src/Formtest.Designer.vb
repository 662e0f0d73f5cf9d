Partial Class Formtest
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Formtest))
        Me.TextBox26010 = New System.Windows.Forms.TextBox
        Me.TextBox28010 = New System.Windows.Forms.TextBox
        Me.TextBox38010 = New System.Windows.Forms.TextBox
        Me.Label260 = New System.Windows.Forms.Label
        Me.Label280 = New System.Windows.Forms.Label
        Me.Label380 = New System.Windows.Forms.Label
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBoxa260 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxa280 = New System.Windows.Forms.TextBox
        Me.TextBoxa380 = New System.Windows.Forms.TextBox
        Me.TextBoxb260 = New System.Windows.Forms.TextBox
        Me.TextBoxb280 = New System.Windows.Forms.TextBox
        Me.TextBoxb380 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBoxSamplea260 = New System.Windows.Forms.TextBox
        Me.TextBoxSamplea280 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBoxSamplea380 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBoxSampleb260 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBoxSampleb280 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBoxSampleb380 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBoxAbsb380 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBoxAbsb280 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBoxAbsb260 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBoxAbsa380 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBoxAbsa280 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBoxAbsa260 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Int28002L = New System.Windows.Forms.Label
        Me.Int26002L = New System.Windows.Forms.Label
        Me.L280Int02 = New System.Windows.Forms.Label
        Me.Int28002 = New System.Windows.Forms.Label
        Me.L260Int02 = New System.Windows.Forms.Label
        Me.Int26002 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.CheckBoxCali = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Int28010L = New System.Windows.Forms.Label
        Me.Int26010L = New System.Windows.Forms.Label
        Me.L280Int10 = New System.Windows.Forms.Label
        Me.L260Int10 = New System.Windows.Forms.Label
        Me.Int28010 = New System.Windows.Forms.Label
        Me.Int26010 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TB28_02 = New System.Windows.Forms.TextBox
        Me.ComboBoxSampleType = New System.Windows.Forms.ComboBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.TB26_02 = New System.Windows.Forms.TextBox
        Me.TB38_02 = New System.Windows.Forms.TextBox
        Me.TBNo = New System.Windows.Forms.TextBox
        Me.TB28_10 = New System.Windows.Forms.TextBox
        Me.ButIntenEv = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.TBRun = New System.Windows.Forms.TextBox
        Me.TB38_10 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.CheckBoxDualwave = New System.Windows.Forms.CheckBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.TB26_10 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextBoxDate = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.CheckBoxHelp = New System.Windows.Forms.CheckBox
        Me.CheckBoxMVM = New System.Windows.Forms.CheckBox
        Me.TextBoxNo = New System.Windows.Forms.TextBox
        Me.LabelSampleID = New System.Windows.Forms.Label
        Me.LabelUt = New System.Windows.Forms.Label
        Me.TextBoxSampleID = New System.Windows.Forms.TextBox
        Me.TextBoxCoef = New System.Windows.Forms.TextBox
        Me.CheckBoxStartCal = New System.Windows.Forms.CheckBox
        Me.TextBoxcon10 = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonCleanData = New System.Windows.Forms.Button
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.ButtonBlank = New System.Windows.Forms.Button
        Me.ButtonReport = New System.Windows.Forms.Button
        Me.ButtonMeasure = New System.Windows.Forms.Button
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.ButtonRe_calculate = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ButtonSaveCal = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextBoxcoef10 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.TextBoxCon02 = New System.Windows.Forms.TextBox
        Me.TextBox38002 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBoxCoef02 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextBox28002 = New System.Windows.Forms.TextBox
        Me.TextBox26002 = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolTipHelpBt = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDialog2 = New System.Windows.Forms.PrintDialog
        Me.PrintDialog3 = New System.Windows.Forms.PrintDialog
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Form1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Form1BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.Form1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Form1BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox26010
        '
        Me.TextBox26010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox26010.Location = New System.Drawing.Point(68, 32)
        Me.TextBox26010.Name = "TextBox26010"
        Me.TextBox26010.Size = New System.Drawing.Size(60, 20)
        Me.TextBox26010.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TextBox26010, "The sample absorbance value at 260 nm represented")
        '
        'TextBox28010
        '
        Me.TextBox28010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox28010.Location = New System.Drawing.Point(68, 57)
        Me.TextBox28010.Name = "TextBox28010"
        Me.TextBox28010.Size = New System.Drawing.Size(60, 20)
        Me.TextBox28010.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TextBox28010, "The sample absorbance value at 280 nm represented")
        '
        'TextBox38010
        '
        Me.TextBox38010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox38010.Location = New System.Drawing.Point(15, 87)
        Me.TextBox38010.Name = "TextBox38010"
        Me.TextBox38010.Size = New System.Drawing.Size(16, 20)
        Me.TextBox38010.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TextBox38010, "The ratio of sample absorbance at 260 and 280 nm." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "A ratio of ~1.8 is generally accepted as ""pure"" for DNA." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "A ratio of ~2.0 is generally accepted as ""pure"" for RNA." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.TextBox38010.Visible = False
        '
        'Label260
        '
        Me.Label260.AutoSize = True
        Me.Label260.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label260.Location = New System.Drawing.Point(22, 35)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(32, 13)
        Me.Label260.TabIndex = 12
        Me.Label260.Text = "A260"
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label280.Location = New System.Drawing.Point(22, 60)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(32, 13)
        Me.Label280.TabIndex = 13
        Me.Label280.Text = "A280"
        '
        'Label380
        '
        Me.Label380.AutoSize = True
        Me.Label380.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label380.Location = New System.Drawing.Point(6, 91)
        Me.Label380.Name = "Label380"
        Me.Label380.Size = New System.Drawing.Size(0, 16)
        Me.Label380.TabIndex = 14
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(26, 82)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 42)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TextBoxa260
        '
        Me.TextBoxa260.Location = New System.Drawing.Point(51, 536)
        Me.TextBoxa260.Name = "TextBoxa260"
        Me.TextBoxa260.Size = New System.Drawing.Size(57, 20)
        Me.TextBoxa260.TabIndex = 18
        Me.TextBoxa260.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 543)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "a260"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 579)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "a280"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 618)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "a380"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 653)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "b260"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 696)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "b280"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 535)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "b380"
        Me.Label6.Visible = False
        '
        'TextBoxa280
        '
        Me.TextBoxa280.Location = New System.Drawing.Point(51, 576)
        Me.TextBoxa280.Name = "TextBoxa280"
        Me.TextBoxa280.Size = New System.Drawing.Size(57, 20)
        Me.TextBoxa280.TabIndex = 25
        Me.TextBoxa280.Visible = False
        '
        'TextBoxa380
        '
        Me.TextBoxa380.Location = New System.Drawing.Point(51, 614)
        Me.TextBoxa380.Name = "TextBoxa380"
        Me.TextBoxa380.Size = New System.Drawing.Size(57, 20)
        Me.TextBoxa380.TabIndex = 26
        Me.TextBoxa380.Visible = False
        '
        'TextBoxb260
        '
        Me.TextBoxb260.Location = New System.Drawing.Point(52, 650)
        Me.TextBoxb260.Name = "TextBoxb260"
        Me.TextBoxb260.Size = New System.Drawing.Size(58, 20)
        Me.TextBoxb260.TabIndex = 27
        Me.TextBoxb260.Visible = False
        '
        'TextBoxb280
        '
        Me.TextBoxb280.Location = New System.Drawing.Point(52, 692)
        Me.TextBoxb280.Name = "TextBoxb280"
        Me.TextBoxb280.Size = New System.Drawing.Size(57, 20)
        Me.TextBoxb280.TabIndex = 28
        Me.TextBoxb280.Visible = False
        '
        'TextBoxb380
        '
        Me.TextBoxb380.Location = New System.Drawing.Point(52, 728)
        Me.TextBoxb380.Name = "TextBoxb380"
        Me.TextBoxb380.Size = New System.Drawing.Size(57, 20)
        Me.TextBoxb380.TabIndex = 29
        Me.TextBoxb380.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(38, 504)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 16)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Blank"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(177, 504)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 16)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Sample"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(161, 543)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "a260"
        Me.Label9.Visible = False
        '
        'TextBoxSamplea260
        '
        Me.TextBoxSamplea260.Location = New System.Drawing.Point(202, 536)
        Me.TextBoxSamplea260.Name = "TextBoxSamplea260"
        Me.TextBoxSamplea260.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxSamplea260.TabIndex = 33
        Me.TextBoxSamplea260.Visible = False
        '
        'TextBoxSamplea280
        '
        Me.TextBoxSamplea280.Location = New System.Drawing.Point(202, 573)
        Me.TextBoxSamplea280.Name = "TextBoxSamplea280"
        Me.TextBoxSamplea280.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxSamplea280.TabIndex = 35
        Me.TextBoxSamplea280.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(161, 579)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "a280"
        Me.Label10.Visible = False
        '
        'TextBoxSamplea380
        '
        Me.TextBoxSamplea380.Location = New System.Drawing.Point(202, 611)
        Me.TextBoxSamplea380.Name = "TextBoxSamplea380"
        Me.TextBoxSamplea380.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxSamplea380.TabIndex = 37
        Me.TextBoxSamplea380.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(161, 618)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "a380"
        Me.Label11.Visible = False
        '
        'TextBoxSampleb260
        '
        Me.TextBoxSampleb260.Location = New System.Drawing.Point(202, 647)
        Me.TextBoxSampleb260.Name = "TextBoxSampleb260"
        Me.TextBoxSampleb260.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxSampleb260.TabIndex = 39
        Me.TextBoxSampleb260.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(161, 653)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "b260"
        Me.Label12.Visible = False
        '
        'TextBoxSampleb280
        '
        Me.TextBoxSampleb280.Location = New System.Drawing.Point(202, 688)
        Me.TextBoxSampleb280.Name = "TextBoxSampleb280"
        Me.TextBoxSampleb280.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxSampleb280.TabIndex = 41
        Me.TextBoxSampleb280.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(161, 696)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "b280"
        Me.Label13.Visible = False
        '
        'TextBoxSampleb380
        '
        Me.TextBoxSampleb380.Location = New System.Drawing.Point(202, 726)
        Me.TextBoxSampleb380.Name = "TextBoxSampleb380"
        Me.TextBoxSampleb380.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxSampleb380.TabIndex = 43
        Me.TextBoxSampleb380.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(160, 535)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "b380"
        Me.Label14.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(356, 504)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 16)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "Abs"
        Me.Label15.Visible = False
        '
        'TextBoxAbsb380
        '
        Me.TextBoxAbsb380.Location = New System.Drawing.Point(363, 722)
        Me.TextBoxAbsb380.Name = "TextBoxAbsb380"
        Me.TextBoxAbsb380.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxAbsb380.TabIndex = 56
        Me.TextBoxAbsb380.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(322, 729)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "b380"
        Me.Label16.Visible = False
        '
        'TextBoxAbsb280
        '
        Me.TextBoxAbsb280.Location = New System.Drawing.Point(363, 685)
        Me.TextBoxAbsb280.Name = "TextBoxAbsb280"
        Me.TextBoxAbsb280.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxAbsb280.TabIndex = 54
        Me.TextBoxAbsb280.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(322, 691)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "b280"
        Me.Label17.Visible = False
        '
        'TextBoxAbsb260
        '
        Me.TextBoxAbsb260.Location = New System.Drawing.Point(363, 644)
        Me.TextBoxAbsb260.Name = "TextBoxAbsb260"
        Me.TextBoxAbsb260.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxAbsb260.TabIndex = 52
        Me.TextBoxAbsb260.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(322, 650)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "b260"
        Me.Label18.Visible = False
        '
        'TextBoxAbsa380
        '
        Me.TextBoxAbsa380.Location = New System.Drawing.Point(363, 608)
        Me.TextBoxAbsa380.Name = "TextBoxAbsa380"
        Me.TextBoxAbsa380.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxAbsa380.TabIndex = 50
        Me.TextBoxAbsa380.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(322, 614)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 13)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "a380"
        Me.Label19.Visible = False
        '
        'TextBoxAbsa280
        '
        Me.TextBoxAbsa280.Location = New System.Drawing.Point(363, 570)
        Me.TextBoxAbsa280.Name = "TextBoxAbsa280"
        Me.TextBoxAbsa280.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxAbsa280.TabIndex = 48
        Me.TextBoxAbsa280.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(322, 576)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 13)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "a280"
        Me.Label20.Visible = False
        '
        'TextBoxAbsa260
        '
        Me.TextBoxAbsa260.Location = New System.Drawing.Point(363, 536)
        Me.TextBoxAbsa260.Name = "TextBoxAbsa260"
        Me.TextBoxAbsa260.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxAbsa260.TabIndex = 46
        Me.TextBoxAbsa260.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(322, 540)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 13)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "a260"
        Me.Label21.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(453, 478)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 13)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "SerialPort"
        Me.Label22.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(196, 592)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(56, 20)
        Me.TextBox2.TabIndex = 60
        Me.TextBox2.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.GroupBox2)
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.CheckBoxCali)
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Location = New System.Drawing.Point(205, 9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(24, 19)
        Me.Panel4.TabIndex = 64
        Me.Panel4.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Int28002L)
        Me.GroupBox2.Controls.Add(Me.Int26002L)
        Me.GroupBox2.Controls.Add(Me.L280Int02)
        Me.GroupBox2.Controls.Add(Me.Int28002)
        Me.GroupBox2.Controls.Add(Me.L260Int02)
        Me.GroupBox2.Controls.Add(Me.Int26002)
        Me.GroupBox2.Location = New System.Drawing.Point(142, 49)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 80)
        Me.GroupBox2.TabIndex = 76
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "0.2 mm Intensity"
        '
        'Int28002L
        '
        Me.Int28002L.AutoSize = True
        Me.Int28002L.Location = New System.Drawing.Point(119, 53)
        Me.Int28002L.Name = "Int28002L"
        Me.Int28002L.Size = New System.Drawing.Size(13, 13)
        Me.Int28002L.TabIndex = 96
        Me.Int28002L.Text = "0"
        '
        'Int26002L
        '
        Me.Int26002L.AutoSize = True
        Me.Int26002L.Location = New System.Drawing.Point(119, 28)
        Me.Int26002L.Name = "Int26002L"
        Me.Int26002L.Size = New System.Drawing.Size(13, 13)
        Me.Int26002L.TabIndex = 95
        Me.Int26002L.Text = "0"
        '
        'L280Int02
        '
        Me.L280Int02.AutoSize = True
        Me.L280Int02.ForeColor = System.Drawing.Color.SeaGreen
        Me.L280Int02.Location = New System.Drawing.Point(67, 53)
        Me.L280Int02.Name = "L280Int02"
        Me.L280Int02.Size = New System.Drawing.Size(30, 13)
        Me.L280Int02.TabIndex = 94
        Me.L280Int02.Text = "Pass"
        '
        'Int28002
        '
        Me.Int28002.AutoSize = True
        Me.Int28002.Location = New System.Drawing.Point(10, 53)
        Me.Int28002.Name = "Int28002"
        Me.Int28002.Size = New System.Drawing.Size(39, 13)
        Me.Int28002.TabIndex = 92
        Me.Int28002.Text = "280nm"
        '
        'L260Int02
        '
        Me.L260Int02.AutoSize = True
        Me.L260Int02.ForeColor = System.Drawing.Color.SeaGreen
        Me.L260Int02.Location = New System.Drawing.Point(67, 28)
        Me.L260Int02.Name = "L260Int02"
        Me.L260Int02.Size = New System.Drawing.Size(30, 13)
        Me.L260Int02.TabIndex = 93
        Me.L260Int02.Text = "Pass"
        '
        'Int26002
        '
        Me.Int26002.AutoSize = True
        Me.Int26002.Location = New System.Drawing.Point(10, 28)
        Me.Int26002.Name = "Int26002"
        Me.Int26002.Size = New System.Drawing.Size(39, 13)
        Me.Int26002.TabIndex = 91
        Me.Int26002.Text = "260nm"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(429, 52)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(73, 32)
        Me.Button5.TabIndex = 78
        Me.Button5.Text = "Intensity"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'CheckBoxCali
        '
        Me.CheckBoxCali.AutoSize = True
        Me.CheckBoxCali.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxCali.Location = New System.Drawing.Point(429, 20)
        Me.CheckBoxCali.Name = "CheckBoxCali"
        Me.CheckBoxCali.Size = New System.Drawing.Size(76, 17)
        Me.CheckBoxCali.TabIndex = 81
        Me.CheckBoxCali.Text = "Apply CCE"
        Me.ToolTip1.SetToolTip(Me.CheckBoxCali, "Re-Blank function feature:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "1. Measure blank value for subsequent sample measurement" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Recalculate the last measured sample concentration ")
        Me.CheckBoxCali.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Int28010L)
        Me.GroupBox1.Controls.Add(Me.Int26010L)
        Me.GroupBox1.Controls.Add(Me.L280Int10)
        Me.GroupBox1.Controls.Add(Me.L260Int10)
        Me.GroupBox1.Controls.Add(Me.Int28010)
        Me.GroupBox1.Controls.Add(Me.Int26010)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(105, 80)
        Me.GroupBox1.TabIndex = 94
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "1 mm Intensity"
        '
        'Int28010L
        '
        Me.Int28010L.AutoSize = True
        Me.Int28010L.Location = New System.Drawing.Point(108, 52)
        Me.Int28010L.Name = "Int28010L"
        Me.Int28010L.Size = New System.Drawing.Size(13, 13)
        Me.Int28010L.TabIndex = 95
        Me.Int28010L.Text = "0"
        '
        'Int26010L
        '
        Me.Int26010L.AutoSize = True
        Me.Int26010L.Location = New System.Drawing.Point(108, 27)
        Me.Int26010L.Name = "Int26010L"
        Me.Int26010L.Size = New System.Drawing.Size(13, 13)
        Me.Int26010L.TabIndex = 94
        Me.Int26010L.Text = "0"
        '
        'L280Int10
        '
        Me.L280Int10.AutoSize = True
        Me.L280Int10.ForeColor = System.Drawing.Color.SeaGreen
        Me.L280Int10.Location = New System.Drawing.Point(61, 52)
        Me.L280Int10.Name = "L280Int10"
        Me.L280Int10.Size = New System.Drawing.Size(30, 13)
        Me.L280Int10.TabIndex = 93
        Me.L280Int10.Text = "Pass"
        '
        'L260Int10
        '
        Me.L260Int10.AutoSize = True
        Me.L260Int10.ForeColor = System.Drawing.Color.SeaGreen
        Me.L260Int10.Location = New System.Drawing.Point(61, 27)
        Me.L260Int10.Name = "L260Int10"
        Me.L260Int10.Size = New System.Drawing.Size(30, 13)
        Me.L260Int10.TabIndex = 92
        Me.L260Int10.Text = "Pass"
        '
        'Int28010
        '
        Me.Int28010.AutoSize = True
        Me.Int28010.Location = New System.Drawing.Point(11, 52)
        Me.Int28010.Name = "Int28010"
        Me.Int28010.Size = New System.Drawing.Size(39, 13)
        Me.Int28010.TabIndex = 91
        Me.Int28010.Text = "280nm"
        '
        'Int26010
        '
        Me.Int26010.AutoSize = True
        Me.Int26010.Location = New System.Drawing.Point(11, 27)
        Me.Int26010.Name = "Int26010"
        Me.Int26010.Size = New System.Drawing.Size(39, 13)
        Me.Int26010.TabIndex = 90
        Me.Int26010.Text = "260nm"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TB28_02)
        Me.Panel1.Controls.Add(Me.ComboBoxSampleType)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.TB26_02)
        Me.Panel1.Controls.Add(Me.TB38_02)
        Me.Panel1.Controls.Add(Me.TBNo)
        Me.Panel1.Controls.Add(Me.TB28_10)
        Me.Panel1.Controls.Add(Me.ButIntenEv)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.TBRun)
        Me.Panel1.Controls.Add(Me.TB38_10)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.CheckBoxDualwave)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.TB26_10)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Location = New System.Drawing.Point(99, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(34, 16)
        Me.Panel1.TabIndex = 76
        Me.Panel1.Visible = False
        '
        'TB28_02
        '
        Me.TB28_02.Enabled = False
        Me.TB28_02.Location = New System.Drawing.Point(314, 148)
        Me.TB28_02.Name = "TB28_02"
        Me.TB28_02.Size = New System.Drawing.Size(88, 20)
        Me.TB28_02.TabIndex = 104
        Me.TB28_02.Visible = False
        '
        'ComboBoxSampleType
        '
        Me.ComboBoxSampleType.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ComboBoxSampleType.Enabled = False
        Me.ComboBoxSampleType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxSampleType.FormattingEnabled = True
        Me.ComboBoxSampleType.Items.AddRange(New Object() {"ssDNA", "dsDNA", "RNA"})
        Me.ComboBoxSampleType.Location = New System.Drawing.Point(199, 55)
        Me.ComboBoxSampleType.Name = "ComboBoxSampleType"
        Me.ComboBoxSampleType.Size = New System.Drawing.Size(83, 21)
        Me.ComboBoxSampleType.TabIndex = 25
        Me.ComboBoxSampleType.Text = "dsDNA"
        Me.ToolTip1.SetToolTip(Me.ComboBoxSampleType, "Select the sample type for dsDNA, ssDNA and RNA before your sample measurement." & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ComboBoxSampleType.Visible = False
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(170, 124)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(84, 21)
        Me.Button4.TabIndex = 92
        Me.Button4.Text = "measure"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Enabled = False
        Me.Label34.Location = New System.Drawing.Point(103, 83)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(33, 13)
        Me.Label34.TabIndex = 90
        Me.Label34.Text = "Done"
        Me.Label34.Visible = False
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(182, 97)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(87, 21)
        Me.Button3.TabIndex = 91
        Me.Button3.Text = "blank"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'TB26_02
        '
        Me.TB26_02.Enabled = False
        Me.TB26_02.Location = New System.Drawing.Point(320, 87)
        Me.TB26_02.Name = "TB26_02"
        Me.TB26_02.Size = New System.Drawing.Size(82, 20)
        Me.TB26_02.TabIndex = 102
        Me.TB26_02.Visible = False
        '
        'TB38_02
        '
        Me.TB38_02.Enabled = False
        Me.TB38_02.Location = New System.Drawing.Point(109, 13)
        Me.TB38_02.Name = "TB38_02"
        Me.TB38_02.Size = New System.Drawing.Size(45, 20)
        Me.TB38_02.TabIndex = 103
        Me.TB38_02.Visible = False
        '
        'TBNo
        '
        Me.TBNo.Enabled = False
        Me.TBNo.Location = New System.Drawing.Point(28, 48)
        Me.TBNo.Name = "TBNo"
        Me.TBNo.Size = New System.Drawing.Size(38, 20)
        Me.TBNo.TabIndex = 88
        Me.TBNo.Text = "1"
        Me.TBNo.Visible = False
        '
        'TB28_10
        '
        Me.TB28_10.Enabled = False
        Me.TB28_10.Location = New System.Drawing.Point(320, 48)
        Me.TB28_10.Name = "TB28_10"
        Me.TB28_10.Size = New System.Drawing.Size(82, 20)
        Me.TB28_10.TabIndex = 95
        Me.TB28_10.Visible = False
        '
        'ButIntenEv
        '
        Me.ButIntenEv.Enabled = False
        Me.ButIntenEv.Location = New System.Drawing.Point(182, 151)
        Me.ButIntenEv.Name = "ButIntenEv"
        Me.ButIntenEv.Size = New System.Drawing.Size(72, 21)
        Me.ButIntenEv.TabIndex = 91
        Me.ButIntenEv.Text = "Save Int"
        Me.ButIntenEv.UseVisualStyleBackColor = True
        Me.ButIntenEv.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Enabled = False
        Me.Label40.Location = New System.Drawing.Point(138, 148)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(34, 13)
        Me.Label40.TabIndex = 101
        Me.Label40.Text = "28-02"
        Me.Label40.Visible = False
        '
        'TBRun
        '
        Me.TBRun.Enabled = False
        Me.TBRun.Location = New System.Drawing.Point(30, 165)
        Me.TBRun.Name = "TBRun"
        Me.TBRun.Size = New System.Drawing.Size(70, 20)
        Me.TBRun.TabIndex = 87
        Me.TBRun.Text = "1"
        Me.TBRun.Visible = False
        '
        'TB38_10
        '
        Me.TB38_10.Enabled = False
        Me.TB38_10.Location = New System.Drawing.Point(320, 121)
        Me.TB38_10.Name = "TB38_10"
        Me.TB38_10.Size = New System.Drawing.Size(98, 20)
        Me.TB38_10.TabIndex = 94
        Me.TB38_10.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Enabled = False
        Me.Label33.Location = New System.Drawing.Point(106, 180)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(93, 13)
        Me.Label33.TabIndex = 89
        Me.Label33.Text = "Enter the # to run "
        Me.Label33.Visible = False
        '
        'CheckBoxDualwave
        '
        Me.CheckBoxDualwave.AutoSize = True
        Me.CheckBoxDualwave.Enabled = False
        Me.CheckBoxDualwave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxDualwave.Location = New System.Drawing.Point(47, 137)
        Me.CheckBoxDualwave.Name = "CheckBoxDualwave"
        Me.CheckBoxDualwave.Size = New System.Drawing.Size(70, 17)
        Me.CheckBoxDualwave.TabIndex = 82
        Me.CheckBoxDualwave.Text = "BaseLine"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDualwave, "The baseline absorbance at 380 nm is used for sample concentrate calculation." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note: See us" & _
                "er's manual for more details." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.CheckBoxDualwave.UseVisualStyleBackColor = True
        Me.CheckBoxDualwave.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Enabled = False
        Me.Label35.Location = New System.Drawing.Point(103, 55)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 13)
        Me.Label35.TabIndex = 96
        Me.Label35.Text = "26-10"
        Me.Label35.Visible = False
        '
        'TB26_10
        '
        Me.TB26_10.Enabled = False
        Me.TB26_10.Location = New System.Drawing.Point(339, 20)
        Me.TB26_10.Name = "TB26_10"
        Me.TB26_10.Size = New System.Drawing.Size(63, 20)
        Me.TB26_10.TabIndex = 93
        Me.TB26_10.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Enabled = False
        Me.Label36.Location = New System.Drawing.Point(30, 121)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(34, 13)
        Me.Label36.TabIndex = 97
        Me.Label36.Text = "38-10"
        Me.Label36.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Enabled = False
        Me.Label39.Location = New System.Drawing.Point(201, 20)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(34, 13)
        Me.Label39.TabIndex = 100
        Me.Label39.Text = "38-02"
        Me.Label39.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Enabled = False
        Me.Label37.Location = New System.Drawing.Point(30, 99)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 13)
        Me.Label37.TabIndex = 98
        Me.Label37.Text = "28-10"
        Me.Label37.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Enabled = False
        Me.Label38.Location = New System.Drawing.Point(36, 83)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(34, 13)
        Me.Label38.TabIndex = 99
        Me.Label38.Text = "26-02"
        Me.Label38.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(39, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(61, 20)
        Me.TextBox1.TabIndex = 83
        Me.TextBox1.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(533, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 13)
        Me.Label23.TabIndex = 77
        Me.Label23.Text = "Date : "
        '
        'TextBoxDate
        '
        Me.TextBoxDate.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDate.Location = New System.Drawing.Point(589, 9)
        Me.TextBoxDate.Name = "TextBoxDate"
        Me.TextBoxDate.Size = New System.Drawing.Size(88, 13)
        Me.TextBoxDate.TabIndex = 78
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.CheckBoxHelp)
        Me.Panel6.Controls.Add(Me.CheckBoxMVM)
        Me.Panel6.Controls.Add(Me.TextBoxNo)
        Me.Panel6.Controls.Add(Me.LabelSampleID)
        Me.Panel6.Controls.Add(Me.LabelUt)
        Me.Panel6.Controls.Add(Me.TextBoxSampleID)
        Me.Panel6.Controls.Add(Me.TextBoxCoef)
        Me.Panel6.Controls.Add(Me.CheckBoxStartCal)
        Me.Panel6.Location = New System.Drawing.Point(912, 374)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(39, 37)
        Me.Panel6.TabIndex = 82
        Me.Panel6.Visible = False
        '
        'CheckBoxHelp
        '
        Me.CheckBoxHelp.AutoSize = True
        Me.CheckBoxHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxHelp.Location = New System.Drawing.Point(65, 57)
        Me.CheckBoxHelp.Name = "CheckBoxHelp"
        Me.CheckBoxHelp.Size = New System.Drawing.Size(65, 17)
        Me.CheckBoxHelp.TabIndex = 85
        Me.CheckBoxHelp.Text = "Help On"
        Me.ToolTip1.SetToolTip(Me.CheckBoxHelp, "Turn on or off the help tips by click the Help On button" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CheckBoxHelp.UseVisualStyleBackColor = True
        Me.CheckBoxHelp.Visible = False
        '
        'CheckBoxMVM
        '
        Me.CheckBoxMVM.AutoSize = True
        Me.CheckBoxMVM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxMVM.Location = New System.Drawing.Point(51, 58)
        Me.CheckBoxMVM.Name = "CheckBoxMVM"
        Me.CheckBoxMVM.Size = New System.Drawing.Size(51, 17)
        Me.CheckBoxMVM.TabIndex = 81
        Me.CheckBoxMVM.Text = "MVM"
        Me.CheckBoxMVM.UseVisualStyleBackColor = True
        Me.CheckBoxMVM.Visible = False
        '
        'TextBoxNo
        '
        Me.TextBoxNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNo.Location = New System.Drawing.Point(90, 45)
        Me.TextBoxNo.Name = "TextBoxNo"
        Me.TextBoxNo.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxNo.TabIndex = 26
        '
        'LabelSampleID
        '
        Me.LabelSampleID.AutoSize = True
        Me.LabelSampleID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSampleID.Location = New System.Drawing.Point(75, 57)
        Me.LabelSampleID.Name = "LabelSampleID"
        Me.LabelSampleID.Size = New System.Drawing.Size(88, 16)
        Me.LabelSampleID.TabIndex = 23
        Me.LabelSampleID.Text = "Sample ID - #"
        '
        'LabelUt
        '
        Me.LabelUt.AutoSize = True
        Me.LabelUt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUt.Location = New System.Drawing.Point(80, 57)
        Me.LabelUt.Name = "LabelUt"
        Me.LabelUt.Size = New System.Drawing.Size(37, 16)
        Me.LabelUt.TabIndex = 24
        Me.LabelUt.Text = "ng/ul"
        Me.LabelUt.Visible = False
        '
        'TextBoxSampleID
        '
        Me.TextBoxSampleID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSampleID.Location = New System.Drawing.Point(33, 47)
        Me.TextBoxSampleID.MaxLength = 15
        Me.TextBoxSampleID.Name = "TextBoxSampleID"
        Me.TextBoxSampleID.Size = New System.Drawing.Size(113, 22)
        Me.TextBoxSampleID.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.TextBoxSampleID, "Input your sample ID here. The default is ""My Sample"". The max lenghth is 15.  ")
        '
        'TextBoxCoef
        '
        Me.TextBoxCoef.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCoef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCoef.Location = New System.Drawing.Point(83, 52)
        Me.TextBoxCoef.Name = "TextBoxCoef"
        Me.TextBoxCoef.ReadOnly = True
        Me.TextBoxCoef.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxCoef.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.TextBoxCoef, "The Display the Extinction Coefficient for the sample seleted at Sample Type wind" & _
                "ow.")
        '
        'CheckBoxStartCal
        '
        Me.CheckBoxStartCal.AutoSize = True
        Me.CheckBoxStartCal.Location = New System.Drawing.Point(65, 43)
        Me.CheckBoxStartCal.Name = "CheckBoxStartCal"
        Me.CheckBoxStartCal.Size = New System.Drawing.Size(92, 17)
        Me.CheckBoxStartCal.TabIndex = 84
        Me.CheckBoxStartCal.Text = "Start Calibrate"
        Me.CheckBoxStartCal.UseVisualStyleBackColor = True
        '
        'TextBoxcon10
        '
        Me.TextBoxcon10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxcon10.Location = New System.Drawing.Point(68, 116)
        Me.TextBoxcon10.Name = "TextBoxcon10"
        Me.TextBoxcon10.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxcon10.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.TextBoxcon10, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The concentrate of the sample" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ButtonReport)
        Me.Panel2.Controls.Add(Me.ButtonCleanData)
        Me.Panel2.Controls.Add(Me.ButtonBlank)
        Me.Panel2.Controls.Add(Me.ButtonExit)
        Me.Panel2.Controls.Add(Me.ButtonMeasure)
        Me.Panel2.Location = New System.Drawing.Point(4, 420)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(695, 38)
        Me.Panel2.TabIndex = 75
        '
        'ButtonCleanData
        '
        Me.ButtonCleanData.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ButtonCleanData.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonCleanData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCleanData.Location = New System.Drawing.Point(151, 0)
        Me.ButtonCleanData.Name = "ButtonCleanData"
        Me.ButtonCleanData.Size = New System.Drawing.Size(89, 36)
        Me.ButtonCleanData.TabIndex = 7
        Me.ButtonCleanData.Text = "Clear Data"
        Me.ToolTip1.SetToolTip(Me.ButtonCleanData, "Click the button to clear the data in the table." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.ButtonCleanData.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ButtonExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(0, 0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(76, 36)
        Me.ButtonExit.TabIndex = 5
        Me.ButtonExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.ButtonExit, "Click to exit the module." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note: Exit without save will lose the data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'ButtonBlank
        '
        Me.ButtonBlank.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ButtonBlank.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonBlank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBlank.Location = New System.Drawing.Point(76, 0)
        Me.ButtonBlank.Name = "ButtonBlank"
        Me.ButtonBlank.Size = New System.Drawing.Size(75, 36)
        Me.ButtonBlank.TabIndex = 4
        Me.ButtonBlank.Text = "Blank"
        Me.ToolTip1.SetToolTip(Me.ButtonBlank, "Click this button to measure and store the blank value." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The Measure button is not acti" & _
                "ve until the balnk measurement took." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.ButtonBlank.UseVisualStyleBackColor = True
        '
        'ButtonReport
        '
        Me.ButtonReport.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ButtonReport.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReport.Location = New System.Drawing.Point(240, 0)
        Me.ButtonReport.Name = "ButtonReport"
        Me.ButtonReport.Size = New System.Drawing.Size(121, 36)
        Me.ButtonReport.TabIndex = 3
        Me.ButtonReport.Text = "Export To Excel"
        Me.ToolTip1.SetToolTip(Me.ButtonReport, "Click the button to export the data to Excel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        Me.ButtonReport.UseVisualStyleBackColor = True
        '
        'ButtonMeasure
        '
        Me.ButtonMeasure.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMeasure.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonMeasure.Enabled = False
        Me.ButtonMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMeasure.Location = New System.Drawing.Point(531, 0)
        Me.ButtonMeasure.Name = "ButtonMeasure"
        Me.ButtonMeasure.Size = New System.Drawing.Size(162, 36)
        Me.ButtonMeasure.TabIndex = 6
        Me.ButtonMeasure.Text = "Measure"
        Me.ToolTip1.SetToolTip(Me.ButtonMeasure, "Click the button for sample measurement and data calculated")
        Me.ButtonMeasure.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.ButtonRe_calculate)
        Me.Panel10.Controls.Add(Me.Button2)
        Me.Panel10.Controls.Add(Me.ButtonSaveCal)
        Me.Panel10.Controls.Add(Me.Button1)
        Me.Panel10.Location = New System.Drawing.Point(81, 12)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(52, 10)
        Me.Panel10.TabIndex = 77
        Me.Panel10.Visible = False
        '
        'ButtonRe_calculate
        '
        Me.ButtonRe_calculate.Enabled = False
        Me.ButtonRe_calculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRe_calculate.Location = New System.Drawing.Point(200, 44)
        Me.ButtonRe_calculate.Name = "ButtonRe_calculate"
        Me.ButtonRe_calculate.Size = New System.Drawing.Size(122, 35)
        Me.ButtonRe_calculate.TabIndex = 76
        Me.ButtonRe_calculate.Text = "Re_calculate"
        Me.ButtonRe_calculate.UseVisualStyleBackColor = True
        Me.ButtonRe_calculate.Visible = False
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(200, 97)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(146, 40)
        Me.Button2.TabIndex = 75
        Me.Button2.Text = "Load Default Cal. Coef."
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'ButtonSaveCal
        '
        Me.ButtonSaveCal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSaveCal.Location = New System.Drawing.Point(29, 24)
        Me.ButtonSaveCal.Name = "ButtonSaveCal"
        Me.ButtonSaveCal.Size = New System.Drawing.Size(150, 39)
        Me.ButtonSaveCal.TabIndex = 74
        Me.ButtonSaveCal.Text = "Save Calibrated Coef"
        Me.ButtonSaveCal.UseVisualStyleBackColor = True
        Me.ButtonSaveCal.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.TextBoxcoef10)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label280)
        Me.Panel3.Controls.Add(Me.TextBoxcon10)
        Me.Panel3.Controls.Add(Me.TextBox28010)
        Me.Panel3.Controls.Add(Me.Label260)
        Me.Panel3.Controls.Add(Me.TextBox26010)
        Me.Panel3.Controls.Add(Me.TextBox38010)
        Me.Panel3.Controls.Add(Me.Label380)
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(535, 30)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(164, 192)
        Me.Panel3.TabIndex = 79
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 119)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(48, 13)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "260/280"
        '
        'TextBoxcoef10
        '
        Me.TextBoxcoef10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxcoef10.Location = New System.Drawing.Point(68, 150)
        Me.TextBoxcoef10.Name = "TextBoxcoef10"
        Me.TextBoxcoef10.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxcoef10.TabIndex = 17
        Me.TextBoxcoef10.Text = "1"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(22, 153)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 13)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Coeff"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(73, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 13)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "1 mm x 10"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.TextBoxCon02)
        Me.Panel5.Controls.Add(Me.TextBox38002)
        Me.Panel5.Controls.Add(Me.Label29)
        Me.Panel5.Controls.Add(Me.TextBoxCoef02)
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.TextBox28002)
        Me.Panel5.Controls.Add(Me.TextBox26002)
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(535, 226)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(164, 192)
        Me.Panel5.TabIndex = 80
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(6, 119)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(48, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "260/280"
        '
        'TextBoxCon02
        '
        Me.TextBoxCon02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCon02.Location = New System.Drawing.Point(68, 116)
        Me.TextBoxCon02.Name = "TextBoxCon02"
        Me.TextBoxCon02.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxCon02.TabIndex = 10
        '
        'TextBox38002
        '
        Me.TextBox38002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox38002.Location = New System.Drawing.Point(15, 93)
        Me.TextBox38002.Name = "TextBox38002"
        Me.TextBox38002.Size = New System.Drawing.Size(16, 20)
        Me.TextBox38002.TabIndex = 9
        Me.TextBox38002.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(27, 100)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(0, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Visible = False
        '
        'TextBoxCoef02
        '
        Me.TextBoxCoef02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCoef02.Location = New System.Drawing.Point(68, 150)
        Me.TextBoxCoef02.Name = "TextBoxCoef02"
        Me.TextBoxCoef02.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxCoef02.TabIndex = 7
        Me.TextBoxCoef02.Text = "1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(22, 153)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(32, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Coeff"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(64, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "0.2 mm x 50"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(22, 57)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "A280"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(22, 35)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "A260"
        '
        'TextBox28002
        '
        Me.TextBox28002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox28002.Location = New System.Drawing.Point(68, 57)
        Me.TextBox28002.Name = "TextBox28002"
        Me.TextBox28002.Size = New System.Drawing.Size(60, 20)
        Me.TextBox28002.TabIndex = 1
        '
        'TextBox26002
        '
        Me.TextBox26002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox26002.Location = New System.Drawing.Point(68, 32)
        Me.TextBox26002.Name = "TextBox26002"
        Me.TextBox26002.Size = New System.Drawing.Size(60, 20)
        Me.TextBox26002.TabIndex = 0
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = False
        Me.ToolTip1.AutoPopDelay = 50000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column7, Me.Column8, Me.Column14, Me.Column3, Me.Column4})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(525, 388)
        Me.DataGridView1.TabIndex = 75
        Me.ToolTip1.SetToolTip(Me.DataGridView1, "The data table. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The table can store 1000 lines of data" & _
                "." & " ")
        '
        'Column1
        '
        Me.Column1.HeaderText = "No."
        Me.Column1.MaxInputLength = 32784
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 50
        '
        'Column7
        '
        Me.Column7.HeaderText = "A260 1 mm"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column8
        '
        Me.Column8.HeaderText = "A280 1 mm"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column14
        '
        Me.Column14.HeaderText = ""
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "A260 0.2 mm"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 105
        '
        'Column4
        '
        Me.Column4.HeaderText = "A280 0.2 mm"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 105
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.DataGridView1)
        Me.Panel7.Location = New System.Drawing.Point(4, 30)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(525, 388)
        Me.Panel7.TabIndex = 85
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDialog2
        '
        Me.PrintDialog2.UseEXDialog = True
        '
        'PrintDialog3
        '
        Me.PrintDialog3.UseEXDialog = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(898, 36)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(135, 388)
        Me.RichTextBox1.TabIndex = 86
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'Formtest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(704, 461)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TextBoxDate)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBoxAbsb380)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextBoxAbsb280)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextBoxAbsb260)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBoxAbsa380)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextBoxAbsa280)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TextBoxAbsa260)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBoxSampleb380)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBoxSampleb280)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBoxSampleb260)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBoxSamplea380)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBoxSamplea280)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBoxSamplea260)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBoxb380)
        Me.Controls.Add(Me.TextBoxb280)
        Me.Controls.Add(Me.TextBoxb260)
        Me.Controls.Add(Me.TextBoxa380)
        Me.Controls.Add(Me.TextBoxa280)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxa260)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(720, 499)
        Me.MinimumSize = New System.Drawing.Size(720, 499)
        Me.Name = "Formtest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Diagnostic"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.Form1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Form1BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
