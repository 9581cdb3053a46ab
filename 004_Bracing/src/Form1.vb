Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> private sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SelectedLoadCaseLabel = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.FailureLabel = New System.Windows.Forms.Label()
        Me.FailCombosLabel = New System.Windows.Forms.Label()
        Me.FailComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.aTextBox = New System.Windows.Forms.TextBox()
        Me.a2TextBox = New System.Windows.Forms.TextBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.AngleTextBox = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.WeldedConnectionCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1b = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.BoltsControl1 = New UILibrary.BoltsControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MemberControl1 = New UILibrary.MemberControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MemberControl2 = New UILibrary.MemberControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tTextBox = New System.Windows.Forms.TextBox()
        Me.s2TextBox = New System.Windows.Forms.TextBox()
        Me.s1TextBox = New System.Windows.Forms.TextBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.widthTextBox = New System.Windows.Forms.TextBox()
        Me.tPlateTextBox = New System.Windows.Forms.TextBox()
        Me.hTextBox = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ThicknessTextBox = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PlateSteelQualityCombobox = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.aMemberTextBox = New System.Windows.Forms.TextBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PlateBolts1 = New UILibrary.PlateBolts()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.SectionsControl1 = New UILibrary.SectionsControl()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.acdTextBox = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.DuctilityDesignCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.SaveDXFFile = New System.Windows.Forms.SaveFileDialog()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.InputErrors1 = New UILibrary.InputErrors()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolbar1 = New System.Windows.Forms.ToolStrip()
        Me.OpenFile = New System.Windows.Forms.ToolStripButton()
        Me.SaveFile = New System.Windows.Forms.ToolStripButton()
        Me._DXF = New System.Windows.Forms.ToolStripButton()
        Me.ShowResults = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.ToolStripLabel()
        Me.ProjectTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.Label2 = New System.Windows.Forms.ToolStripLabel()
        Me.ConnectionTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.LoadCasesGrid1 = New UILibrary.LoadCasesGridN()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.toolbar1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(367, 932)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection's properties"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(356, 913)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.FailureLabel)
        Me.TabPage1.Controls.Add(Me.FailCombosLabel)
        Me.TabPage1.Controls.Add(Me.FailComboBox)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 49)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(348, 860)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Results"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SelectedLoadCaseLabel)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(184, 64)
        Me.GroupBox3.TabIndex = 51
        Me.GroupBox3.TabStop = False
        '
        'SelectedLoadCaseLabel
        '
        Me.SelectedLoadCaseLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SelectedLoadCaseLabel.Location = New System.Drawing.Point(34, 42)
        Me.SelectedLoadCaseLabel.Name = "SelectedLoadCaseLabel"
        Me.SelectedLoadCaseLabel.Size = New System.Drawing.Size(121, 17)
        Me.SelectedLoadCaseLabel.TabIndex = 42
        Me.SelectedLoadCaseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(4, 24)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 23)
        Me.Button4.TabIndex = 40
        Me.Button4.Text = "Λ"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label19.Location = New System.Drawing.Point(31, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(121, 17)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Συνδυασμός φόρτισης"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(156, 24)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 23)
        Me.Button3.TabIndex = 39
        Me.Button3.Text = "V"
        '
        'FailureLabel
        '
        Me.FailureLabel.ForeColor = System.Drawing.Color.Green
        Me.FailureLabel.Location = New System.Drawing.Point(210, 12)
        Me.FailureLabel.Name = "FailureLabel"
        Me.FailureLabel.Size = New System.Drawing.Size(123, 67)
        Me.FailureLabel.TabIndex = 48
        Me.FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        Me.FailureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FailCombosLabel
        '
        Me.FailCombosLabel.Location = New System.Drawing.Point(210, 17)
        Me.FailCombosLabel.Name = "FailCombosLabel"
        Me.FailCombosLabel.Size = New System.Drawing.Size(121, 29)
        Me.FailCombosLabel.TabIndex = 50
        Me.FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        '
        'FailComboBox
        '
        Me.FailComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FailComboBox.ForeColor = System.Drawing.Color.Red
        Me.FailComboBox.FormattingEnabled = True
        Me.FailComboBox.Location = New System.Drawing.Point(210, 52)
        Me.FailComboBox.Name = "FailComboBox"
        Me.FailComboBox.Size = New System.Drawing.Size(121, 21)
        Me.FailComboBox.TabIndex = 49
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(0, 204)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(348, 656)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.SplitContainer2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 637)
        Me.Panel1.TabIndex = 18
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer2.Size = New System.Drawing.Size(342, 637)
        Me.SplitContainer2.SplitterDistance = 125
        Me.SplitContainer2.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.TextBox4)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(342, 125)
        Me.Panel2.TabIndex = 71
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(216, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Moment strength"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(227, 100)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(52, 20)
        Me.TextBox4.TabIndex = 10
        Me.TextBox4.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(281, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 23)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "kN"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(216, 24)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Axial Capacity"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(227, 68)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(52, 20)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(227, 36)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(52, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(216, 24)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Axial strength"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(227, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(52, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(281, 72)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(24, 23)
        Me.Label40.TabIndex = 64
        Me.Label40.Text = "kN"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(216, 24)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Moment Capacity"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.Label46)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.TextBox6)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.TextBox12)
        Me.Panel3.Controls.Add(Me.TextBox8)
        Me.Panel3.Controls.Add(Me.TextBox13)
        Me.Panel3.Controls.Add(Me.TextBox15)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.TextBox9)
        Me.Panel3.Controls.Add(Me.TextBox16)
        Me.Panel3.Controls.Add(Me.TextBox14)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.TextBox17)
        Me.Panel3.Controls.Add(Me.Label45)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.TextBox18)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.TextBox7)
        Me.Panel3.Controls.Add(Me.TextBox11)
        Me.Panel3.Controls.Add(Me.Label39)
        Me.Panel3.Controls.Add(Me.TextBox10)
        Me.Panel3.Controls.Add(Me.TextBox5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(342, 508)
        Me.Panel3.TabIndex = 18
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(3, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(216, 32)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Axial force - Moment Interaction Capacity"
        '
        'Label44
        '
        Me.Label44.Enabled = False
        Me.Label44.Location = New System.Drawing.Point(283, 432)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(48, 23)
        Me.Label44.TabIndex = 69
        Me.Label44.Text = "kN / cm"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(5, 137)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(323, 128)
        Me.Label46.TabIndex = 70
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 171)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(216, 32)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Weld stress"
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label43.Location = New System.Drawing.Point(319, 357)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(8, 8)
        Me.Label43.TabIndex = 68
        Me.Label43.Text = "2"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Location = New System.Drawing.Point(227, 147)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(52, 20)
        Me.TextBox6.TabIndex = 19
        Me.TextBox6.TabStop = False
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(282, 366)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(48, 23)
        Me.Label42.TabIndex = 67
        Me.Label42.Text = "kN / cm"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(3, 203)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(216, 32)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "Shear Capacity"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 139)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(216, 32)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Shear Capacity"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(282, 287)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 23)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "kN / cm"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        Me.TextBox12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox12.Location = New System.Drawing.Point(227, 211)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(52, 20)
        Me.TextBox12.TabIndex = 44
        Me.TextBox12.TabStop = False
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox8.Location = New System.Drawing.Point(227, 3)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(52, 20)
        Me.TextBox8.TabIndex = 13
        Me.TextBox8.TabStop = False
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.White
        Me.TextBox13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox13.Location = New System.Drawing.Point(227, 107)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(52, 20)
        Me.TextBox13.TabIndex = 51
        Me.TextBox13.TabStop = False
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.White
        Me.TextBox15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox15.Location = New System.Drawing.Point(227, 396)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(52, 20)
        Me.TextBox15.TabIndex = 61
        Me.TextBox15.TabStop = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(3, 235)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(216, 32)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Weld stress"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(3, 43)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(216, 24)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "Shear strength"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(3, 107)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(216, 32)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "Shear strength"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 388)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(216, 40)
        Me.Label15.TabIndex = 60
        Me.Label15.Text = "Weld stress"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox9.Location = New System.Drawing.Point(227, 243)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(52, 20)
        Me.TextBox9.TabIndex = 46
        Me.TextBox9.TabStop = False
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.White
        Me.TextBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox16.Location = New System.Drawing.Point(227, 364)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(52, 20)
        Me.TextBox16.TabIndex = 59
        Me.TextBox16.TabStop = False
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.White
        Me.TextBox14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox14.Location = New System.Drawing.Point(227, 75)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(52, 20)
        Me.TextBox14.TabIndex = 49
        Me.TextBox14.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label9.Location = New System.Drawing.Point(320, 207)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(8, 8)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "2"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(282, 151)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 23)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "kN / cm"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(3, 356)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(216, 32)
        Me.Label17.TabIndex = 58
        Me.Label17.Text = "Shear Capacity"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(3, 75)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(216, 24)
        Me.Label29.TabIndex = 48
        Me.Label29.Text = "Axial force - Moment Interaction Capacity"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(281, 79)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(24, 23)
        Me.Label41.TabIndex = 65
        Me.Label41.Text = "kN"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label24.Location = New System.Drawing.Point(318, 143)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(8, 8)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "2"
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.White
        Me.TextBox17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox17.Location = New System.Drawing.Point(227, 324)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(52, 20)
        Me.TextBox17.TabIndex = 57
        Me.TextBox17.TabStop = False
        '
        'Label45
        '
        Me.Label45.Enabled = False
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label45.Location = New System.Drawing.Point(319, 424)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(8, 8)
        Me.Label45.TabIndex = 69
        Me.Label45.Text = "2"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(281, 214)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 23)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "kN / cm"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label7.Location = New System.Drawing.Point(319, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(8, 8)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "2"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(3, 316)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(216, 40)
        Me.Label38.TabIndex = 56
        Me.Label38.Text = "Weld stress"
        '
        'Label28
        '
        Me.Label28.Enabled = False
        Me.Label28.Location = New System.Drawing.Point(3, 428)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(216, 32)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "Weld strength"
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.White
        Me.TextBox18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox18.Location = New System.Drawing.Point(227, 284)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(52, 20)
        Me.TextBox18.TabIndex = 55
        Me.TextBox18.TabStop = False
        '
        'Label26
        '
        Me.Label26.Enabled = False
        Me.Label26.Location = New System.Drawing.Point(3, 460)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(216, 32)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "Weld Capacity"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox7.Location = New System.Drawing.Point(227, 43)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(52, 20)
        Me.TextBox7.TabIndex = 16
        Me.TextBox7.TabStop = False
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        Me.TextBox11.Enabled = False
        Me.TextBox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox11.Location = New System.Drawing.Point(227, 428)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(52, 20)
        Me.TextBox11.TabIndex = 28
        Me.TextBox11.TabStop = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(3, 284)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(216, 32)
        Me.Label39.TabIndex = 54
        Me.Label39.Text = "Shear Capacity"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.White
        Me.TextBox10.Enabled = False
        Me.TextBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox10.Location = New System.Drawing.Point(227, 460)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(52, 20)
        Me.TextBox10.TabIndex = 31
        Me.TextBox10.TabStop = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(227, 179)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(52, 20)
        Me.TextBox5.TabIndex = 22
        Me.TextBox5.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.aTextBox)
        Me.TabPage5.Controls.Add(Me.a2TextBox)
        Me.TabPage5.Controls.Add(Me.PictureBox10)
        Me.TabPage5.Controls.Add(Me.PictureBox9)
        Me.TabPage5.Controls.Add(Me.PictureBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(348, 860)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Plate Welds"
        '
        'aTextBox
        '
        Me.aTextBox.Location = New System.Drawing.Point(169, 50)
        Me.aTextBox.Name = "aTextBox"
        Me.aTextBox.Size = New System.Drawing.Size(32, 20)
        Me.aTextBox.TabIndex = 1
        '
        'a2TextBox
        '
        Me.a2TextBox.Location = New System.Drawing.Point(182, 175)
        Me.a2TextBox.Name = "a2TextBox"
        Me.a2TextBox.Size = New System.Drawing.Size(32, 20)
        Me.a2TextBox.TabIndex = 4
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.White
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(42, 20)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(256, 248)
        Me.PictureBox10.TabIndex = 2
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.White
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(5, 43)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(312, 216)
        Me.PictureBox9.TabIndex = 1
        Me.PictureBox9.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(59, 43)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(216, 216)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.AngleTextBox)
        Me.TabPage8.Controls.Add(Me.Label31)
        Me.TabPage8.Controls.Add(Me.Label30)
        Me.TabPage8.Controls.Add(Me.WeldedConnectionCheckBox)
        Me.TabPage8.Controls.Add(Me.GroupBox5)
        Me.TabPage8.Location = New System.Drawing.Point(4, 49)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(348, 860)
        Me.TabPage8.TabIndex = 6
        Me.TabPage8.Text = "Γενικά"
        '
        'AngleTextBox
        '
        Me.AngleTextBox.Location = New System.Drawing.Point(248, 72)
        Me.AngleTextBox.Name = "AngleTextBox"
        Me.AngleTextBox.Size = New System.Drawing.Size(40, 20)
        Me.AngleTextBox.TabIndex = 21
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(288, 68)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 24)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "ο"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(16, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(224, 23)
        Me.Label30.TabIndex = 19
        Me.Label30.Text = "Γωνία διαγωνίου μέλους με την οριζόντια"
        '
        'WeldedConnectionCheckBox
        '
        Me.WeldedConnectionCheckBox.Location = New System.Drawing.Point(16, 16)
        Me.WeldedConnectionCheckBox.Name = "WeldedConnectionCheckBox"
        Me.WeldedConnectionCheckBox.Size = New System.Drawing.Size(320, 40)
        Me.WeldedConnectionCheckBox.TabIndex = 18
        Me.WeldedConnectionCheckBox.Text = "Συγκόλληση αντί για κοχλίωση μεταξύ κομβοελάσματος - διαγωνίου"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton3)
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.RadioButton1b)
        Me.GroupBox5.Controls.Add(Me.RadioButton1)
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.PictureBox3)
        Me.GroupBox5.Controls.Add(Me.PictureBox4)
        Me.GroupBox5.Controls.Add(Me.PictureBox5)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(328, 800)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Τύπος σύνδεσης"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(248, 672)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(16, 24)
        Me.RadioButton3.TabIndex = 3
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(240, 496)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(16, 24)
        Me.RadioButton2.TabIndex = 2
        '
        'RadioButton1b
        '
        Me.RadioButton1b.Location = New System.Drawing.Point(248, 288)
        Me.RadioButton1b.Name = "RadioButton1b"
        Me.RadioButton1b.Size = New System.Drawing.Size(16, 24)
        Me.RadioButton1b.TabIndex = 1
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(248, 96)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(16, 24)
        Me.RadioButton1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(176, 160)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(8, 192)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(176, 216)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(8, 424)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(200, 160)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(24, 600)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(182, 183)
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.BoltsControl1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(348, 860)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Bolts"
        '
        'BoltsControl1
        '
        Me.BoltsControl1.Location = New System.Drawing.Point(32, 24)
        Me.BoltsControl1.Name = "BoltsControl1"
        Me.BoltsControl1.Size = New System.Drawing.Size(280, 184)
        Me.BoltsControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.MemberControl1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(348, 860)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Beam"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(105, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 60)
        Me.Label13.TabIndex = 5
        '
        'MemberControl1
        '
        Me.MemberControl1.Location = New System.Drawing.Point(32, 24)
        Me.MemberControl1.Name = "MemberControl1"
        Me.MemberControl1.Size = New System.Drawing.Size(296, 140)
        Me.MemberControl1.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label3)
        Me.TabPage7.Controls.Add(Me.MemberControl2)
        Me.TabPage7.Location = New System.Drawing.Point(4, 49)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(348, 860)
        Me.TabPage7.TabIndex = 5
        Me.TabPage7.Text = "Column"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(101, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 66)
        Me.Label3.TabIndex = 6
        '
        'MemberControl2
        '
        Me.MemberControl2.Location = New System.Drawing.Point(32, 16)
        Me.MemberControl2.Name = "MemberControl2"
        Me.MemberControl2.Size = New System.Drawing.Size(296, 140)
        Me.MemberControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.tTextBox)
        Me.TabPage4.Controls.Add(Me.s2TextBox)
        Me.TabPage4.Controls.Add(Me.s1TextBox)
        Me.TabPage4.Controls.Add(Me.PictureBox6)
        Me.TabPage4.Controls.Add(Me.Label48)
        Me.TabPage4.Controls.Add(Me.PictureBox8)
        Me.TabPage4.Controls.Add(Me.Label47)
        Me.TabPage4.Controls.Add(Me.widthTextBox)
        Me.TabPage4.Controls.Add(Me.tPlateTextBox)
        Me.TabPage4.Controls.Add(Me.hTextBox)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.ThicknessTextBox)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.PlateSteelQualityCombobox)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.PlateBolts1)
        Me.TabPage4.Controls.Add(Me.PictureBox13)
        Me.TabPage4.Controls.Add(Me.PictureBox12)
        Me.TabPage4.Controls.Add(Me.PictureBox15)
        Me.TabPage4.Controls.Add(Me.PictureBox14)
        Me.TabPage4.Controls.Add(Me.PictureBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(348, 860)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Κομβοέλασμα"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.White
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label33.Location = New System.Drawing.Point(224, 245)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(115, 16)
        Me.Label33.TabIndex = 50
        Me.Label33.Text = "Dimensions in mm"
        '
        'tTextBox
        '
        Me.tTextBox.Location = New System.Drawing.Point(37, 166)
        Me.tTextBox.Name = "tTextBox"
        Me.tTextBox.Size = New System.Drawing.Size(40, 20)
        Me.tTextBox.TabIndex = 19
        '
        's2TextBox
        '
        Me.s2TextBox.Location = New System.Drawing.Point(42, 207)
        Me.s2TextBox.Name = "s2TextBox"
        Me.s2TextBox.Size = New System.Drawing.Size(40, 20)
        Me.s2TextBox.TabIndex = 5
        '
        's1TextBox
        '
        Me.s1TextBox.Location = New System.Drawing.Point(158, 241)
        Me.s1TextBox.Name = "s1TextBox"
        Me.s1TextBox.Size = New System.Drawing.Size(40, 20)
        Me.s1TextBox.TabIndex = 18
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(7, 29)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(264, 237)
        Me.PictureBox6.TabIndex = 1
        Me.PictureBox6.TabStop = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(234, 696)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(23, 13)
        Me.Label48.TabIndex = 57
        Me.Label48.Text = "mm"
        Me.Label48.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(54, 90)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(240, 120)
        Me.PictureBox8.TabIndex = 18
        Me.PictureBox8.TabStop = False
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(13, 687)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(169, 27)
        Me.Label47.TabIndex = 56
        Me.Label47.Text = "Μήκος ραφής μεταξύ συνδέσμου και ελάσματος"
        Me.Label47.Visible = False
        '
        'widthTextBox
        '
        Me.widthTextBox.Location = New System.Drawing.Point(191, 690)
        Me.widthTextBox.Name = "widthTextBox"
        Me.widthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.widthTextBox.TabIndex = 55
        Me.widthTextBox.Visible = False
        '
        'tPlateTextBox
        '
        Me.tPlateTextBox.Location = New System.Drawing.Point(42, 333)
        Me.tPlateTextBox.Name = "tPlateTextBox"
        Me.tPlateTextBox.ReadOnly = True
        Me.tPlateTextBox.Size = New System.Drawing.Size(40, 20)
        Me.tPlateTextBox.TabIndex = 19
        '
        'hTextBox
        '
        Me.hTextBox.Location = New System.Drawing.Point(104, 405)
        Me.hTextBox.Name = "hTextBox"
        Me.hTextBox.ReadOnly = True
        Me.hTextBox.Size = New System.Drawing.Size(40, 20)
        Me.hTextBox.TabIndex = 18
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(168, 7)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(104, 24)
        Me.Label36.TabIndex = 41
        Me.Label36.Text = "Ποιότητα χάλυβα"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(176, 560)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(144, 56)
        Me.Label35.TabIndex = 24
        '
        'ThicknessTextBox
        '
        Me.ThicknessTextBox.Location = New System.Drawing.Point(72, 5)
        Me.ThicknessTextBox.Name = "ThicknessTextBox"
        Me.ThicknessTextBox.Size = New System.Drawing.Size(40, 20)
        Me.ThicknessTextBox.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 7)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 24)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Thickness"
        '
        'PlateSteelQualityCombobox
        '
        Me.PlateSteelQualityCombobox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PlateSteelQualityCombobox.ItemHeight = 13
        Me.PlateSteelQualityCombobox.Items.AddRange(New Object() {"S235", "S275", "S355", "S420", "S460"})
        Me.PlateSteelQualityCombobox.Location = New System.Drawing.Point(272, 4)
        Me.PlateSteelQualityCombobox.Name = "PlateSteelQualityCombobox"
        Me.PlateSteelQualityCombobox.Size = New System.Drawing.Size(56, 21)
        Me.PlateSteelQualityCombobox.TabIndex = 40
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me.aMemberTextBox)
        Me.GroupBox6.Controls.Add(Me.PictureBox11)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 272)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(328, 224)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        Me.GroupBox6.Visible = False
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(104, 155)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 14)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "mm"
        '
        'aMemberTextBox
        '
        Me.aMemberTextBox.Location = New System.Drawing.Point(64, 149)
        Me.aMemberTextBox.Name = "aMemberTextBox"
        Me.aMemberTextBox.Size = New System.Drawing.Size(40, 20)
        Me.aMemberTextBox.TabIndex = 21
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(208, 192)
        Me.PictureBox11.TabIndex = 20
        Me.PictureBox11.TabStop = False
        '
        'PlateBolts1
        '
        Me.PlateBolts1.Location = New System.Drawing.Point(0, 264)
        Me.PlateBolts1.Name = "PlateBolts1"
        Me.PlateBolts1.Size = New System.Drawing.Size(348, 416)
        Me.PlateBolts1.TabIndex = 0
        '
        'PictureBox13
        '
        Me.PictureBox13.BackgroundImage = CType(resources.GetObject("PictureBox13.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(208, 552)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(110, 102)
        Me.PictureBox13.TabIndex = 52
        Me.PictureBox13.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImage = CType(resources.GetObject("PictureBox12.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(192, 528)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(144, 128)
        Me.PictureBox12.TabIndex = 51
        Me.PictureBox12.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.BackgroundImage = CType(resources.GetObject("PictureBox15.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(208, 536)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox15.TabIndex = 54
        Me.PictureBox15.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackgroundImage = CType(resources.GetObject("PictureBox14.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(208, 520)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(120, 152)
        Me.PictureBox14.TabIndex = 53
        Me.PictureBox14.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(101, 90)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(144, 122)
        Me.PictureBox7.TabIndex = 17
        Me.PictureBox7.TabStop = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.SectionsControl1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 49)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(348, 860)
        Me.TabPage9.TabIndex = 7
        Me.TabPage9.Text = "Brace"
        '
        'SectionsControl1
        '
        Me.SectionsControl1.Location = New System.Drawing.Point(32, 24)
        Me.SectionsControl1.Name = "SectionsControl1"
        Me.SectionsControl1.Size = New System.Drawing.Size(280, 440)
        Me.SectionsControl1.TabIndex = 0
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.acdTextBox)
        Me.TabPage10.Controls.Add(Me.Label37)
        Me.TabPage10.Controls.Add(Me.DuctilityDesignCheckBox)
        Me.TabPage10.Location = New System.Drawing.Point(4, 49)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(348, 860)
        Me.TabPage10.TabIndex = 8
        Me.TabPage10.Text = "Ικανοτικός σχεδιασμός"
        '
        'acdTextBox
        '
        Me.acdTextBox.Location = New System.Drawing.Point(232, 80)
        Me.acdTextBox.Name = "acdTextBox"
        Me.acdTextBox.Size = New System.Drawing.Size(48, 20)
        Me.acdTextBox.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(24, 80)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(168, 32)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Συντελεστής ικανοτικής μγέθυνσης αcd"
        '
        'DuctilityDesignCheckBox
        '
        Me.DuctilityDesignCheckBox.Location = New System.Drawing.Point(24, 24)
        Me.DuctilityDesignCheckBox.Name = "DuctilityDesignCheckBox"
        Me.DuctilityDesignCheckBox.Size = New System.Drawing.Size(296, 32)
        Me.DuctilityDesignCheckBox.TabIndex = 0
        Me.DuctilityDesignCheckBox.Text = "Ικανοτικός σχεδιασμός χιαστί συνδέσμων"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(460, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(112, 160)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Actions"
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(8, 104)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 32)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Predesign"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 32)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Calculate"
        '
        'SaveDXFFile
        '
        Me.SaveDXFFile.Filter = "*.dxf|*.dxf"
        '
        'TabControl2
        '
        Me.TabControl2.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl2.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.ItemSize = New System.Drawing.Size(19, 19)
        Me.TabControl2.Location = New System.Drawing.Point(633, 4)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(24, 160)
        Me.TabControl2.TabIndex = 14
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.InputErrors1)
        Me.TabPage6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage6.Location = New System.Drawing.Point(74, 4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(0, 152)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Input Errors"
        '
        'InputErrors1
        '
        Me.InputErrors1.Location = New System.Drawing.Point(0, 4)
        Me.InputErrors1.Name = "InputErrors1"
        Me.InputErrors1.Size = New System.Drawing.Size(277, 144)
        Me.InputErrors1.TabIndex = 11
        '
        'Timer1
        '
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button5.Location = New System.Drawing.Point(600, 8)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 23)
        Me.Button5.TabIndex = 16
        Me.Button5.Text = "Button5"
        Me.Button5.Visible = False
        '
        'Timer2
        '
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1, Me.MenuItem10, Me.MenuItem14, Me.MenuItem8})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1028, 24)
        Me.MainMenu1.TabIndex = 20
        Me.MainMenu1.Text = "MenuStrip1"
        '
        'MenuItem1
        '
        Me.MenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.ToolStripMenuItem1, Me.MenuItem9})
        Me.MenuItem1.Name = "MenuItem1"
        Me.MenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.MenuItem1.Text = "File"
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = "MenuItem3"
        Me.MenuItem3.Size = New System.Drawing.Size(143, 22)
        Me.MenuItem3.Text = "Open"
        '
        'MenuItem4
        '
        Me.MenuItem4.Name = "MenuItem4"
        Me.MenuItem4.Size = New System.Drawing.Size(143, 22)
        Me.MenuItem4.Text = "Save As"
        '
        'MenuItem5
        '
        Me.MenuItem5.Name = "MenuItem5"
        Me.MenuItem5.Size = New System.Drawing.Size(143, 22)
        Me.MenuItem5.Text = "Save"
        '
        'MenuItem6
        '
        Me.MenuItem6.Name = "MenuItem6"
        Me.MenuItem6.Size = New System.Drawing.Size(143, 22)
        Me.MenuItem6.Text = "Export to .dxf"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(140, 6)
        '
        'MenuItem9
        '
        Me.MenuItem9.Name = "MenuItem9"
        Me.MenuItem9.Size = New System.Drawing.Size(143, 22)
        Me.MenuItem9.Text = "Exit"
        '
        'MenuItem10
        '
        Me.MenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem11, Me.MenuItem12})
        Me.MenuItem10.Name = "MenuItem10"
        Me.MenuItem10.Size = New System.Drawing.Size(81, 20)
        Me.MenuItem10.Text = "Connection"
        '
        'MenuItem11
        '
        Me.MenuItem11.Name = "MenuItem11"
        Me.MenuItem11.Size = New System.Drawing.Size(140, 22)
        Me.MenuItem11.Text = "Calculate"
        '
        'MenuItem12
        '
        Me.MenuItem12.Name = "MenuItem12"
        Me.MenuItem12.Size = New System.Drawing.Size(140, 22)
        Me.MenuItem12.Text = "Show results"
        '
        'MenuItem14
        '
        Me.MenuItem14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem15, Me.MenuItem16})
        Me.MenuItem14.Name = "MenuItem14"
        Me.MenuItem14.Size = New System.Drawing.Size(71, 20)
        Me.MenuItem14.Text = "Language"
        '
        'MenuItem15
        '
        Me.MenuItem15.Checked = True
        Me.MenuItem15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItem15.Name = "MenuItem15"
        Me.MenuItem15.Size = New System.Drawing.Size(112, 22)
        Me.MenuItem15.Text = "Greek"
        '
        'MenuItem16
        '
        Me.MenuItem16.Name = "MenuItem16"
        Me.MenuItem16.Size = New System.Drawing.Size(112, 22)
        Me.MenuItem16.Text = "English"
        '
        'MenuItem8
        '
        Me.MenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem18, Me.MenuItem17, Me.ToolStripMenuItem3, Me.ToolStripMenuItem2, Me.MenuItem13})
        Me.MenuItem8.Name = "MenuItem8"
        Me.MenuItem8.Size = New System.Drawing.Size(44, 20)
        Me.MenuItem8.Text = "Help"
        '
        'MenuItem18
        '
        Me.MenuItem18.Name = "MenuItem18"
        Me.MenuItem18.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuItem18.Size = New System.Drawing.Size(306, 22)
        Me.MenuItem18.Text = "User Manual"
        '
        'MenuItem17
        '
        Me.MenuItem17.Name = "MenuItem17"
        Me.MenuItem17.Size = New System.Drawing.Size(306, 22)
        Me.MenuItem17.Text = "Analysis reference and verification examples"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(306, 22)
        Me.ToolStripMenuItem3.Text = "ToolStripMenuItem3"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(303, 6)
        '
        'MenuItem13
        '
        Me.MenuItem13.Name = "MenuItem13"
        Me.MenuItem13.Size = New System.Drawing.Size(306, 22)
        Me.MenuItem13.Text = "About"
        '
        'toolbar1
        '
        Me.toolbar1.ImageList = Me.ImageList1
        Me.toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFile, Me.SaveFile, Me._DXF, Me.ShowResults, Me.Label1, Me.ProjectTextBox, Me.Label2, Me.ConnectionTextBox})
        Me.toolbar1.Location = New System.Drawing.Point(0, 24)
        Me.toolbar1.Name = "toolbar1"
        Me.toolbar1.Size = New System.Drawing.Size(1028, 25)
        Me.toolbar1.TabIndex = 21
        '
        'OpenFile
        '
        Me.OpenFile.ImageIndex = 1
        Me.OpenFile.Name = "OpenFile"
        Me.OpenFile.Size = New System.Drawing.Size(23, 22)
        Me.OpenFile.Tag = "OpenFile"
        Me.OpenFile.ToolTipText = "Open Model"
        '
        'SaveFile
        '
        Me.SaveFile.ImageIndex = 3
        Me.SaveFile.Name = "SaveFile"
        Me.SaveFile.Size = New System.Drawing.Size(23, 22)
        Me.SaveFile.Tag = "SaveFile"
        Me.SaveFile.ToolTipText = "Save Model"
        '
        '_DXF
        '
        Me._DXF.ImageIndex = 6
        Me._DXF.Name = "_DXF"
        Me._DXF.Size = New System.Drawing.Size(23, 22)
        Me._DXF.Tag = "DXF"
        Me._DXF.ToolTipText = "Export to .dxf"
        '
        'ShowResults
        '
        Me.ShowResults.ImageIndex = 5
        Me.ShowResults.Name = "ShowResults"
        Me.ShowResults.Size = New System.Drawing.Size(23, 22)
        Me.ShowResults.Tag = "ShowResults"
        Me.ShowResults.ToolTipText = "Show Results"
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 22)
        Me.Label1.Text = "Project's name:"
        '
        'ProjectTextBox
        '
        Me.ProjectTextBox.BackColor = System.Drawing.Color.White
        Me.ProjectTextBox.Name = "ProjectTextBox"
        Me.ProjectTextBox.Size = New System.Drawing.Size(150, 25)
        Me.ProjectTextBox.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 22)
        Me.Label2.Text = "Connection's name:"
        '
        'ConnectionTextBox
        '
        Me.ConnectionTextBox.Name = "ConnectionTextBox"
        Me.ConnectionTextBox.Size = New System.Drawing.Size(150, 25)
        Me.ConnectionTextBox.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.LoadCasesGrid1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1028, 932)
        Me.SplitContainer1.SplitterDistance = 367
        Me.SplitContainer1.TabIndex = 22
        '
        'LoadCasesGrid1
        '
        Me.LoadCasesGrid1.Location = New System.Drawing.Point(28, 4)
        Me.LoadCasesGrid1.Name = "LoadCasesGrid1"
        Me.LoadCasesGrid1.Size = New System.Drawing.Size(408, 160)
        Me.LoadCasesGrid1.TabIndex = 17
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1028, 981)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.toolbar1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.toolbar1.ResumeLayout(False)
        Me.toolbar1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
