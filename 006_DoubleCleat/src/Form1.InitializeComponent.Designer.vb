Option Strict Off
Imports EvlaVo.CSMatrix
Imports DXFExport
Imports UILibrary
Imports EvlaVo
Imports System.io
Imports Tao.OpenGl


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.SaveDXFFile = New System.Windows.Forms.SaveFileDialog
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
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.TextBox31 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.TextBox32 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.MemberControl1 = New UILibrary.MemberControl
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.ConnectionOnFlangeCheckbox = New System.Windows.Forms.CheckBox
        Me.MemberControl2 = New UILibrary.MemberControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.BoltsControl1 = New UILibrary.BoltsControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.LegChannels1 = New UILibrary.LegChannels
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.PlateBolts2 = New UILibrary.PlateBolts
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.aTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.BoltedConnectionOnBeamCheckBox = New System.Windows.Forms.CheckBox
        Me.PlateBolts1 = New UILibrary.PlateBolts
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.InputErrors1 = New UILibrary.InputErrors
        Me.LoadCasesGrid1 = New UILibrary.LoadCasesGridV
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.MainMenu1.SuspendLayout()
        Me.toolbar1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        'SaveDXFFile
        '
        Me.SaveDXFFile.Filter = "*.dxf|*.dxf"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button5.Location = New System.Drawing.Point(608, 2)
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
        Me.MainMenu1.TabIndex = 18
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
        Me.toolbar1.TabIndex = 19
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LoadCasesGrid1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1028, 953)
        Me.SplitContainer1.SplitterDistance = 313
        Me.SplitContainer1.TabIndex = 20
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 953)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection's properties"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(340, 934)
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
        Me.TabPage1.Size = New System.Drawing.Size(332, 881)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Results"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SelectedLoadCaseLabel)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(184, 64)
        Me.GroupBox3.TabIndex = 48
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
        Me.FailureLabel.Location = New System.Drawing.Point(200, 12)
        Me.FailureLabel.Name = "FailureLabel"
        Me.FailureLabel.Size = New System.Drawing.Size(123, 67)
        Me.FailureLabel.TabIndex = 45
        Me.FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        Me.FailureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FailCombosLabel
        '
        Me.FailCombosLabel.Location = New System.Drawing.Point(200, 17)
        Me.FailCombosLabel.Name = "FailCombosLabel"
        Me.FailCombosLabel.Size = New System.Drawing.Size(121, 29)
        Me.FailCombosLabel.TabIndex = 47
        Me.FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        '
        'FailComboBox
        '
        Me.FailComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FailComboBox.ForeColor = System.Drawing.Color.Red
        Me.FailComboBox.FormattingEnabled = True
        Me.FailComboBox.Location = New System.Drawing.Point(200, 52)
        Me.FailComboBox.Name = "FailComboBox"
        Me.FailComboBox.Size = New System.Drawing.Size(121, 21)
        Me.FailComboBox.TabIndex = 46
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(0, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(332, 858)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(326, 839)
        Me.Panel1.TabIndex = 16
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TextBox31)
        Me.GroupBox9.Controls.Add(Me.Label55)
        Me.GroupBox9.Controls.Add(Me.TextBox32)
        Me.GroupBox9.Controls.Add(Me.Label56)
        Me.GroupBox9.Controls.Add(Me.Label57)
        Me.GroupBox9.Controls.Add(Me.Label48)
        Me.GroupBox9.Location = New System.Drawing.Point(2, 763)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(312, 88)
        Me.GroupBox9.TabIndex = 55
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Connection with beam"
        Me.GroupBox9.Visible = False
        '
        'TextBox31
        '
        Me.TextBox31.BackColor = System.Drawing.Color.White
        Me.TextBox31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox31.Location = New System.Drawing.Point(219, 56)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(49, 20)
        Me.TextBox31.TabIndex = 22
        Me.TextBox31.TabStop = False
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(3, 54)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(210, 24)
        Me.Label55.TabIndex = 21
        Me.Label55.Text = "Weld's capacity"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox32
        '
        Me.TextBox32.BackColor = System.Drawing.Color.White
        Me.TextBox32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox32.Location = New System.Drawing.Point(219, 24)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.Size = New System.Drawing.Size(49, 20)
        Me.TextBox32.TabIndex = 19
        Me.TextBox32.TabStop = False
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(3, 22)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(210, 24)
        Me.Label56.TabIndex = 18
        Me.Label56.Text = "Weld's strength"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(270, 28)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(40, 23)
        Me.Label57.TabIndex = 42
        Me.Label57.Text = "kN/cm"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(298, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(10, 16)
        Me.Label48.TabIndex = 56
        Me.Label48.Text = "2"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TextBox24)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.TextBox25)
        Me.GroupBox8.Controls.Add(Me.Label47)
        Me.GroupBox8.Controls.Add(Me.TextBox18)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.TextBox19)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.TextBox20)
        Me.GroupBox8.Controls.Add(Me.Label39)
        Me.GroupBox8.Controls.Add(Me.TextBox21)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.TextBox22)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.Label43)
        Me.GroupBox8.Controls.Add(Me.TextBox23)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Location = New System.Drawing.Point(2, 421)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(312, 336)
        Me.GroupBox8.TabIndex = 50
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Connection with beam"
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.Color.White
        Me.TextBox24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox24.Location = New System.Drawing.Point(219, 296)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(49, 20)
        Me.TextBox24.TabIndex = 54
        Me.TextBox24.TabStop = False
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(3, 294)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(210, 24)
        Me.Label45.TabIndex = 53
        Me.Label45.Text = "Shear block capacity of beam"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(284, 267)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(22, 23)
        Me.Label46.TabIndex = 52
        Me.Label46.Text = "kN"
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.Color.White
        Me.TextBox25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox25.Location = New System.Drawing.Point(219, 264)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(49, 20)
        Me.TextBox25.TabIndex = 51
        Me.TextBox25.TabStop = False
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(3, 262)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(210, 24)
        Me.Label47.TabIndex = 50
        Me.Label47.Text = "Shear block strength of beam"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.White
        Me.TextBox18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox18.Location = New System.Drawing.Point(219, 208)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(49, 20)
        Me.TextBox18.TabIndex = 49
        Me.TextBox18.TabStop = False
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(3, 194)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(210, 48)
        Me.Label36.TabIndex = 48
        Me.Label36.Text = "Shear block capacity of angle on beam"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.White
        Me.TextBox19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox19.Location = New System.Drawing.Point(219, 152)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(49, 20)
        Me.TextBox19.TabIndex = 46
        Me.TextBox19.TabStop = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(3, 142)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(210, 40)
        Me.Label37.TabIndex = 45
        Me.Label37.Text = "Shear block  strength of angle on beam"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(284, 155)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(22, 23)
        Me.Label38.TabIndex = 47
        Me.Label38.Text = "kN"
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.Color.White
        Me.TextBox20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox20.Location = New System.Drawing.Point(219, 120)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(49, 20)
        Me.TextBox20.TabIndex = 44
        Me.TextBox20.TabStop = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(3, 118)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(210, 24)
        Me.Label39.TabIndex = 43
        Me.Label39.Text = "Bolts bearing capacity"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.Color.White
        Me.TextBox21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox21.Location = New System.Drawing.Point(219, 56)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(49, 20)
        Me.TextBox21.TabIndex = 22
        Me.TextBox21.TabStop = False
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(3, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(210, 24)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "Bolts shear capacity"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.White
        Me.TextBox22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox22.Location = New System.Drawing.Point(219, 24)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(49, 20)
        Me.TextBox22.TabIndex = 19
        Me.TextBox22.TabStop = False
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(3, 18)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(210, 32)
        Me.Label41.TabIndex = 18
        Me.Label41.Text = "Bolts shear strength"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(284, 27)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(22, 23)
        Me.Label42.TabIndex = 42
        Me.Label42.Text = "kN"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(284, 91)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(22, 23)
        Me.Label43.TabIndex = 41
        Me.Label43.Text = "kN"
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.Color.White
        Me.TextBox23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox23.Location = New System.Drawing.Point(219, 88)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(49, 20)
        Me.TextBox23.TabIndex = 28
        Me.TextBox23.TabStop = False
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(3, 86)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(210, 24)
        Me.Label44.TabIndex = 24
        Me.Label44.Text = "Bolts bearing strength"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBox17)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.TextBox16)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me.TextBox15)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.TextBox5)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.TextBox6)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.TextBox11)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 167)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(312, 248)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Connection with column"
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.White
        Me.TextBox17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox17.Location = New System.Drawing.Point(219, 200)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(49, 20)
        Me.TextBox17.TabIndex = 49
        Me.TextBox17.TabStop = False
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(3, 190)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(210, 40)
        Me.Label35.TabIndex = 48
        Me.Label35.Text = "Shear block capacity of angle on column"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.White
        Me.TextBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox16.Location = New System.Drawing.Point(219, 152)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(49, 20)
        Me.TextBox16.TabIndex = 46
        Me.TextBox16.TabStop = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(3, 142)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(210, 40)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "Αντοχή σκέλους γωνιακού επί υποστυλώματος σε απόσχιση τεμαχίου"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(284, 155)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(22, 23)
        Me.Label34.TabIndex = 47
        Me.Label34.Text = "kN"
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.White
        Me.TextBox15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox15.Location = New System.Drawing.Point(219, 120)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(49, 20)
        Me.TextBox15.TabIndex = 44
        Me.TextBox15.TabStop = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 118)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(210, 24)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Bolts bearing capacity"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(219, 56)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(49, 20)
        Me.TextBox5.TabIndex = 22
        Me.TextBox5.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(210, 24)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Bolts shear capacity"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Location = New System.Drawing.Point(219, 24)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(49, 20)
        Me.TextBox6.TabIndex = 19
        Me.TextBox6.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(210, 24)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Bolts shear strength"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(284, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 23)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "kN"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(284, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 23)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "kN"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        Me.TextBox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox11.Location = New System.Drawing.Point(219, 88)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(49, 20)
        Me.TextBox11.TabIndex = 28
        Me.TextBox11.TabStop = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 86)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(210, 24)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "Bolts bearing strength"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TextBox14)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.TextBox7)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.TextBox10)
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.TextBox13)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 9)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(312, 152)
        Me.GroupBox7.TabIndex = 18
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Angles"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.White
        Me.TextBox14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox14.Location = New System.Drawing.Point(219, 120)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(49, 20)
        Me.TextBox14.TabIndex = 45
        Me.TextBox14.TabStop = False
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(3, 118)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(210, 24)
        Me.Label33.TabIndex = 44
        Me.Label33.Text = "Shear capacity"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox7.Location = New System.Drawing.Point(219, 56)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(49, 20)
        Me.TextBox7.TabIndex = 22
        Me.TextBox7.TabStop = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(3, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(210, 24)
        Me.Label24.TabIndex = 21
        Me.Label24.Text = "Moment capacity"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.White
        Me.TextBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox10.Location = New System.Drawing.Point(219, 24)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(49, 20)
        Me.TextBox10.TabIndex = 19
        Me.TextBox10.TabStop = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(3, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(210, 24)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Moment strength"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(282, 28)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 23)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "kNm"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(284, 92)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 23)
        Me.Label31.TabIndex = 41
        Me.Label31.Text = "kN"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.White
        Me.TextBox13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox13.Location = New System.Drawing.Point(219, 88)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(49, 20)
        Me.TextBox13.TabIndex = 28
        Me.TextBox13.TabStop = False
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(3, 86)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(210, 24)
        Me.Label32.TabIndex = 24
        Me.Label32.Text = "Shear strength"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.MemberControl1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(332, 881)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Beam"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(95, 87)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 54)
        Me.Label17.TabIndex = 7
        '
        'MemberControl1
        '
        Me.MemberControl1.Location = New System.Drawing.Point(24, 16)
        Me.MemberControl1.Name = "MemberControl1"
        Me.MemberControl1.Size = New System.Drawing.Size(296, 136)
        Me.MemberControl1.TabIndex = 6
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label3)
        Me.TabPage7.Controls.Add(Me.ConnectionOnFlangeCheckbox)
        Me.TabPage7.Controls.Add(Me.MemberControl2)
        Me.TabPage7.Location = New System.Drawing.Point(4, 49)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(332, 881)
        Me.TabPage7.TabIndex = 5
        Me.TabPage7.Text = "Column"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(94, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 56)
        Me.Label3.TabIndex = 9
        '
        'ConnectionOnFlangeCheckbox
        '
        Me.ConnectionOnFlangeCheckbox.Location = New System.Drawing.Point(24, 16)
        Me.ConnectionOnFlangeCheckbox.Name = "ConnectionOnFlangeCheckbox"
        Me.ConnectionOnFlangeCheckbox.Size = New System.Drawing.Size(224, 24)
        Me.ConnectionOnFlangeCheckbox.TabIndex = 7
        Me.ConnectionOnFlangeCheckbox.Text = "Column major axis connection"
        '
        'MemberControl2
        '
        Me.MemberControl2.Location = New System.Drawing.Point(24, 56)
        Me.MemberControl2.Name = "MemberControl2"
        Me.MemberControl2.Size = New System.Drawing.Size(296, 136)
        Me.MemberControl2.TabIndex = 8
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.BoltsControl1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(332, 881)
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
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LegChannels1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(332, 881)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Steel Angles"
        '
        'LegChannels1
        '
        Me.LegChannels1.Location = New System.Drawing.Point(32, 16)
        Me.LegChannels1.Name = "LegChannels1"
        Me.LegChannels1.Size = New System.Drawing.Size(296, 152)
        Me.LegChannels1.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.PictureBox1)
        Me.TabPage8.Controls.Add(Me.Label21)
        Me.TabPage8.Controls.Add(Me.PlateBolts2)
        Me.TabPage8.Location = New System.Drawing.Point(4, 49)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(332, 881)
        Me.TabPage8.TabIndex = 6
        Me.TabPage8.Text = "Bolts on column"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(105, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(112, 168)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(168, 480)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 48)
        Me.Label21.TabIndex = 3
        '
        'PlateBolts2
        '
        Me.PlateBolts2.Location = New System.Drawing.Point(0, 184)
        Me.PlateBolts2.Name = "PlateBolts2"
        Me.PlateBolts2.Size = New System.Drawing.Size(348, 400)
        Me.PlateBolts2.TabIndex = 2
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.aTextBox)
        Me.TabPage5.Controls.Add(Me.PictureBox3)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Controls.Add(Me.BoltedConnectionOnBeamCheckBox)
        Me.TabPage5.Controls.Add(Me.PlateBolts1)
        Me.TabPage5.Controls.Add(Me.PictureBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(332, 881)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Bolts on beam"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(203, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 19)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "mm"
        '
        'aTextBox
        '
        Me.aTextBox.Location = New System.Drawing.Point(171, 74)
        Me.aTextBox.Name = "aTextBox"
        Me.aTextBox.Size = New System.Drawing.Size(32, 20)
        Me.aTextBox.TabIndex = 7
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(24, 64)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(232, 144)
        Me.PictureBox3.TabIndex = 8
        Me.PictureBox3.TabStop = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(168, 557)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(160, 64)
        Me.Label13.TabIndex = 3
        '
        'BoltedConnectionOnBeamCheckBox
        '
        Me.BoltedConnectionOnBeamCheckBox.Location = New System.Drawing.Point(24, 8)
        Me.BoltedConnectionOnBeamCheckBox.Name = "BoltedConnectionOnBeamCheckBox"
        Me.BoltedConnectionOnBeamCheckBox.Size = New System.Drawing.Size(200, 24)
        Me.BoltedConnectionOnBeamCheckBox.TabIndex = 6
        Me.BoltedConnectionOnBeamCheckBox.Text = "CheckBox1"
        Me.BoltedConnectionOnBeamCheckBox.Visible = False
        '
        'PlateBolts1
        '
        Me.PlateBolts1.Location = New System.Drawing.Point(0, 251)
        Me.PlateBolts1.Name = "PlateBolts1"
        Me.PlateBolts1.Size = New System.Drawing.Size(348, 384)
        Me.PlateBolts1.TabIndex = 2
        Me.PlateBolts1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(16, 31)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(284, 227)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'TabControl2
        '
        Me.TabControl2.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl2.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.ItemSize = New System.Drawing.Size(19, 19)
        Me.TabControl2.Location = New System.Drawing.Point(684, 3)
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
        Me.InputErrors1.Location = New System.Drawing.Point(8, 8)
        Me.InputErrors1.Name = "InputErrors1"
        Me.InputErrors1.Size = New System.Drawing.Size(277, 144)
        Me.InputErrors1.TabIndex = 16
        '
        'LoadCasesGrid1
        '
        Me.LoadCasesGrid1.Location = New System.Drawing.Point(34, 16)
        Me.LoadCasesGrid1.Name = "LoadCasesGrid1"
        Me.LoadCasesGrid1.Size = New System.Drawing.Size(408, 160)
        Me.LoadCasesGrid1.TabIndex = 15
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(466, 16)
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
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1028, 1002)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.toolbar1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.toolbar1.ResumeLayout(False)
        Me.toolbar1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
