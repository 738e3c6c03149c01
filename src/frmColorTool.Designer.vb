Partial Class frmColorTool
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColorTool))
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ComboBox9 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label10 = New ColorToolPro9.Mylabel
        Me.Label9 = New ColorToolPro9.Mylabel
        Me.Label8 = New ColorToolPro9.Mylabel
        Me.Label7 = New ColorToolPro9.Mylabel
        Me.Label6 = New ColorToolPro9.Mylabel
        Me.Label5 = New ColorToolPro9.Mylabel
        Me.Label4 = New ColorToolPro9.Mylabel
        Me.Label3 = New ColorToolPro9.Mylabel
        Me.Label2 = New ColorToolPro9.Mylabel
        Me.Label1 = New ColorToolPro9.Mylabel
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Exclusion = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpKeyword(Me.Button1, "Apply")
        Me.HelpProvider1.SetHelpString(Me.Button1, "Makes the selected changes and leaves ColorTool Open")
        Me.Button1.Location = New System.Drawing.Point(268, 454)
        Me.Button1.Name = "Button1"
        Me.HelpProvider1.SetShowHelp(Me.Button1, True)
        Me.Button1.Size = New System.Drawing.Size(64, 24)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "Apply"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ComboBox9)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.TextBox1)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox7, "Outline")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox7, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox7, "Outline options.")
        Me.GroupBox7.Location = New System.Drawing.Point(8, 243)
        Me.GroupBox7.Name = "GroupBox7"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox7, True)
        Me.GroupBox7.Size = New System.Drawing.Size(280, 56)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Outline Properties"
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ComboBox9.Items.AddRange(New Object() {"Black", "Light Grey", "Contrasting Greys", "None", "Custom..."})
        Me.ComboBox9.Location = New System.Drawing.Point(8, 19)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(164, 21)
        Me.ComboBox9.TabIndex = 22
        '
        'Label16
        '
        Me.HelpProvider1.SetHelpString(Me.Label16, "The color of the outline. (click to change the custom color settings)")
        Me.Label16.Location = New System.Drawing.Point(8, 19)
        Me.Label16.Name = "Label16"
        Me.HelpProvider1.SetShowHelp(Me.Label16, True)
        Me.Label16.Size = New System.Drawing.Size(11, 10)
        Me.Label16.TabIndex = 9
        '
        'TextBox1
        '
        Me.HelpProvider1.SetHelpKeyword(Me.TextBox1, "Width")
        Me.HelpProvider1.SetHelpNavigator(Me.TextBox1, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.TextBox1, "The width of the swatch outlines, or the region borders.")
        Me.TextBox1.Location = New System.Drawing.Point(234, 21)
        Me.TextBox1.Name = "TextBox1"
        Me.HelpProvider1.SetShowHelp(Me.TextBox1, True)
        Me.TextBox1.Size = New System.Drawing.Size(24, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "0.4"
        '
        'Label15
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Label15, "Width")
        Me.HelpProvider1.SetHelpNavigator(Me.Label15, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label15, "The width of the swatch outlines, or the region borders.")
        Me.Label15.Location = New System.Drawing.Point(194, 24)
        Me.Label15.Name = "Label15"
        Me.HelpProvider1.SetShowHelp(Me.Label15, True)
        Me.Label15.Size = New System.Drawing.Size(48, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Width:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboBox3)
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox4, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox4, "The color ramp to classify with")
        Me.GroupBox4.Location = New System.Drawing.Point(8, 194)
        Me.GroupBox4.Name = "GroupBox4"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox4, True)
        Me.GroupBox4.Size = New System.Drawing.Size(280, 48)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Color Ramp"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HelpProvider1.SetHelpKeyword(Me.ComboBox3, "Scheme")
        Me.HelpProvider1.SetHelpNavigator(Me.ComboBox3, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.ComboBox3, "The color ramp to classify with")
        Me.ComboBox3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ComboBox3.Location = New System.Drawing.Point(8, 14)
        Me.ComboBox3.Name = "ComboBox3"
        Me.HelpProvider1.SetShowHelp(Me.ComboBox3, True)
        Me.ComboBox3.Size = New System.Drawing.Size(264, 21)
        Me.ComboBox3.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RadioButton7)
        Me.GroupBox9.Controls.Add(Me.RadioButton6)
        Me.GroupBox9.Controls.Add(Me.RadioButton5)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox9, "Ramp")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox9, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox9, "Changes the options found in Color Scheme")
        Me.GroupBox9.Location = New System.Drawing.Point(8, 145)
        Me.GroupBox9.Name = "GroupBox9"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox9, True)
        Me.GroupBox9.Size = New System.Drawing.Size(280, 48)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Color Ramp Type"
        '
        'RadioButton7
        '
        Me.HelpProvider1.SetHelpNavigator(Me.RadioButton7, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.RadioButton7, "Diverging color ramps")
        Me.RadioButton7.Location = New System.Drawing.Point(184, 16)
        Me.RadioButton7.Name = "RadioButton7"
        Me.HelpProvider1.SetShowHelp(Me.RadioButton7, True)
        Me.RadioButton7.Size = New System.Drawing.Size(72, 24)
        Me.RadioButton7.TabIndex = 2
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Diverging"
        '
        'RadioButton6
        '
        Me.HelpProvider1.SetHelpNavigator(Me.RadioButton6, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.RadioButton6, "Qualitative color ramps")
        Me.RadioButton6.Location = New System.Drawing.Point(104, 16)
        Me.RadioButton6.Name = "RadioButton6"
        Me.HelpProvider1.SetShowHelp(Me.RadioButton6, True)
        Me.RadioButton6.Size = New System.Drawing.Size(104, 24)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Qualitative"
        '
        'RadioButton5
        '
        Me.HelpProvider1.SetHelpNavigator(Me.RadioButton5, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.RadioButton5, "Sequential color Ramps")
        Me.RadioButton5.Location = New System.Drawing.Point(24, 16)
        Me.RadioButton5.Name = "RadioButton5"
        Me.HelpProvider1.SetShowHelp(Me.RadioButton5, True)
        Me.RadioButton5.Size = New System.Drawing.Size(80, 24)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Sequential"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.White
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.Label7)
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.Label1)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox8, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox8, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox8, "Color Swatches")
        Me.GroupBox8.Location = New System.Drawing.Point(296, 117)
        Me.GroupBox8.Name = "GroupBox8"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox8, True)
        Me.GroupBox8.Size = New System.Drawing.Size(63, 200)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label10, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label10, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label10, "Color Swatch")
        Me.Label10.Location = New System.Drawing.Point(6, 178)
        Me.Label10.Name = "Label10"
        Me.HelpProvider1.SetShowHelp(Me.Label10, True)
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label9, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label9, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label9, "Color Swatch")
        Me.Label9.Location = New System.Drawing.Point(6, 160)
        Me.Label9.Name = "Label9"
        Me.HelpProvider1.SetShowHelp(Me.Label9, True)
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label8, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label8, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label8, "Color Swatch")
        Me.Label8.Location = New System.Drawing.Point(6, 142)
        Me.Label8.Name = "Label8"
        Me.HelpProvider1.SetShowHelp(Me.Label8, True)
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label7, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label7, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label7, "Color Swatch")
        Me.Label7.Location = New System.Drawing.Point(6, 123)
        Me.Label7.Name = "Label7"
        Me.HelpProvider1.SetShowHelp(Me.Label7, True)
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label6, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label6, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label6, "Color Swatch")
        Me.Label6.Location = New System.Drawing.Point(6, 104)
        Me.Label6.Name = "Label6"
        Me.HelpProvider1.SetShowHelp(Me.Label6, True)
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label5, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label5, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label5, "Color Swatch")
        Me.Label5.Location = New System.Drawing.Point(6, 86)
        Me.Label5.Name = "Label5"
        Me.HelpProvider1.SetShowHelp(Me.Label5, True)
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label4, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label4, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label4, "Color Swatch")
        Me.Label4.Location = New System.Drawing.Point(6, 68)
        Me.Label4.Name = "Label4"
        Me.HelpProvider1.SetShowHelp(Me.Label4, True)
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label3, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label3, System.Windows.Forms.HelpNavigator.Find)
        Me.Label3.Location = New System.Drawing.Point(6, 50)
        Me.Label3.Name = "Label3"
        Me.HelpProvider1.SetShowHelp(Me.Label3, False)
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label2, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label2, "Color Swatch")
        Me.Label2.Location = New System.Drawing.Point(6, 31)
        Me.Label2.Name = "Label2"
        Me.HelpProvider1.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HelpProvider1.SetHelpKeyword(Me.Label1, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Label1, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label1, "Color Swatch")
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.HelpProvider1.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 0
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.Label11)
        Me.GroupBox14.Controls.Add(Me.Label12)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox14, "Legend")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox14, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox14, "Shows how the numbers in the legend will be oriented.")
        Me.GroupBox14.Location = New System.Drawing.Point(368, 117)
        Me.GroupBox14.Name = "GroupBox14"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox14, True)
        Me.GroupBox14.Size = New System.Drawing.Size(64, 200)
        Me.GroupBox14.TabIndex = 8
        Me.GroupBox14.TabStop = False
        '
        'Label13
        '
        Me.HelpProvider1.SetHelpNavigator(Me.Label13, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label13, "Just dots...")
        Me.Label13.Location = New System.Drawing.Point(24, 32)
        Me.Label13.Name = "Label13"
        Me.HelpProvider1.SetShowHelp(Me.Label13, True)
        Me.Label13.Size = New System.Drawing.Size(8, 144)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = ".........."
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.HelpProvider1.SetHelpNavigator(Me.Label11, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label11, "The type of values that will be at the top of the scale.")
        Me.Label11.Location = New System.Drawing.Point(16, 16)
        Me.Label11.Name = "Label11"
        Me.HelpProvider1.SetShowHelp(Me.Label11, True)
        Me.Label11.Size = New System.Drawing.Size(32, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Low"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.HelpProvider1.SetHelpNavigator(Me.Label12, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label12, "The type of values that will be at the bottom of the scale.")
        Me.Label12.Location = New System.Drawing.Point(16, 176)
        Me.Label12.Name = "Label12"
        Me.HelpProvider1.SetShowHelp(Me.Label12, True)
        Me.Label12.Size = New System.Drawing.Size(32, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "High"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ComboBox5)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox5, "Groups")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox5, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox5, "Selects the number of colors that are to be used in the classification. ")
        Me.GroupBox5.Location = New System.Drawing.Point(296, 318)
        Me.GroupBox5.Name = "GroupBox5"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox5, True)
        Me.GroupBox5.Size = New System.Drawing.Size(64, 48)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Groups"
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HelpProvider1.SetHelpKeyword(Me.ComboBox5, "Groups")
        Me.HelpProvider1.SetHelpNavigator(Me.ComboBox5, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.ComboBox5, "Selects the number of colors that are to be used in the classification. ")
        Me.ComboBox5.Location = New System.Drawing.Point(8, 16)
        Me.ComboBox5.Name = "ComboBox5"
        Me.HelpProvider1.SetShowHelp(Me.ComboBox5, True)
        Me.ComboBox5.Size = New System.Drawing.Size(48, 21)
        Me.ComboBox5.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ComboBox6)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox6, "Decimal")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox6, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox6, "Stipulates the number of decimal places ColorTool will display in the legend.")
        Me.GroupBox6.Location = New System.Drawing.Point(368, 318)
        Me.GroupBox6.Name = "GroupBox6"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox6, True)
        Me.GroupBox6.Size = New System.Drawing.Size(64, 48)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Decimals"
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HelpProvider1.SetHelpKeyword(Me.ComboBox6, "Decimal")
        Me.HelpProvider1.SetHelpNavigator(Me.ComboBox6, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.ComboBox6, "Stipulates the number of decimal places ColorTool will display in the legend.")
        Me.ComboBox6.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.ComboBox6.Location = New System.Drawing.Point(8, 16)
        Me.ComboBox6.Name = "ComboBox6"
        Me.HelpProvider1.SetShowHelp(Me.ComboBox6, True)
        Me.ComboBox6.Size = New System.Drawing.Size(48, 21)
        Me.ComboBox6.TabIndex = 0
        '
        'Button4
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button4, "Cancel")
        Me.HelpProvider1.SetHelpString(Me.Button4, "Discards changes and closes ColorTool")
        Me.Button4.Location = New System.Drawing.Point(188, 454)
        Me.Button4.Name = "Button4"
        Me.HelpProvider1.SetShowHelp(Me.Button4, True)
        Me.Button4.Size = New System.Drawing.Size(64, 24)
        Me.Button4.TabIndex = 17
        Me.Button4.Text = "Cancel"
        '
        'Button2
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button2, "Copy Settings From")
        Me.HelpProvider1.SetHelpNavigator(Me.Button2, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Button2, "Copies the classification setting from an already classified layer")
        Me.Button2.Location = New System.Drawing.Point(328, 16)
        Me.Button2.Name = "Button2"
        Me.HelpProvider1.SetShowHelp(Me.Button2, True)
        Me.Button2.Size = New System.Drawing.Size(88, 21)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Copy Settings From..."
        '
        'LinkLabel2
        '
        Me.LinkLabel2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.HelpProvider1.SetHelpString(Me.LinkLabel2, "Open a web page that describes ColorBrewer, the source of the color schemes.")
        Me.LinkLabel2.Location = New System.Drawing.Point(259, 499)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.HelpProvider1.SetShowHelp(Me.LinkLabel2, True)
        Me.LinkLabel2.Size = New System.Drawing.Size(91, 16)
        Me.LinkLabel2.TabIndex = 20
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "ColorBrewer.org"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button2)
        Me.GroupBox11.Controls.Add(Me.ComboBox4)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox11, "Layer Name Box")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox11, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox11, "Determines which layer will be displayed.")
        Me.GroupBox11.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox11, True)
        Me.GroupBox11.Size = New System.Drawing.Size(424, 43)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Layer Name"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ComboBox4.Location = New System.Drawing.Point(8, 16)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(314, 21)
        Me.ComboBox4.TabIndex = 22
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox2, "Field Name")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox2, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox2, "The field from the selected layer to classify")
        Me.GroupBox2.Location = New System.Drawing.Point(8, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox2, True)
        Me.GroupBox2.Size = New System.Drawing.Size(424, 48)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Field Name"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HelpProvider1.SetHelpKeyword(Me.ComboBox1, "Field Name")
        Me.HelpProvider1.SetHelpNavigator(Me.ComboBox1, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.ComboBox1, "The field from the selected layer to classify")
        Me.ComboBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ComboBox1.Location = New System.Drawing.Point(8, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.HelpProvider1.SetShowHelp(Me.ComboBox1, True)
        Me.ComboBox1.Size = New System.Drawing.Size(408, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBox2)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox3, "Classification")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox3, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox3, "Selects the scheme for breaking data into classes.")
        Me.GroupBox3.Location = New System.Drawing.Point(8, 96)
        Me.GroupBox3.Name = "GroupBox3"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox3, True)
        Me.GroupBox3.Size = New System.Drawing.Size(204, 48)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Classification Type"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HelpProvider1.SetHelpKeyword(Me.ComboBox2, "Classification")
        Me.HelpProvider1.SetHelpNavigator(Me.ComboBox2, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.ComboBox2, "Selects the scheme for breaking data into classes.")
        Me.ComboBox2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ComboBox2.Items.AddRange(New Object() {"Quantiles", "Equal Interval", "Natural Breaks (Jenks)", "Unique Values"})
        Me.ComboBox2.Location = New System.Drawing.Point(8, 16)
        Me.ComboBox2.Name = "ComboBox2"
        Me.HelpProvider1.SetShowHelp(Me.ComboBox2, True)
        Me.ComboBox2.Size = New System.Drawing.Size(190, 21)
        Me.ComboBox2.TabIndex = 0
        '
        'Button6
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button6, "Add Unique Values")
        Me.HelpProvider1.SetHelpNavigator(Me.Button6, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Button6, "Opens the 'Add Unique Values' window")
        Me.Button6.Location = New System.Drawing.Point(218, 101)
        Me.Button6.Name = "Button6"
        Me.HelpProvider1.SetShowHelp(Me.Button6, True)
        Me.Button6.Size = New System.Drawing.Size(72, 40)
        Me.Button6.TabIndex = 4
        Me.Button6.TabStop = False
        Me.Button6.Text = "Add Unique Values"
        '
        'Exclusion
        '
        Me.Exclusion.BackColor = System.Drawing.SystemColors.Window
        Me.HelpProvider1.SetHelpKeyword(Me.Exclusion, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.Exclusion, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Exclusion, "Value to compare.")
        Me.Exclusion.Location = New System.Drawing.Point(248, 40)
        Me.Exclusion.Name = "Exclusion"
        Me.HelpProvider1.SetShowHelp(Me.Exclusion, True)
        Me.Exclusion.Size = New System.Drawing.Size(168, 20)
        Me.Exclusion.TabIndex = 2
        Me.Exclusion.TabStop = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Menu
        Me.HelpProvider1.SetHelpKeyword(Me.Button7, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.Button7, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Button7, "The color for all excluded regions ")
        Me.Button7.Location = New System.Drawing.Point(112, 16)
        Me.Button7.Name = "Button7"
        Me.HelpProvider1.SetShowHelp(Me.Button7, True)
        Me.Button7.Size = New System.Drawing.Size(32, 16)
        Me.Button7.TabIndex = 5
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = False
        '
        'ComboBox7
        '
        Me.ComboBox7.BackColor = System.Drawing.SystemColors.Window
        Me.HelpProvider1.SetHelpKeyword(Me.ComboBox7, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.ComboBox7, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.ComboBox7, "Field to compare.")
        Me.ComboBox7.Location = New System.Drawing.Point(8, 40)
        Me.ComboBox7.Name = "ComboBox7"
        Me.HelpProvider1.SetShowHelp(Me.ComboBox7, True)
        Me.ComboBox7.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox7.TabIndex = 0
        Me.ComboBox7.TabStop = False
        '
        'ComboBox8
        '
        Me.ComboBox8.BackColor = System.Drawing.SystemColors.Window
        Me.HelpProvider1.SetHelpKeyword(Me.ComboBox8, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.ComboBox8, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.ComboBox8, "Operator.")
        Me.ComboBox8.Items.AddRange(New Object() {"", "<", "<=", "=", ">=", ">", "<>"})
        Me.ComboBox8.Location = New System.Drawing.Point(208, 40)
        Me.ComboBox8.Name = "ComboBox8"
        Me.HelpProvider1.SetShowHelp(Me.ComboBox8, True)
        Me.ComboBox8.Size = New System.Drawing.Size(40, 21)
        Me.ComboBox8.TabIndex = 1
        Me.ComboBox8.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Button9)
        Me.GroupBox13.Controls.Add(Me.Button8)
        Me.GroupBox13.Controls.Add(Me.TextBox2)
        Me.GroupBox13.Controls.Add(Me.Button7)
        Me.GroupBox13.Controls.Add(Me.Exclusion)
        Me.GroupBox13.Controls.Add(Me.ComboBox8)
        Me.GroupBox13.Controls.Add(Me.ComboBox7)
        Me.GroupBox13.Enabled = False
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox13, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox13, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.GroupBox13, "Information for exclusion from display.")
        Me.GroupBox13.Location = New System.Drawing.Point(8, 369)
        Me.GroupBox13.Name = "GroupBox13"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox13, True)
        Me.GroupBox13.Size = New System.Drawing.Size(424, 67)
        Me.GroupBox13.TabIndex = 14
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Exclusion"
        Me.GroupBox13.Visible = False
        '
        'Button9
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button9, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.Button9, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Button9, "Removes all text from the exclusion statement box")
        Me.Button9.Location = New System.Drawing.Point(376, 16)
        Me.Button9.Name = "Button9"
        Me.HelpProvider1.SetShowHelp(Me.Button9, True)
        Me.Button9.Size = New System.Drawing.Size(40, 23)
        Me.Button9.TabIndex = 4
        Me.Button9.TabStop = False
        Me.Button9.Text = "Clear"
        '
        'Button8
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button8, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.Button8, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Button8, "Takes selections from lower boxes and adds them to the exclusion statement")
        Me.Button8.Location = New System.Drawing.Point(336, 16)
        Me.Button8.Name = "Button8"
        Me.HelpProvider1.SetShowHelp(Me.Button8, True)
        Me.Button8.Size = New System.Drawing.Size(40, 23)
        Me.Button8.TabIndex = 3
        Me.Button8.TabStop = False
        Me.Button8.Text = "Add"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.HelpProvider1.SetHelpKeyword(Me.TextBox2, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.TextBox2, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.TextBox2, "Exclusion statement (you may manually edit this field)")
        Me.TextBox2.Location = New System.Drawing.Point(152, 16)
        Me.TextBox2.Name = "TextBox2"
        Me.HelpProvider1.SetShowHelp(Me.TextBox2, True)
        Me.TextBox2.Size = New System.Drawing.Size(176, 20)
        Me.TextBox2.TabIndex = 6
        Me.TextBox2.TabStop = False
        '
        'CheckBox1
        '
        Me.HelpProvider1.SetHelpKeyword(Me.CheckBox1, "Exclusion")
        Me.HelpProvider1.SetHelpNavigator(Me.CheckBox1, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.CheckBox1, "Enables or disables exclusion information.")
        Me.CheckBox1.Location = New System.Drawing.Point(19, 388)
        Me.CheckBox1.Name = "CheckBox1"
        Me.HelpProvider1.SetShowHelp(Me.CheckBox1, True)
        Me.CheckBox1.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox1.TabIndex = 15
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Use Exclusion"
        '
        'Button10
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button10, "Ok")
        Me.HelpProvider1.SetHelpString(Me.Button10, "Applies selected changes and closes ColorTool")
        Me.Button10.Location = New System.Drawing.Point(108, 454)
        Me.Button10.Name = "Button10"
        Me.HelpProvider1.SetShowHelp(Me.Button10, True)
        Me.Button10.Size = New System.Drawing.Size(64, 24)
        Me.Button10.TabIndex = 16
        Me.Button10.Text = "OK"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Pink
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HelpProvider1.SetHelpKeyword(Me.Label14, "Autoselect")
        Me.HelpProvider1.SetHelpNavigator(Me.Label14, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Label14, "AutoSelect warning message.")
        Me.Label14.Location = New System.Drawing.Point(344, 439)
        Me.Label14.Name = "Label14"
        Me.HelpProvider1.SetShowHelp(Me.Label14, True)
        Me.Label14.Size = New System.Drawing.Size(88, 80)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "* ColorTool autoselected this field since the previously selected value is not av" & _
            "ailable."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(frmColorTool).Assembly.Location), "ColorToolHelp.chm")
        '
        'LinkLabel3
        '
        Me.LinkLabel3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.HelpProvider1.SetHelpString(Me.LinkLabel3, "Opens ColorTool Help.")
        Me.LinkLabel3.Location = New System.Drawing.Point(87, 499)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.HelpProvider1.SetShowHelp(Me.LinkLabel3, True)
        Me.LinkLabel3.Size = New System.Drawing.Size(93, 16)
        Me.LinkLabel3.TabIndex = 19
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "ColorTool Help"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel4
        '
        Me.LinkLabel4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.HelpProvider1.SetHelpString(Me.LinkLabel4, "Opens a web page with details of the VELNOMEX's GIS projects.")
        Me.LinkLabel4.Location = New System.Drawing.Point(180, 499)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.HelpProvider1.SetShowHelp(Me.LinkLabel4, True)
        Me.LinkLabel4.Size = New System.Drawing.Size(79, 17)
        Me.LinkLabel4.TabIndex = 21
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "gis.example"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button5
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button5, "Legend")
        Me.HelpProvider1.SetHelpNavigator(Me.Button5, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Button5, "Flip the legend sort")
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.ImageIndex = 1
        Me.Button5.ImageList = Me.ImageList1
        Me.Button5.Location = New System.Drawing.Point(368, 101)
        Me.Button5.Name = "Button5"
        Me.HelpProvider1.SetShowHelp(Me.Button5, True)
        Me.Button5.Size = New System.Drawing.Size(63, 24)
        Me.Button5.TabIndex = 6
        Me.Button5.TabStop = False
        Me.Button5.Tag = "Flip Legend"
        Me.Button5.Text = "Legend"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button3, "Colors")
        Me.HelpProvider1.SetHelpNavigator(Me.Button3, System.Windows.Forms.HelpNavigator.Find)
        Me.HelpProvider1.SetHelpString(Me.Button3, "Flip the color ramp")
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.ImageIndex = 1
        Me.Button3.ImageList = Me.ImageList1
        Me.Button3.Location = New System.Drawing.Point(296, 101)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpProvider1.SetShowHelp(Me.Button3, True)
        Me.Button3.Size = New System.Drawing.Size(63, 24)
        Me.Button3.TabIndex = 5
        Me.Button3.TabStop = False
        Me.Button3.Tag = "Flip Ramp"
        Me.Button3.Text = "Colors"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox6)
        Me.GroupBox1.Controls.Add(Me.PictureBox5)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.HelpProvider1.SetHelpString(Me.GroupBox1, "Shows the suitability of the current Color Ramp for use with various display media" & _
                ".")
        Me.GroupBox1.Location = New System.Drawing.Point(8, 300)
        Me.GroupBox1.Name = "GroupBox1"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox1, True)
        Me.GroupBox1.Size = New System.Drawing.Size(282, 66)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ramp Suitablity"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = My.Resources.Resources.book_Y
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpString(Me.PictureBox6, "Color Printing Friendly")
        Me.PictureBox6.Location = New System.Drawing.Point(240, 23)
        Me.PictureBox6.Name = "PictureBox6"
        Me.HelpProvider1.SetShowHelp(Me.PictureBox6, True)
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = My.Resources.Resources.crt_Y
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpString(Me.PictureBox5, "CRT Screen Friendly")
        Me.PictureBox5.Location = New System.Drawing.Point(194, 23)
        Me.PictureBox5.Name = "PictureBox5"
        Me.HelpProvider1.SetShowHelp(Me.PictureBox5, True)
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.lcd_Y
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpString(Me.PictureBox4, "LCD Screen Friendly")
        Me.PictureBox4.Location = New System.Drawing.Point(148, 23)
        Me.PictureBox4.Name = "PictureBox4"
        Me.HelpProvider1.SetShowHelp(Me.PictureBox4, True)
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.proj_Y
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpString(Me.PictureBox3, "LCD Projector Friendly")
        Me.PictureBox3.Location = New System.Drawing.Point(98, 23)
        Me.PictureBox3.Name = "PictureBox3"
        Me.HelpProvider1.SetShowHelp(Me.PictureBox3, True)
        Me.PictureBox3.Size = New System.Drawing.Size(36, 32)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.copy_Y
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpString(Me.PictureBox2, "Black and White Photocopy Friendly")
        Me.PictureBox2.Location = New System.Drawing.Point(52, 23)
        Me.PictureBox2.Name = "PictureBox2"
        Me.HelpProvider1.SetShowHelp(Me.PictureBox2, True)
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.eye_Y
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpString(Me.PictureBox1, "Color Blind Friendly")
        Me.PictureBox1.Location = New System.Drawing.Point(6, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.HelpProvider1.SetShowHelp(Me.PictureBox1, True)
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'frmColorTool
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 525)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.HelpProvider1.SetHelpKeyword(Me, "ColorTool")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HelpProvider1.SetHelpString(Me, "ColorTool form")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(448, 550)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(448, 550)
        Me.Name = "frmColorTool"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ColorTool"
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
