Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.SelectedLoadCaseLabel = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.FailureLabel = New System.Windows.Forms.Label
        Me.FailCombosLabel = New System.Windows.Forms.Label
        Me.FailComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.MemberControl2 = New UILibrary.MemberControl
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.rTextBox = New System.Windows.Forms.TextBox
        Me.wTextBox = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.uTextBox = New System.Windows.Forms.TextBox
        Me.cTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.MemberControl1 = New UILibrary.MemberControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Legchannels1 = New UILibrary.LegChannels
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.BoltsControl1 = New UILibrary.BoltsControl
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label21 = New System.Windows.Forms.Label
        Me.BoltsOnMain = New UILibrary.PlateBolts
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.BoltsOnSec = New UILibrary.PlateBolts
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.SaveDXFFile = New System.Windows.Forms.SaveFileDialog
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.InputErrors1 = New UILibrary.InputErrors
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button5 = New System.Windows.Forms.Button
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.toolbar1 = New System.Windows.Forms.ToolStrip
        Me.OpenFile = New System.Windows.Forms.ToolStripButton
        Me.SaveFile = New System.Windows.Forms.ToolStripButton
        Me._DXF = New System.Windows.Forms.ToolStripButton
        Me.ShowResults = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.ToolStripLabel
        Me.ProjectTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.Label2 = New System.Windows.Forms.ToolStripLabel
        Me.ConnectionTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.LoadCasesGrid1 = New UILibrary.LoadCasesGridV
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox1.Size = New System.Drawing.Size(365, 800)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection's properties"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(356, 781)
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
        Me.TabPage1.Size = New System.Drawing.Size(348, 728)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Results"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SelectedLoadCaseLabel)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 8)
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
        Me.FailureLabel.Location = New System.Drawing.Point(207, 8)
        Me.FailureLabel.Name = "FailureLabel"
        Me.FailureLabel.Size = New System.Drawing.Size(123, 67)
        Me.FailureLabel.TabIndex = 48
        Me.FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        Me.FailureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FailCombosLabel
        '
        Me.FailCombosLabel.Location = New System.Drawing.Point(207, 13)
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
        Me.FailComboBox.Location = New System.Drawing.Point(207, 48)
        Me.FailComboBox.Name = "FailComboBox"
        Me.FailComboBox.Size = New System.Drawing.Size(121, 21)
        Me.FailComboBox.TabIndex = 49
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(0, 119)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(348, 609)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.TextBox11)
        Me.Panel1.Controls.Add(Me.TextBox17)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.TextBox18)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.TextBox15)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.TextBox16)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.TextBox12)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.TextBox9)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.TextBox10)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.TextBox13)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.TextBox14)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 590)
        Me.Panel1.TabIndex = 18
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(275, 581)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 23)
        Me.Label33.TabIndex = 68
        Me.Label33.Text = "kN"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 32)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Moment strength"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(3, 581)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(176, 32)
        Me.Label34.TabIndex = 64
        Me.Label34.Text = "Shear Capacity"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 261)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(184, 32)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "Weld strength"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(3, 613)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(176, 40)
        Me.Label35.TabIndex = 66
        Me.Label35.Text = "Shear Capacity"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        Me.TextBox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox11.Location = New System.Drawing.Point(195, 261)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(64, 20)
        Me.TextBox11.TabIndex = 28
        Me.TextBox11.TabStop = False
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.White
        Me.TextBox17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox17.Location = New System.Drawing.Point(195, 581)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(64, 20)
        Me.TextBox17.TabIndex = 65
        Me.TextBox17.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(176, 32)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Weld stress"
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.White
        Me.TextBox18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox18.Location = New System.Drawing.Point(195, 613)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(64, 20)
        Me.TextBox18.TabIndex = 67
        Me.TextBox18.TabStop = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(195, 229)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(64, 20)
        Me.TextBox5.TabIndex = 22
        Me.TextBox5.TabStop = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(275, 509)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 23)
        Me.Label22.TabIndex = 63
        Me.Label22.Text = "kN"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(275, 229)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 23)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "kN"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(3, 509)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(176, 32)
        Me.Label23.TabIndex = 59
        Me.Label23.Text = "Shear Capacity"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(3, 157)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(176, 32)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Axial force - Moment In"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(3, 541)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(176, 40)
        Me.Label32.TabIndex = 61
        Me.Label32.Text = "Shear Capacity"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox8.Location = New System.Drawing.Point(195, 157)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(64, 20)
        Me.TextBox8.TabIndex = 13
        Me.TextBox8.TabStop = False
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.White
        Me.TextBox15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox15.Location = New System.Drawing.Point(195, 509)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(64, 20)
        Me.TextBox15.TabIndex = 60
        Me.TextBox15.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 189)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 32)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Shear Capacity"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.White
        Me.TextBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox16.Location = New System.Drawing.Point(195, 541)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(64, 20)
        Me.TextBox16.TabIndex = 62
        Me.TextBox16.TabStop = False
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Location = New System.Drawing.Point(195, 189)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(64, 20)
        Me.TextBox6.TabIndex = 19
        Me.TextBox6.TabStop = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(275, 429)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 23)
        Me.Label15.TabIndex = 58
        Me.Label15.Text = "kN"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(275, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 23)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "kN"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(275, 365)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 23)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "kN"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(195, 117)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(64, 20)
        Me.TextBox4.TabIndex = 10
        Me.TextBox4.TabStop = False
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        Me.TextBox12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox12.Location = New System.Drawing.Point(195, 325)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(64, 20)
        Me.TextBox12.TabIndex = 49
        Me.TextBox12.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(195, 45)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(64, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.TabStop = False
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(3, 325)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(176, 32)
        Me.Label30.TabIndex = 48
        Me.Label30.Text = "Shear Capacity"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(275, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 23)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "kN"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(3, 293)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(176, 32)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "Shear Capacity"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox9.Location = New System.Drawing.Point(195, 293)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(64, 20)
        Me.TextBox9.TabIndex = 46
        Me.TextBox9.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(195, 13)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(64, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(275, 293)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 23)
        Me.Label29.TabIndex = 47
        Me.Label29.Text = "kNm"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 32)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Axial strength"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox7.Location = New System.Drawing.Point(195, 365)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(64, 20)
        Me.TextBox7.TabIndex = 51
        Me.TextBox7.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(195, 85)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(64, 20)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.TabStop = False
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.White
        Me.TextBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox10.Location = New System.Drawing.Point(195, 397)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(64, 20)
        Me.TextBox10.TabIndex = 53
        Me.TextBox10.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 32)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Moment Capacity"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(3, 397)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(176, 32)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "Shear Capacity"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 117)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 32)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Axial Capacity"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(3, 365)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(176, 32)
        Me.Label24.TabIndex = 50
        Me.Label24.Text = "Shear Capacity"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(275, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 23)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "kN"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(3, 437)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(176, 32)
        Me.Label31.TabIndex = 54
        Me.Label31.Text = "Shear Capacity"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.White
        Me.TextBox13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox13.Location = New System.Drawing.Point(195, 461)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(64, 20)
        Me.TextBox13.TabIndex = 57
        Me.TextBox13.TabStop = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(3, 469)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(176, 32)
        Me.Label26.TabIndex = 56
        Me.Label26.Text = "Shear Capacity"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.White
        Me.TextBox14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox14.Location = New System.Drawing.Point(195, 429)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(64, 20)
        Me.TextBox14.TabIndex = 55
        Me.TextBox14.TabStop = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label3)
        Me.TabPage7.Controls.Add(Me.MemberControl2)
        Me.TabPage7.Location = New System.Drawing.Point(4, 49)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(348, 728)
        Me.TabPage7.TabIndex = 5
        Me.TabPage7.Text = "Column"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(95, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 58)
        Me.Label3.TabIndex = 9
        '
        'MemberControl2
        '
        Me.MemberControl2.Location = New System.Drawing.Point(24, 16)
        Me.MemberControl2.Name = "MemberControl2"
        Me.MemberControl2.Size = New System.Drawing.Size(280, 140)
        Me.MemberControl2.TabIndex = 0
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.rTextBox)
        Me.TabPage9.Controls.Add(Me.wTextBox)
        Me.TabPage9.Controls.Add(Me.Label18)
        Me.TabPage9.Controls.Add(Me.uTextBox)
        Me.TabPage9.Controls.Add(Me.cTextBox)
        Me.TabPage9.Controls.Add(Me.PictureBox3)
        Me.TabPage9.Location = New System.Drawing.Point(4, 49)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(348, 728)
        Me.TabPage9.TabIndex = 7
        Me.TabPage9.Text = "General"
        '
        'rTextBox
        '
        Me.rTextBox.Location = New System.Drawing.Point(211, 184)
        Me.rTextBox.Name = "rTextBox"
        Me.rTextBox.Size = New System.Drawing.Size(32, 20)
        Me.rTextBox.TabIndex = 9
        '
        'wTextBox
        '
        Me.wTextBox.Location = New System.Drawing.Point(128, 47)
        Me.wTextBox.Name = "wTextBox"
        Me.wTextBox.Size = New System.Drawing.Size(32, 20)
        Me.wTextBox.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(37, 211)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 18)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Dimensions in mm"
        '
        'uTextBox
        '
        Me.uTextBox.Location = New System.Drawing.Point(40, 72)
        Me.uTextBox.Name = "uTextBox"
        Me.uTextBox.Size = New System.Drawing.Size(32, 20)
        Me.uTextBox.TabIndex = 6
        '
        'cTextBox
        '
        Me.cTextBox.Location = New System.Drawing.Point(208, 77)
        Me.cTextBox.Name = "cTextBox"
        Me.cTextBox.Size = New System.Drawing.Size(32, 20)
        Me.cTextBox.TabIndex = 5
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(22, 32)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(272, 201)
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.MemberControl1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(348, 728)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Beam"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(93, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 58)
        Me.Label17.TabIndex = 7
        '
        'MemberControl1
        '
        Me.MemberControl1.Location = New System.Drawing.Point(24, 16)
        Me.MemberControl1.Name = "MemberControl1"
        Me.MemberControl1.Size = New System.Drawing.Size(280, 140)
        Me.MemberControl1.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Legchannels1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(348, 728)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Steel Angles"
        '
        'Legchannels1
        '
        Me.Legchannels1.Location = New System.Drawing.Point(24, 16)
        Me.Legchannels1.Name = "Legchannels1"
        Me.Legchannels1.Size = New System.Drawing.Size(296, 152)
        Me.Legchannels1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.BoltsControl1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(348, 728)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Bolts"
        '
        'BoltsControl1
        '
        Me.BoltsControl1.Location = New System.Drawing.Point(24, 16)
        Me.BoltsControl1.Name = "BoltsControl1"
        Me.BoltsControl1.Size = New System.Drawing.Size(280, 184)
        Me.BoltsControl1.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label21)
        Me.TabPage8.Controls.Add(Me.BoltsOnMain)
        Me.TabPage8.Controls.Add(Me.PictureBox1)
        Me.TabPage8.Location = New System.Drawing.Point(4, 49)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(348, 728)
        Me.TabPage8.TabIndex = 6
        Me.TabPage8.Text = "Bolts on column"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(168, 488)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 48)
        Me.Label21.TabIndex = 3
        '
        'BoltsOnMain
        '
        Me.BoltsOnMain.Location = New System.Drawing.Point(0, 192)
        Me.BoltsOnMain.Name = "BoltsOnMain"
        Me.BoltsOnMain.Size = New System.Drawing.Size(348, 400)
        Me.BoltsOnMain.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(72, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 176)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Controls.Add(Me.BoltsOnSec)
        Me.TabPage5.Controls.Add(Me.PictureBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(348, 728)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Bolts on beam"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(168, 472)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(160, 64)
        Me.Label13.TabIndex = 3
        '
        'BoltsOnSec
        '
        Me.BoltsOnSec.Location = New System.Drawing.Point(0, 176)
        Me.BoltsOnSec.Name = "BoltsOnSec"
        Me.BoltsOnSec.Size = New System.Drawing.Size(348, 400)
        Me.BoltsOnSec.TabIndex = 6
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(94, 14)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(168, 144)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(442, 13)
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
        Me.TabControl2.Location = New System.Drawing.Point(632, 3)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(23, 160)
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
        Me.InputErrors1.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button5.Location = New System.Drawing.Point(632, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 23)
        Me.Button5.TabIndex = 16
        Me.Button5.Text = "Button5"
        Me.Button5.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1, Me.MenuItem10, Me.MenuItem14, Me.MenuItem8})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1028, 24)
        Me.MainMenu1.TabIndex = 19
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
        Me.ToolStripMenuItem3.Text = "TechNotes"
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
        Me.toolbar1.TabIndex = 20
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1028, 800)
        Me.SplitContainer1.SplitterDistance = 365
        Me.SplitContainer1.TabIndex = 21
        '
        'LoadCasesGrid1
        '
        Me.LoadCasesGrid1.Location = New System.Drawing.Point(7, 13)
        Me.LoadCasesGrid1.Name = "LoadCasesGrid1"
        Me.LoadCasesGrid1.Size = New System.Drawing.Size(408, 160)
        Me.LoadCasesGrid1.TabIndex = 17
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1028, 849)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.toolbar1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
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
End Class
