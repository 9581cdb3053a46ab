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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.FailComboBox = New System.Windows.Forms.ComboBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Lb_rightTextBox = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.degrees_rightTextBox = New System.Windows.Forms.TextBox
        Me.Stiffener_beam_rightCheckBox = New System.Windows.Forms.CheckBox
        Me.tst_beam_rightTextBox = New System.Windows.Forms.TextBox
        Me.RightBeamControl = New UILibrary.MemberControl
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.bst_beam_rightTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.fy_stiff_beam_rightComboBox = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Lb_leftTextBox = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.tst_beam_leftTextBox = New System.Windows.Forms.TextBox
        Me.Stiffener_beam_leftCheckBox = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.degrees_leftTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.LeftBeamControl = New UILibrary.MemberControl
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.fy_stiff_beam_leftComboBox = New System.Windows.Forms.ComboBox
        Me.bst_beam_leftTextBox = New System.Windows.Forms.TextBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.CheckrotationalcapacityCheckBox = New System.Windows.Forms.CheckBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Left_ConnectionCheckBox = New System.Windows.Forms.CheckBox
        Me.NoupperfloorCheckBox = New System.Windows.Forms.CheckBox
        Me.Lateral_Unbraced_FrameCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.ColumnControl = New UILibrary.MemberControl
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.ebpTextBox = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.hbpTextBox = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.bbpTextBox = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.BackingPlatesSteelQualityComboBox = New System.Windows.Forms.ComboBox
        Me.tbpTextBox = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.BackingPlateDown_leftCheckBox = New System.Windows.Forms.CheckBox
        Me.BackingPlateUp_leftCheckBox = New System.Windows.Forms.CheckBox
        Me.BackingPlateUp_rightCheckBox = New System.Windows.Forms.CheckBox
        Me.BackingPlateDown_rightCheckBox = New System.Windows.Forms.CheckBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.dist_webplate_over_endplateTextBox = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.aColumnWebPlatesTextBox = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.UseOfColumnWebPlatesCheckBox = New System.Windows.Forms.CheckBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.tsTextBox = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.lsTextBox = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.bsTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Extend_col_over_fbeamTextBox = New System.Windows.Forms.TextBox
        Me.dist_stiffenersTextBox = New System.Windows.Forms.TextBox
        Me.dist_st_fbeamTextBox = New System.Windows.Forms.TextBox
        Me.ast_web_colTextBox = New System.Windows.Forms.TextBox
        Me.tstTextBox = New System.Windows.Forms.TextBox
        Me.Stiffener_belowCheckBox = New System.Windows.Forms.CheckBox
        Me.Stiffener_overCheckBox = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.bstTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.fystiffComboBox = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.abp2_rightTextBox = New System.Windows.Forms.TextBox
        Me.abp1_rightTextBox = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.RightEndplateBolts = New UILibrary.EndplateBolts
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.LeftEndplateBolts = New UILibrary.EndplateBolts
        Me.Label35 = New System.Windows.Forms.Label
        Me.abp1_leftTextBox = New System.Windows.Forms.TextBox
        Me.abp2_leftTextBox = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.RightBoltsControl = New UILibrary.BoltsControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.LeftBoltsControl = New UILibrary.BoltsControl
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Label43 = New System.Windows.Forms.Label
        Me.RightHaunchControl = New UILibrary.MemberControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.h_haunch_rightTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Theta_rightTextBox = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.ah_fcol_rightTextBox = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.RightHaunchCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label41 = New System.Windows.Forms.Label
        Me.LeftHaunchControl = New UILibrary.MemberControl
        Me.h_haunch_leftTextBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Theta_leftTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.ah_fcol_leftTextBox = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.LeftHaunchCheckBox = New System.Windows.Forms.CheckBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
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
        Me.LoadCasesGrid1 = New UILibrary.LoadCasesGrid10
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox1.Size = New System.Drawing.Size(372, 909)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection's properties"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(356, 890)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.FailureLabel)
        Me.TabPage1.Controls.Add(Me.FailCombosLabel)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.FailComboBox)
        Me.TabPage1.Location = New System.Drawing.Point(4, 49)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(348, 837)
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
        Me.FailureLabel.Location = New System.Drawing.Point(215, 12)
        Me.FailureLabel.Name = "FailureLabel"
        Me.FailureLabel.Size = New System.Drawing.Size(123, 67)
        Me.FailureLabel.TabIndex = 48
        Me.FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        Me.FailureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FailCombosLabel
        '
        Me.FailCombosLabel.Location = New System.Drawing.Point(215, 17)
        Me.FailCombosLabel.Name = "FailCombosLabel"
        Me.FailCombosLabel.Size = New System.Drawing.Size(121, 29)
        Me.FailCombosLabel.TabIndex = 50
        Me.FailCombosLabel.Text = "Συνδυασμοί που αστοχούν:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(0, 82)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(348, 755)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label85)
        Me.Panel1.Controls.Add(Me.Label74)
        Me.Panel1.Controls.Add(Me.TextBox11)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 736)
        Me.Panel1.TabIndex = 15
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label83)
        Me.GroupBox5.Controls.Add(Me.TextBox10)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.TextBox7)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.TextBox5)
        Me.GroupBox5.Controls.Add(Me.TextBox6)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.TextBox15)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.TextBox16)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.TextBox13)
        Me.GroupBox5.Controls.Add(Me.Label55)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Controls.Add(Me.TextBox14)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.TextBox12)
        Me.GroupBox5.Controls.Add(Me.Label56)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.TextBox1)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Button6)
        Me.GroupBox5.Location = New System.Drawing.Point(14, 650)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(264, 528)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Left Connection"
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(8, 312)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(248, 40)
        Me.Label83.TabIndex = 55
        Me.Label83.Text = "Label83"
        Me.Label83.Visible = False
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.White
        Me.TextBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox10.Location = New System.Drawing.Point(160, 32)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(64, 20)
        Me.TextBox10.TabIndex = 54
        Me.TextBox10.TabStop = False
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(152, 32)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "Υπέρβαση 5% αξονικής αντοχής μέλους"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox7.Location = New System.Drawing.Point(160, 208)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(64, 20)
        Me.TextBox7.TabIndex = 49
        Me.TextBox7.TabStop = False
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 200)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(152, 40)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "Bolt interaction capacity"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(224, 256)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 16)
        Me.Label26.TabIndex = 47
        Me.Label26.Text = "rad"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 432)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(248, 40)
        Me.Label23.TabIndex = 46
        Me.Label23.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(160, 392)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(72, 32)
        Me.TextBox5.TabIndex = 22
        Me.TextBox5.TabStop = False
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Location = New System.Drawing.Point(160, 360)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(72, 32)
        Me.TextBox6.TabIndex = 21
        Me.TextBox6.TabStop = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 392)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(152, 32)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Joint classification by strength"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 360)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(152, 32)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Joint classification by stiffness"
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.White
        Me.TextBox15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox15.Location = New System.Drawing.Point(160, 285)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(64, 20)
        Me.TextBox15.TabIndex = 14
        Me.TextBox15.TabStop = False
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(8, 285)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(152, 27)
        Me.Label59.TabIndex = 13
        Me.Label59.Text = "Weld capacity"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.White
        Me.TextBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox16.Location = New System.Drawing.Point(160, 248)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(64, 20)
        Me.TextBox16.TabIndex = 11
        Me.TextBox16.TabStop = False
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(8, 248)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(152, 31)
        Me.Label61.TabIndex = 10
        Me.Label61.Text = "Stiffness capacity"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.White
        Me.TextBox13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox13.Location = New System.Drawing.Point(160, 168)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(64, 20)
        Me.TextBox13.TabIndex = 9
        Me.TextBox13.TabStop = False
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(8, 168)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(152, 32)
        Me.Label55.TabIndex = 8
        Me.Label55.Text = "Λόγος αστοχίας σε διάτμηση"
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(224, 144)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(24, 16)
        Me.Label57.TabIndex = 7
        Me.Label57.Text = "kN"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.White
        Me.TextBox14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox14.Location = New System.Drawing.Point(160, 136)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(64, 20)
        Me.TextBox14.TabIndex = 6
        Me.TextBox14.TabStop = False
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(8, 136)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(152, 23)
        Me.Label58.TabIndex = 5
        Me.Label58.Text = "Shear strength"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        Me.TextBox12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox12.Location = New System.Drawing.Point(160, 104)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(64, 20)
        Me.TextBox12.TabIndex = 4
        Me.TextBox12.TabStop = False
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(8, 96)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(152, 23)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Moment capacity"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(224, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "kNm"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(160, 64)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(64, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 23)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Moment strength"
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(8, 480)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(248, 40)
        Me.Button6.TabIndex = 43
        Me.Button6.Text = "Critical mechanisms of bolt rows under tension"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label82)
        Me.GroupBox6.Controls.Add(Me.TextBox9)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.TextBox8)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Button7)
        Me.GroupBox6.Controls.Add(Me.TextBox4)
        Me.GroupBox6.Controls.Add(Me.TextBox3)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.TextBox17)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Controls.Add(Me.TextBox18)
        Me.GroupBox6.Controls.Add(Me.Label62)
        Me.GroupBox6.Controls.Add(Me.TextBox19)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Controls.Add(Me.TextBox20)
        Me.GroupBox6.Controls.Add(Me.Label65)
        Me.GroupBox6.Controls.Add(Me.TextBox21)
        Me.GroupBox6.Controls.Add(Me.Label66)
        Me.GroupBox6.Controls.Add(Me.Label67)
        Me.GroupBox6.Controls.Add(Me.TextBox22)
        Me.GroupBox6.Controls.Add(Me.Label68)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Location = New System.Drawing.Point(14, 108)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(264, 536)
        Me.GroupBox6.TabIndex = 16
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Right Connection"
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(8, 320)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(248, 40)
        Me.Label82.TabIndex = 53
        Me.Label82.Text = "Label82"
        Me.Label82.Visible = False
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox9.Location = New System.Drawing.Point(160, 32)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(64, 20)
        Me.TextBox9.TabIndex = 52
        Me.TextBox9.TabStop = False
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(152, 32)
        Me.Label30.TabIndex = 51
        Me.Label30.Text = "Υπέρβαση 5% αξονικής αντοχής"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox8.Location = New System.Drawing.Point(160, 216)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(64, 20)
        Me.TextBox8.TabIndex = 50
        Me.TextBox8.TabStop = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 208)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(152, 40)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = "Bolt interaction capacity"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 440)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(248, 40)
        Me.Label21.TabIndex = 45
        Me.Label21.Visible = False
        '
        'Button7
        '
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(8, 488)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(248, 40)
        Me.Button7.TabIndex = 44
        Me.Button7.Text = "Critical mechanisms of bolt rows under tension"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(160, 400)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(72, 32)
        Me.TextBox4.TabIndex = 18
        Me.TextBox4.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(160, 368)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(72, 32)
        Me.TextBox3.TabIndex = 17
        Me.TextBox3.TabStop = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 400)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(152, 32)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Joint classification by strength"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 368)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(152, 32)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Joint classification by stiffness"
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.White
        Me.TextBox17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox17.Location = New System.Drawing.Point(160, 296)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(64, 20)
        Me.TextBox17.TabIndex = 14
        Me.TextBox17.TabStop = False
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(8, 288)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(152, 32)
        Me.Label60.TabIndex = 13
        Me.Label60.Text = "Weld capacity"
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.White
        Me.TextBox18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox18.Location = New System.Drawing.Point(160, 256)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(64, 20)
        Me.TextBox18.TabIndex = 11
        Me.TextBox18.TabStop = False
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(8, 256)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(152, 32)
        Me.Label62.TabIndex = 10
        Me.Label62.Text = "Stiffness capacity"
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.White
        Me.TextBox19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox19.Location = New System.Drawing.Point(160, 176)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(64, 20)
        Me.TextBox19.TabIndex = 9
        Me.TextBox19.TabStop = False
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(8, 170)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(152, 32)
        Me.Label63.TabIndex = 8
        Me.Label63.Text = "Shear capacity"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(224, 152)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(24, 16)
        Me.Label64.TabIndex = 7
        Me.Label64.Text = "kN"
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.Color.White
        Me.TextBox20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox20.Location = New System.Drawing.Point(160, 144)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(64, 20)
        Me.TextBox20.TabIndex = 6
        Me.TextBox20.TabStop = False
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(8, 144)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(152, 23)
        Me.Label65.TabIndex = 5
        Me.Label65.Text = "Shear strength"
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.Color.White
        Me.TextBox21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox21.Location = New System.Drawing.Point(160, 104)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(64, 20)
        Me.TextBox21.TabIndex = 4
        Me.TextBox21.TabStop = False
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(8, 104)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(152, 23)
        Me.Label66.TabIndex = 3
        Me.Label66.Text = "Moment capacity"
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(224, 80)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(32, 16)
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "kNm"
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.White
        Me.TextBox22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox22.Location = New System.Drawing.Point(160, 72)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(64, 20)
        Me.TextBox22.TabIndex = 1
        Me.TextBox22.TabStop = False
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(8, 72)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(152, 23)
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "Moment strength"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(224, 264)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(22, 16)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "rad"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(219, 15)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(64, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(192, 24)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Total moment capacity"
        '
        'Label85
        '
        Me.Label85.ForeColor = System.Drawing.Color.Red
        Me.Label85.Location = New System.Drawing.Point(11, 71)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(288, 32)
        Me.Label85.TabIndex = 17
        Me.Label85.Text = "Οι διαστάσεις των ελασμάτων κορμού υποστυλώματος δεν επαρκούν, δείτε το τεύχος για " & _
            "λεπτομέρειες"
        Me.Label85.Visible = False
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(3, 39)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(192, 32)
        Me.Label74.TabIndex = 16
        Me.Label74.Text = "Λόγος αστοχίας συγκολλήσεων ελασμάτων κορμού υποστυλώματος"
        Me.Label74.Visible = False
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        Me.TextBox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox11.Location = New System.Drawing.Point(219, 47)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(64, 20)
        Me.TextBox11.TabIndex = 17
        Me.TextBox11.TabStop = False
        Me.TextBox11.Visible = False
        '
        'FailComboBox
        '
        Me.FailComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FailComboBox.ForeColor = System.Drawing.Color.Red
        Me.FailComboBox.FormattingEnabled = True
        Me.FailComboBox.Location = New System.Drawing.Point(215, 52)
        Me.FailComboBox.Name = "FailComboBox"
        Me.FailComboBox.Size = New System.Drawing.Size(121, 21)
        Me.FailComboBox.TabIndex = 49
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label54)
        Me.TabPage9.Controls.Add(Me.Label50)
        Me.TabPage9.Controls.Add(Me.Lb_rightTextBox)
        Me.TabPage9.Controls.Add(Me.Label51)
        Me.TabPage9.Controls.Add(Me.Label42)
        Me.TabPage9.Controls.Add(Me.degrees_rightTextBox)
        Me.TabPage9.Controls.Add(Me.Stiffener_beam_rightCheckBox)
        Me.TabPage9.Controls.Add(Me.tst_beam_rightTextBox)
        Me.TabPage9.Controls.Add(Me.RightBeamControl)
        Me.TabPage9.Controls.Add(Me.PictureBox5)
        Me.TabPage9.Controls.Add(Me.Label36)
        Me.TabPage9.Controls.Add(Me.GroupBox7)
        Me.TabPage9.Location = New System.Drawing.Point(4, 49)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(348, 837)
        Me.TabPage9.TabIndex = 7
        Me.TabPage9.Text = "Beam"
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(180, 227)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(132, 23)
        Me.Label54.TabIndex = 45
        Me.Label54.Text = "Διαστάσεις σε mm"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(240, 288)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(24, 16)
        Me.Label50.TabIndex = 44
        Me.Label50.Text = "m"
        '
        'Lb_rightTextBox
        '
        Me.Lb_rightTextBox.Location = New System.Drawing.Point(192, 280)
        Me.Lb_rightTextBox.Name = "Lb_rightTextBox"
        Me.Lb_rightTextBox.Size = New System.Drawing.Size(40, 20)
        Me.Lb_rightTextBox.TabIndex = 43
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(72, 280)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(100, 23)
        Me.Label51.TabIndex = 42
        Me.Label51.Text = "Beam length"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(96, 614)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(47, 65)
        Me.Label42.TabIndex = 41
        '
        'degrees_rightTextBox
        '
        Me.degrees_rightTextBox.Location = New System.Drawing.Point(295, 72)
        Me.degrees_rightTextBox.Name = "degrees_rightTextBox"
        Me.degrees_rightTextBox.Size = New System.Drawing.Size(24, 20)
        Me.degrees_rightTextBox.TabIndex = 40
        '
        'Stiffener_beam_rightCheckBox
        '
        Me.Stiffener_beam_rightCheckBox.Location = New System.Drawing.Point(208, 142)
        Me.Stiffener_beam_rightCheckBox.Name = "Stiffener_beam_rightCheckBox"
        Me.Stiffener_beam_rightCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.Stiffener_beam_rightCheckBox.TabIndex = 39
        Me.Stiffener_beam_rightCheckBox.Text = "Stiffener"
        '
        'tst_beam_rightTextBox
        '
        Me.tst_beam_rightTextBox.Location = New System.Drawing.Point(176, 45)
        Me.tst_beam_rightTextBox.Name = "tst_beam_rightTextBox"
        Me.tst_beam_rightTextBox.Size = New System.Drawing.Size(30, 20)
        Me.tst_beam_rightTextBox.TabIndex = 38
        '
        'RightBeamControl
        '
        Me.RightBeamControl.Location = New System.Drawing.Point(25, 552)
        Me.RightBeamControl.Name = "RightBeamControl"
        Me.RightBeamControl.Size = New System.Drawing.Size(296, 144)
        Me.RightBeamControl.TabIndex = 0
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(24, 24)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(296, 232)
        Me.PictureBox5.TabIndex = 32
        Me.PictureBox5.TabStop = False
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(319, 56)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 16)
        Me.Label36.TabIndex = 34
        Me.Label36.Text = "o"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.bst_beam_rightTextBox)
        Me.GroupBox7.Controls.Add(Me.PictureBox7)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.fy_stiff_beam_rightComboBox)
        Me.GroupBox7.Location = New System.Drawing.Point(25, 320)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(296, 224)
        Me.GroupBox7.TabIndex = 16
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Ενισχυτικό έλασμα κορμού"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(104, 64)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 16)
        Me.Label38.TabIndex = 36
        Me.Label38.Text = "mm"
        '
        'bst_beam_rightTextBox
        '
        Me.bst_beam_rightTextBox.Location = New System.Drawing.Point(64, 56)
        Me.bst_beam_rightTextBox.Name = "bst_beam_rightTextBox"
        Me.bst_beam_rightTextBox.Size = New System.Drawing.Size(40, 20)
        Me.bst_beam_rightTextBox.TabIndex = 33
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(24, 76)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(144, 144)
        Me.PictureBox7.TabIndex = 16
        Me.PictureBox7.TabStop = False
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(16, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(112, 32)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "Stiffener steel quality:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fy_stiff_beam_rightComboBox
        '
        Me.fy_stiff_beam_rightComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fy_stiff_beam_rightComboBox.ItemHeight = 13
        Me.fy_stiff_beam_rightComboBox.Items.AddRange(New Object() {"S235", "S275", "S355", "S420", "S460"})
        Me.fy_stiff_beam_rightComboBox.Location = New System.Drawing.Point(152, 24)
        Me.fy_stiff_beam_rightComboBox.Name = "fy_stiff_beam_rightComboBox"
        Me.fy_stiff_beam_rightComboBox.Size = New System.Drawing.Size(56, 21)
        Me.fy_stiff_beam_rightComboBox.TabIndex = 34
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.Lb_leftTextBox)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.tst_beam_leftTextBox)
        Me.TabPage2.Controls.Add(Me.Stiffener_beam_leftCheckBox)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.degrees_leftTextBox)
        Me.TabPage2.Controls.Add(Me.PictureBox3)
        Me.TabPage2.Controls.Add(Me.LeftBeamControl)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(348, 837)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Beam"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(32, 216)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(140, 23)
        Me.Label53.TabIndex = 37
        Me.Label53.Text = "Διαστάσεις σε mm"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(240, 288)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(24, 16)
        Me.Label49.TabIndex = 36
        Me.Label49.Text = "m"
        '
        'Lb_leftTextBox
        '
        Me.Lb_leftTextBox.Location = New System.Drawing.Point(192, 280)
        Me.Lb_leftTextBox.Name = "Lb_leftTextBox"
        Me.Lb_leftTextBox.Size = New System.Drawing.Size(40, 20)
        Me.Lb_leftTextBox.TabIndex = 35
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(72, 280)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(100, 23)
        Me.Label48.TabIndex = 34
        Me.Label48.Text = "Beam length"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(96, 614)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(47, 65)
        Me.Label40.TabIndex = 33
        '
        'tst_beam_leftTextBox
        '
        Me.tst_beam_leftTextBox.Location = New System.Drawing.Point(129, 40)
        Me.tst_beam_leftTextBox.Name = "tst_beam_leftTextBox"
        Me.tst_beam_leftTextBox.Size = New System.Drawing.Size(30, 20)
        Me.tst_beam_leftTextBox.TabIndex = 30
        '
        'Stiffener_beam_leftCheckBox
        '
        Me.Stiffener_beam_leftCheckBox.Location = New System.Drawing.Point(24, 136)
        Me.Stiffener_beam_leftCheckBox.Name = "Stiffener_beam_leftCheckBox"
        Me.Stiffener_beam_leftCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.Stiffener_beam_leftCheckBox.TabIndex = 29
        Me.Stiffener_beam_leftCheckBox.Text = "Stiffener"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(31, 60)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 16)
        Me.Label32.TabIndex = 28
        Me.Label32.Text = "o"
        '
        'degrees_leftTextBox
        '
        Me.degrees_leftTextBox.Location = New System.Drawing.Point(8, 72)
        Me.degrees_leftTextBox.Name = "degrees_leftTextBox"
        Me.degrees_leftTextBox.Size = New System.Drawing.Size(24, 20)
        Me.degrees_leftTextBox.TabIndex = 27
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(24, 24)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(296, 232)
        Me.PictureBox3.TabIndex = 26
        Me.PictureBox3.TabStop = False
        '
        'LeftBeamControl
        '
        Me.LeftBeamControl.Location = New System.Drawing.Point(25, 552)
        Me.LeftBeamControl.Name = "LeftBeamControl"
        Me.LeftBeamControl.Size = New System.Drawing.Size(296, 144)
        Me.LeftBeamControl.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.PictureBox8)
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.fy_stiff_beam_leftComboBox)
        Me.GroupBox8.Controls.Add(Me.bst_beam_leftTextBox)
        Me.GroupBox8.Location = New System.Drawing.Point(25, 320)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(296, 224)
        Me.GroupBox8.TabIndex = 17
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Ενισχυτικό έλασμα κορμού"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(104, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "mm"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(24, 74)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(144, 144)
        Me.PictureBox8.TabIndex = 16
        Me.PictureBox8.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 32)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Stiffener steel quality:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fy_stiff_beam_leftComboBox
        '
        Me.fy_stiff_beam_leftComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fy_stiff_beam_leftComboBox.ItemHeight = 13
        Me.fy_stiff_beam_leftComboBox.Items.AddRange(New Object() {"S235", "S275", "S355", "S420", "S460"})
        Me.fy_stiff_beam_leftComboBox.Location = New System.Drawing.Point(152, 24)
        Me.fy_stiff_beam_leftComboBox.Name = "fy_stiff_beam_leftComboBox"
        Me.fy_stiff_beam_leftComboBox.Size = New System.Drawing.Size(56, 21)
        Me.fy_stiff_beam_leftComboBox.TabIndex = 24
        '
        'bst_beam_leftTextBox
        '
        Me.bst_beam_leftTextBox.Location = New System.Drawing.Point(64, 56)
        Me.bst_beam_leftTextBox.Name = "bst_beam_leftTextBox"
        Me.bst_beam_leftTextBox.Size = New System.Drawing.Size(40, 20)
        Me.bst_beam_leftTextBox.TabIndex = 7
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.CheckrotationalcapacityCheckBox)
        Me.TabPage7.Controls.Add(Me.Button8)
        Me.TabPage7.Controls.Add(Me.PictureBox2)
        Me.TabPage7.Controls.Add(Me.Left_ConnectionCheckBox)
        Me.TabPage7.Controls.Add(Me.NoupperfloorCheckBox)
        Me.TabPage7.Controls.Add(Me.Lateral_Unbraced_FrameCheckBox)
        Me.TabPage7.Location = New System.Drawing.Point(4, 49)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(348, 837)
        Me.TabPage7.TabIndex = 5
        Me.TabPage7.Text = "General"
        '
        'CheckrotationalcapacityCheckBox
        '
        Me.CheckrotationalcapacityCheckBox.Location = New System.Drawing.Point(32, 328)
        Me.CheckrotationalcapacityCheckBox.Name = "CheckrotationalcapacityCheckBox"
        Me.CheckrotationalcapacityCheckBox.Size = New System.Drawing.Size(168, 32)
        Me.CheckrotationalcapacityCheckBox.TabIndex = 5
        Me.CheckrotationalcapacityCheckBox.Text = "Check rotational capacity"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(48, 424)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(248, 56)
        Me.Button8.TabIndex = 4
        Me.Button8.Text = "Η αριστερή σύνδεση να γίνει ίδια με τη δεξιά"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(32, 64)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(144, 120)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'Left_ConnectionCheckBox
        '
        Me.Left_ConnectionCheckBox.Location = New System.Drawing.Point(32, 24)
        Me.Left_ConnectionCheckBox.Name = "Left_ConnectionCheckBox"
        Me.Left_ConnectionCheckBox.Size = New System.Drawing.Size(168, 32)
        Me.Left_ConnectionCheckBox.TabIndex = 2
        Me.Left_ConnectionCheckBox.Text = "Left connection"
        '
        'NoupperfloorCheckBox
        '
        Me.NoupperfloorCheckBox.Location = New System.Drawing.Point(32, 272)
        Me.NoupperfloorCheckBox.Name = "NoupperfloorCheckBox"
        Me.NoupperfloorCheckBox.Size = New System.Drawing.Size(168, 32)
        Me.NoupperfloorCheckBox.TabIndex = 1
        Me.NoupperfloorCheckBox.Text = "No upper floor"
        '
        'Lateral_Unbraced_FrameCheckBox
        '
        Me.Lateral_Unbraced_FrameCheckBox.Location = New System.Drawing.Point(32, 216)
        Me.Lateral_Unbraced_FrameCheckBox.Name = "Lateral_Unbraced_FrameCheckBox"
        Me.Lateral_Unbraced_FrameCheckBox.Size = New System.Drawing.Size(168, 32)
        Me.Lateral_Unbraced_FrameCheckBox.TabIndex = 0
        Me.Lateral_Unbraced_FrameCheckBox.Text = "Lateral unbraced frame"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label13)
        Me.TabPage8.Controls.Add(Me.ColumnControl)
        Me.TabPage8.Controls.Add(Me.GroupBox11)
        Me.TabPage8.Controls.Add(Me.BackingPlateDown_leftCheckBox)
        Me.TabPage8.Controls.Add(Me.BackingPlateUp_leftCheckBox)
        Me.TabPage8.Controls.Add(Me.BackingPlateUp_rightCheckBox)
        Me.TabPage8.Controls.Add(Me.BackingPlateDown_rightCheckBox)
        Me.TabPage8.Controls.Add(Me.PictureBox16)
        Me.TabPage8.Controls.Add(Me.PictureBox15)
        Me.TabPage8.Controls.Add(Me.PictureBox14)
        Me.TabPage8.Controls.Add(Me.PictureBox13)
        Me.TabPage8.Controls.Add(Me.Label39)
        Me.TabPage8.Controls.Add(Me.GroupBox10)
        Me.TabPage8.Controls.Add(Me.Label52)
        Me.TabPage8.Controls.Add(Me.Extend_col_over_fbeamTextBox)
        Me.TabPage8.Controls.Add(Me.dist_stiffenersTextBox)
        Me.TabPage8.Controls.Add(Me.dist_st_fbeamTextBox)
        Me.TabPage8.Controls.Add(Me.ast_web_colTextBox)
        Me.TabPage8.Controls.Add(Me.tstTextBox)
        Me.TabPage8.Controls.Add(Me.Stiffener_belowCheckBox)
        Me.TabPage8.Controls.Add(Me.Stiffener_overCheckBox)
        Me.TabPage8.Controls.Add(Me.PictureBox1)
        Me.TabPage8.Controls.Add(Me.GroupBox9)
        Me.TabPage8.Location = New System.Drawing.Point(4, 49)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(348, 837)
        Me.TabPage8.TabIndex = 6
        Me.TabPage8.Text = "Column"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 65)
        Me.Label13.TabIndex = 5
        '
        'ColumnControl
        '
        Me.ColumnControl.Location = New System.Drawing.Point(24, 950)
        Me.ColumnControl.Name = "ColumnControl"
        Me.ColumnControl.Size = New System.Drawing.Size(296, 144)
        Me.ColumnControl.TabIndex = 0
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label81)
        Me.GroupBox11.Controls.Add(Me.ebpTextBox)
        Me.GroupBox11.Controls.Add(Me.Label79)
        Me.GroupBox11.Controls.Add(Me.hbpTextBox)
        Me.GroupBox11.Controls.Add(Me.Label77)
        Me.GroupBox11.Controls.Add(Me.Label75)
        Me.GroupBox11.Controls.Add(Me.bbpTextBox)
        Me.GroupBox11.Controls.Add(Me.Label76)
        Me.GroupBox11.Controls.Add(Me.BackingPlatesSteelQualityComboBox)
        Me.GroupBox11.Controls.Add(Me.tbpTextBox)
        Me.GroupBox11.Controls.Add(Me.Label78)
        Me.GroupBox11.Controls.Add(Me.PictureBox19)
        Me.GroupBox11.Enabled = False
        Me.GroupBox11.Location = New System.Drawing.Point(8, 272)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(328, 293)
        Me.GroupBox11.TabIndex = 32
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Εγκάρσιο ενισχυτικό έλασμα πέλματος"
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(269, 107)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(24, 16)
        Me.Label81.TabIndex = 49
        Me.Label81.Text = "mm"
        '
        'ebpTextBox
        '
        Me.ebpTextBox.Location = New System.Drawing.Point(229, 102)
        Me.ebpTextBox.Name = "ebpTextBox"
        Me.ebpTextBox.Size = New System.Drawing.Size(40, 20)
        Me.ebpTextBox.TabIndex = 47
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(221, 207)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(24, 15)
        Me.Label79.TabIndex = 47
        Me.Label79.Text = "mm"
        '
        'hbpTextBox
        '
        Me.hbpTextBox.Location = New System.Drawing.Point(180, 202)
        Me.hbpTextBox.Name = "hbpTextBox"
        Me.hbpTextBox.Size = New System.Drawing.Size(40, 20)
        Me.hbpTextBox.TabIndex = 46
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(184, 24)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(56, 23)
        Me.Label77.TabIndex = 37
        Me.Label77.Text = "Thickness"
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(87, 234)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(24, 13)
        Me.Label75.TabIndex = 36
        Me.Label75.Text = "mm"
        '
        'bbpTextBox
        '
        Me.bbpTextBox.Location = New System.Drawing.Point(46, 227)
        Me.bbpTextBox.Name = "bbpTextBox"
        Me.bbpTextBox.Size = New System.Drawing.Size(40, 20)
        Me.bbpTextBox.TabIndex = 4
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(8, 24)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(96, 24)
        Me.Label76.TabIndex = 27
        Me.Label76.Text = "Ποιότητα χάλυβα"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BackingPlatesSteelQualityComboBox
        '
        Me.BackingPlatesSteelQualityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BackingPlatesSteelQualityComboBox.ItemHeight = 13
        Me.BackingPlatesSteelQualityComboBox.Items.AddRange(New Object() {"S235", "S275", "S355", "S420", "S460"})
        Me.BackingPlatesSteelQualityComboBox.Location = New System.Drawing.Point(112, 24)
        Me.BackingPlatesSteelQualityComboBox.Name = "BackingPlatesSteelQualityComboBox"
        Me.BackingPlatesSteelQualityComboBox.Size = New System.Drawing.Size(56, 21)
        Me.BackingPlatesSteelQualityComboBox.TabIndex = 26
        '
        'tbpTextBox
        '
        Me.tbpTextBox.Location = New System.Drawing.Point(248, 24)
        Me.tbpTextBox.Name = "tbpTextBox"
        Me.tbpTextBox.Size = New System.Drawing.Size(40, 20)
        Me.tbpTextBox.TabIndex = 44
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(296, 32)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(24, 16)
        Me.Label78.TabIndex = 45
        Me.Label78.Text = "mm"
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(12, 59)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(269, 226)
        Me.PictureBox19.TabIndex = 15
        Me.PictureBox19.TabStop = False
        '
        'BackingPlateDown_leftCheckBox
        '
        Me.BackingPlateDown_leftCheckBox.Location = New System.Drawing.Point(46, 208)
        Me.BackingPlateDown_leftCheckBox.Name = "BackingPlateDown_leftCheckBox"
        Me.BackingPlateDown_leftCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BackingPlateDown_leftCheckBox.Size = New System.Drawing.Size(80, 16)
        Me.BackingPlateDown_leftCheckBox.TabIndex = 19
        Me.BackingPlateDown_leftCheckBox.Text = "Back. plate"
        '
        'BackingPlateUp_leftCheckBox
        '
        Me.BackingPlateUp_leftCheckBox.Location = New System.Drawing.Point(39, 88)
        Me.BackingPlateUp_leftCheckBox.Name = "BackingPlateUp_leftCheckBox"
        Me.BackingPlateUp_leftCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BackingPlateUp_leftCheckBox.Size = New System.Drawing.Size(80, 16)
        Me.BackingPlateUp_leftCheckBox.TabIndex = 18
        Me.BackingPlateUp_leftCheckBox.Text = "Back. plate"
        '
        'BackingPlateUp_rightCheckBox
        '
        Me.BackingPlateUp_rightCheckBox.Location = New System.Drawing.Point(221, 114)
        Me.BackingPlateUp_rightCheckBox.Name = "BackingPlateUp_rightCheckBox"
        Me.BackingPlateUp_rightCheckBox.Size = New System.Drawing.Size(80, 16)
        Me.BackingPlateUp_rightCheckBox.TabIndex = 17
        Me.BackingPlateUp_rightCheckBox.Text = "Back. plate"
        '
        'BackingPlateDown_rightCheckBox
        '
        Me.BackingPlateDown_rightCheckBox.Location = New System.Drawing.Point(224, 221)
        Me.BackingPlateDown_rightCheckBox.Name = "BackingPlateDown_rightCheckBox"
        Me.BackingPlateDown_rightCheckBox.Size = New System.Drawing.Size(80, 16)
        Me.BackingPlateDown_rightCheckBox.TabIndex = 16
        Me.BackingPlateDown_rightCheckBox.Text = "Back. plate"
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(126, 204)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(8, 32)
        Me.PictureBox16.TabIndex = 18
        Me.PictureBox16.TabStop = False
        Me.PictureBox16.Visible = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(124, 80)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(8, 32)
        Me.PictureBox15.TabIndex = 17
        Me.PictureBox15.TabStop = False
        Me.PictureBox15.Visible = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(210, 203)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(8, 32)
        Me.PictureBox14.TabIndex = 17
        Me.PictureBox14.TabStop = False
        Me.PictureBox14.Visible = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(209, 87)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(8, 32)
        Me.PictureBox13.TabIndex = 16
        Me.PictureBox13.TabStop = False
        Me.PictureBox13.Visible = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(200, 992)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(88, 24)
        Me.Label39.TabIndex = 29
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label84)
        Me.GroupBox10.Controls.Add(Me.dist_webplate_over_endplateTextBox)
        Me.GroupBox10.Controls.Add(Me.Label72)
        Me.GroupBox10.Controls.Add(Me.aColumnWebPlatesTextBox)
        Me.GroupBox10.Controls.Add(Me.Label73)
        Me.GroupBox10.Controls.Add(Me.UseOfColumnWebPlatesCheckBox)
        Me.GroupBox10.Controls.Add(Me.Label71)
        Me.GroupBox10.Controls.Add(Me.tsTextBox)
        Me.GroupBox10.Controls.Add(Me.Label70)
        Me.GroupBox10.Controls.Add(Me.Label69)
        Me.GroupBox10.Controls.Add(Me.lsTextBox)
        Me.GroupBox10.Controls.Add(Me.Label33)
        Me.GroupBox10.Controls.Add(Me.bsTextBox)
        Me.GroupBox10.Controls.Add(Me.PictureBox12)
        Me.GroupBox10.Location = New System.Drawing.Point(24, 682)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(296, 256)
        Me.GroupBox10.TabIndex = 31
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "GroupBox10"
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(184, 84)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(24, 16)
        Me.Label84.TabIndex = 40
        Me.Label84.Text = "mm"
        '
        'dist_webplate_over_endplateTextBox
        '
        Me.dist_webplate_over_endplateTextBox.Enabled = False
        Me.dist_webplate_over_endplateTextBox.Location = New System.Drawing.Point(145, 76)
        Me.dist_webplate_over_endplateTextBox.Name = "dist_webplate_over_endplateTextBox"
        Me.dist_webplate_over_endplateTextBox.Size = New System.Drawing.Size(40, 20)
        Me.dist_webplate_over_endplateTextBox.TabIndex = 39
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(264, 208)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(24, 16)
        Me.Label72.TabIndex = 47
        Me.Label72.Text = "mm"
        '
        'aColumnWebPlatesTextBox
        '
        Me.aColumnWebPlatesTextBox.Enabled = False
        Me.aColumnWebPlatesTextBox.Location = New System.Drawing.Point(232, 200)
        Me.aColumnWebPlatesTextBox.Name = "aColumnWebPlatesTextBox"
        Me.aColumnWebPlatesTextBox.Size = New System.Drawing.Size(24, 20)
        Me.aColumnWebPlatesTextBox.TabIndex = 46
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(160, 184)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(128, 32)
        Me.Label73.TabIndex = 45
        Me.Label73.Text = "Πάχος συγκόλλησης με υποστύλωμα"
        '
        'UseOfColumnWebPlatesCheckBox
        '
        Me.UseOfColumnWebPlatesCheckBox.Location = New System.Drawing.Point(162, 16)
        Me.UseOfColumnWebPlatesCheckBox.Name = "UseOfColumnWebPlatesCheckBox"
        Me.UseOfColumnWebPlatesCheckBox.Size = New System.Drawing.Size(128, 64)
        Me.UseOfColumnWebPlatesCheckBox.TabIndex = 44
        Me.UseOfColumnWebPlatesCheckBox.Text = "Χρήση ελασμάτων εκατέρωθεν του κορμού του υποστυλώματος"
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(267, 136)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(24, 16)
        Me.Label71.TabIndex = 43
        Me.Label71.Text = "mm"
        '
        'tsTextBox
        '
        Me.tsTextBox.Enabled = False
        Me.tsTextBox.Location = New System.Drawing.Point(219, 128)
        Me.tsTextBox.Name = "tsTextBox"
        Me.tsTextBox.Size = New System.Drawing.Size(40, 20)
        Me.tsTextBox.TabIndex = 42
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(163, 128)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(56, 23)
        Me.Label70.TabIndex = 41
        Me.Label70.Text = "Thickness"
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(64, 119)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(24, 16)
        Me.Label69.TabIndex = 40
        Me.Label69.Text = "mm"
        '
        'lsTextBox
        '
        Me.lsTextBox.Enabled = False
        Me.lsTextBox.Location = New System.Drawing.Point(24, 115)
        Me.lsTextBox.Name = "lsTextBox"
        Me.lsTextBox.Size = New System.Drawing.Size(40, 20)
        Me.lsTextBox.TabIndex = 39
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(95, 187)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(24, 16)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "mm"
        '
        'bsTextBox
        '
        Me.bsTextBox.Enabled = False
        Me.bsTextBox.Location = New System.Drawing.Point(55, 183)
        Me.bsTextBox.Name = "bsTextBox"
        Me.bsTextBox.Size = New System.Drawing.Size(40, 20)
        Me.bsTextBox.TabIndex = 37
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(144, 232)
        Me.PictureBox12.TabIndex = 17
        Me.PictureBox12.TabStop = False
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.White
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label52.Location = New System.Drawing.Point(16, 252)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(110, 20)
        Me.Label52.TabIndex = 30
        Me.Label52.Text = "Διαστάσεις σε mm"
        '
        'Extend_col_over_fbeamTextBox
        '
        Me.Extend_col_over_fbeamTextBox.Location = New System.Drawing.Point(304, 59)
        Me.Extend_col_over_fbeamTextBox.Name = "Extend_col_over_fbeamTextBox"
        Me.Extend_col_over_fbeamTextBox.Size = New System.Drawing.Size(32, 20)
        Me.Extend_col_over_fbeamTextBox.TabIndex = 28
        '
        'dist_stiffenersTextBox
        '
        Me.dist_stiffenersTextBox.Location = New System.Drawing.Point(141, 129)
        Me.dist_stiffenersTextBox.Name = "dist_stiffenersTextBox"
        Me.dist_stiffenersTextBox.Size = New System.Drawing.Size(44, 20)
        Me.dist_stiffenersTextBox.TabIndex = 7
        '
        'dist_st_fbeamTextBox
        '
        Me.dist_st_fbeamTextBox.Location = New System.Drawing.Point(256, 76)
        Me.dist_st_fbeamTextBox.Name = "dist_st_fbeamTextBox"
        Me.dist_st_fbeamTextBox.Size = New System.Drawing.Size(32, 20)
        Me.dist_st_fbeamTextBox.TabIndex = 6
        '
        'ast_web_colTextBox
        '
        Me.ast_web_colTextBox.Location = New System.Drawing.Point(192, 18)
        Me.ast_web_colTextBox.Name = "ast_web_colTextBox"
        Me.ast_web_colTextBox.Size = New System.Drawing.Size(24, 20)
        Me.ast_web_colTextBox.TabIndex = 5
        '
        'tstTextBox
        '
        Me.tstTextBox.Location = New System.Drawing.Point(64, 48)
        Me.tstTextBox.Name = "tstTextBox"
        Me.tstTextBox.Size = New System.Drawing.Size(32, 20)
        Me.tstTextBox.TabIndex = 4
        '
        'Stiffener_belowCheckBox
        '
        Me.Stiffener_belowCheckBox.Location = New System.Drawing.Point(137, 212)
        Me.Stiffener_belowCheckBox.Name = "Stiffener_belowCheckBox"
        Me.Stiffener_belowCheckBox.Size = New System.Drawing.Size(72, 16)
        Me.Stiffener_belowCheckBox.TabIndex = 3
        Me.Stiffener_belowCheckBox.Text = "Stiffener"
        '
        'Stiffener_overCheckBox
        '
        Me.Stiffener_overCheckBox.Location = New System.Drawing.Point(138, 78)
        Me.Stiffener_overCheckBox.Name = "Stiffener_overCheckBox"
        Me.Stiffener_overCheckBox.Size = New System.Drawing.Size(72, 16)
        Me.Stiffener_overCheckBox.TabIndex = 2
        Me.Stiffener_overCheckBox.Text = "Stiffeners"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(336, 264)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.bstTextBox)
        Me.GroupBox9.Controls.Add(Me.PictureBox11)
        Me.GroupBox9.Controls.Add(Me.Label22)
        Me.GroupBox9.Controls.Add(Me.fystiffComboBox)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Location = New System.Drawing.Point(24, 563)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(296, 115)
        Me.GroupBox9.TabIndex = 18
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Εγκάρσιο ενισχυτικό έλασμα πέλματος"
        '
        'bstTextBox
        '
        Me.bstTextBox.Location = New System.Drawing.Point(213, 8)
        Me.bstTextBox.Name = "bstTextBox"
        Me.bstTextBox.Size = New System.Drawing.Size(40, 20)
        Me.bstTextBox.TabIndex = 4
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(191, 24)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(88, 88)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 16
        Me.PictureBox11.TabStop = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(24, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 32)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Ποιότητα χάλυβα"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fystiffComboBox
        '
        Me.fystiffComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fystiffComboBox.ItemHeight = 13
        Me.fystiffComboBox.Items.AddRange(New Object() {"S235", "S275", "S355", "S420", "S460"})
        Me.fystiffComboBox.Location = New System.Drawing.Point(40, 52)
        Me.fystiffComboBox.Name = "fystiffComboBox"
        Me.fystiffComboBox.Size = New System.Drawing.Size(56, 21)
        Me.fystiffComboBox.TabIndex = 26
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(253, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 16)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "mm"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label25)
        Me.TabPage12.Controls.Add(Me.abp2_rightTextBox)
        Me.TabPage12.Controls.Add(Me.abp1_rightTextBox)
        Me.TabPage12.Controls.Add(Me.Label37)
        Me.TabPage12.Controls.Add(Me.PictureBox6)
        Me.TabPage12.Controls.Add(Me.RightEndplateBolts)
        Me.TabPage12.Location = New System.Drawing.Point(4, 49)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(348, 837)
        Me.TabPage12.TabIndex = 10
        Me.TabPage12.Text = "End plate"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(74, 529)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 16)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = "mm"
        '
        'abp2_rightTextBox
        '
        Me.abp2_rightTextBox.Location = New System.Drawing.Point(139, 483)
        Me.abp2_rightTextBox.Name = "abp2_rightTextBox"
        Me.abp2_rightTextBox.Size = New System.Drawing.Size(24, 20)
        Me.abp2_rightTextBox.TabIndex = 20
        '
        'abp1_rightTextBox
        '
        Me.abp1_rightTextBox.Location = New System.Drawing.Point(53, 525)
        Me.abp1_rightTextBox.Name = "abp1_rightTextBox"
        Me.abp1_rightTextBox.Size = New System.Drawing.Size(24, 20)
        Me.abp1_rightTextBox.TabIndex = 21
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(163, 491)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 16)
        Me.Label37.TabIndex = 22
        Me.Label37.Text = "mm"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.White
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(48, 456)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(136, 136)
        Me.PictureBox6.TabIndex = 19
        Me.PictureBox6.TabStop = False
        '
        'RightEndplateBolts
        '
        Me.RightEndplateBolts.Location = New System.Drawing.Point(0, 16)
        Me.RightEndplateBolts.Name = "RightEndplateBolts"
        Me.RightEndplateBolts.Size = New System.Drawing.Size(348, 410)
        Me.RightEndplateBolts.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LeftEndplateBolts)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.abp1_leftTextBox)
        Me.TabPage4.Controls.Add(Me.abp2_leftTextBox)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.PictureBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(348, 837)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "End plate"
        '
        'LeftEndplateBolts
        '
        Me.LeftEndplateBolts.Location = New System.Drawing.Point(0, 16)
        Me.LeftEndplateBolts.Name = "LeftEndplateBolts"
        Me.LeftEndplateBolts.Size = New System.Drawing.Size(348, 410)
        Me.LeftEndplateBolts.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(74, 538)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 11)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "mm"
        '
        'abp1_leftTextBox
        '
        Me.abp1_leftTextBox.Location = New System.Drawing.Point(54, 528)
        Me.abp1_leftTextBox.Name = "abp1_leftTextBox"
        Me.abp1_leftTextBox.Size = New System.Drawing.Size(24, 20)
        Me.abp1_leftTextBox.TabIndex = 15
        '
        'abp2_leftTextBox
        '
        Me.abp2_leftTextBox.Location = New System.Drawing.Point(150, 484)
        Me.abp2_leftTextBox.Name = "abp2_leftTextBox"
        Me.abp2_leftTextBox.Size = New System.Drawing.Size(24, 20)
        Me.abp2_leftTextBox.TabIndex = 16
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(173, 490)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 16)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "mm"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(48, 456)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(136, 136)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.RightBoltsControl)
        Me.TabPage10.Location = New System.Drawing.Point(4, 49)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(348, 837)
        Me.TabPage10.TabIndex = 8
        Me.TabPage10.Text = "Bolts"
        '
        'RightBoltsControl
        '
        Me.RightBoltsControl.Location = New System.Drawing.Point(32, 24)
        Me.RightBoltsControl.Name = "RightBoltsControl"
        Me.RightBoltsControl.Size = New System.Drawing.Size(280, 184)
        Me.RightBoltsControl.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LeftBoltsControl)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(348, 837)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Bolts"
        '
        'LeftBoltsControl
        '
        Me.LeftBoltsControl.Location = New System.Drawing.Point(32, 24)
        Me.LeftBoltsControl.Name = "LeftBoltsControl"
        Me.LeftBoltsControl.Size = New System.Drawing.Size(280, 184)
        Me.LeftBoltsControl.TabIndex = 0
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Label43)
        Me.TabPage11.Controls.Add(Me.RightHaunchControl)
        Me.TabPage11.Controls.Add(Me.Label3)
        Me.TabPage11.Controls.Add(Me.h_haunch_rightTextBox)
        Me.TabPage11.Controls.Add(Me.PictureBox9)
        Me.TabPage11.Controls.Add(Me.Label10)
        Me.TabPage11.Controls.Add(Me.Theta_rightTextBox)
        Me.TabPage11.Controls.Add(Me.Label11)
        Me.TabPage11.Controls.Add(Me.Label45)
        Me.TabPage11.Controls.Add(Me.ah_fcol_rightTextBox)
        Me.TabPage11.Controls.Add(Me.Label44)
        Me.TabPage11.Controls.Add(Me.RightHaunchCheckBox)
        Me.TabPage11.Location = New System.Drawing.Point(4, 49)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(348, 837)
        Me.TabPage11.TabIndex = 9
        Me.TabPage11.Text = "Welds"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(101, 421)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(47, 65)
        Me.Label43.TabIndex = 15
        '
        'RightHaunchControl
        '
        Me.RightHaunchControl.Location = New System.Drawing.Point(28, 362)
        Me.RightHaunchControl.Name = "RightHaunchControl"
        Me.RightHaunchControl.Size = New System.Drawing.Size(280, 144)
        Me.RightHaunchControl.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(272, 259)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "mm"
        '
        'h_haunch_rightTextBox
        '
        Me.h_haunch_rightTextBox.Location = New System.Drawing.Point(224, 251)
        Me.h_haunch_rightTextBox.Name = "h_haunch_rightTextBox"
        Me.h_haunch_rightTextBox.ReadOnly = True
        Me.h_haunch_rightTextBox.Size = New System.Drawing.Size(40, 20)
        Me.h_haunch_rightTextBox.TabIndex = 16
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(72, 192)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(176, 144)
        Me.PictureBox9.TabIndex = 15
        Me.PictureBox9.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(248, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 24)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "degrees"
        '
        'Theta_rightTextBox
        '
        Me.Theta_rightTextBox.Location = New System.Drawing.Point(208, 144)
        Me.Theta_rightTextBox.Name = "Theta_rightTextBox"
        Me.Theta_rightTextBox.Size = New System.Drawing.Size(32, 20)
        Me.Theta_rightTextBox.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(24, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 40)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Angle between beam and haunch flange"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(248, 96)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(32, 16)
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "mm"
        '
        'ah_fcol_rightTextBox
        '
        Me.ah_fcol_rightTextBox.Location = New System.Drawing.Point(208, 88)
        Me.ah_fcol_rightTextBox.Name = "ah_fcol_rightTextBox"
        Me.ah_fcol_rightTextBox.Size = New System.Drawing.Size(32, 20)
        Me.ah_fcol_rightTextBox.TabIndex = 4
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(24, 80)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(168, 40)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "Weld thickness between haunch and beam flange"
        '
        'RightHaunchCheckBox
        '
        Me.RightHaunchCheckBox.Location = New System.Drawing.Point(24, 32)
        Me.RightHaunchCheckBox.Name = "RightHaunchCheckBox"
        Me.RightHaunchCheckBox.Size = New System.Drawing.Size(144, 32)
        Me.RightHaunchCheckBox.TabIndex = 1
        Me.RightHaunchCheckBox.Text = "Use of right haunch"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label41)
        Me.TabPage5.Controls.Add(Me.LeftHaunchControl)
        Me.TabPage5.Controls.Add(Me.h_haunch_leftTextBox)
        Me.TabPage5.Controls.Add(Me.Label7)
        Me.TabPage5.Controls.Add(Me.Theta_leftTextBox)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.ah_fcol_leftTextBox)
        Me.TabPage5.Controls.Add(Me.Label47)
        Me.TabPage5.Controls.Add(Me.LeftHaunchCheckBox)
        Me.TabPage5.Controls.Add(Me.PictureBox10)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(348, 837)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Welds"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(104, 420)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(47, 65)
        Me.Label41.TabIndex = 2
        '
        'LeftHaunchControl
        '
        Me.LeftHaunchControl.Location = New System.Drawing.Point(32, 356)
        Me.LeftHaunchControl.Name = "LeftHaunchControl"
        Me.LeftHaunchControl.Size = New System.Drawing.Size(280, 144)
        Me.LeftHaunchControl.TabIndex = 20
        '
        'h_haunch_leftTextBox
        '
        Me.h_haunch_leftTextBox.Location = New System.Drawing.Point(225, 253)
        Me.h_haunch_leftTextBox.Name = "h_haunch_leftTextBox"
        Me.h_haunch_leftTextBox.ReadOnly = True
        Me.h_haunch_leftTextBox.Size = New System.Drawing.Size(40, 20)
        Me.h_haunch_leftTextBox.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(248, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 24)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "degrees"
        '
        'Theta_leftTextBox
        '
        Me.Theta_leftTextBox.Location = New System.Drawing.Point(208, 144)
        Me.Theta_leftTextBox.Name = "Theta_leftTextBox"
        Me.Theta_leftTextBox.Size = New System.Drawing.Size(32, 20)
        Me.Theta_leftTextBox.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(168, 40)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Angle between beam and haunch flange"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(248, 96)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 16)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "mm"
        '
        'ah_fcol_leftTextBox
        '
        Me.ah_fcol_leftTextBox.Location = New System.Drawing.Point(208, 88)
        Me.ah_fcol_leftTextBox.Name = "ah_fcol_leftTextBox"
        Me.ah_fcol_leftTextBox.Size = New System.Drawing.Size(32, 20)
        Me.ah_fcol_leftTextBox.TabIndex = 7
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(24, 80)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(168, 40)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "Weld thickness between haunch and beam flange"
        '
        'LeftHaunchCheckBox
        '
        Me.LeftHaunchCheckBox.Location = New System.Drawing.Point(24, 32)
        Me.LeftHaunchCheckBox.Name = "LeftHaunchCheckBox"
        Me.LeftHaunchCheckBox.Size = New System.Drawing.Size(136, 32)
        Me.LeftHaunchCheckBox.TabIndex = 1
        Me.LeftHaunchCheckBox.Text = "Use of left haunch"
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(72, 192)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(176, 144)
        Me.PictureBox10.TabIndex = 16
        Me.PictureBox10.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(273, 261)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 16)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "mm"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(679, 3)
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
        Me.TabControl2.Location = New System.Drawing.Point(880, 3)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(18, 160)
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
        Me.InputErrors1.Location = New System.Drawing.Point(13, 3)
        Me.InputErrors1.Name = "InputErrors1"
        Me.InputErrors1.Size = New System.Drawing.Size(266, 144)
        Me.InputErrors1.TabIndex = 12
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button5.Location = New System.Drawing.Point(608, 8)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 23)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "Button5"
        Me.Button5.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1, Me.MenuItem10, Me.MenuItem14, Me.MenuItem8})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1276, 24)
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
        Me.toolbar1.Size = New System.Drawing.Size(1276, 25)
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LoadCasesGrid1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1276, 909)
        Me.SplitContainer1.SplitterDistance = 372
        Me.SplitContainer1.TabIndex = 20
        '
        'LoadCasesGrid1
        '
        Me.LoadCasesGrid1.Location = New System.Drawing.Point(3, 7)
        Me.LoadCasesGrid1.Name = "LoadCasesGrid1"
        Me.LoadCasesGrid1.Size = New System.Drawing.Size(436, 160)
        Me.LoadCasesGrid1.TabIndex = 12
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1276, 958)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.toolbar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Button5)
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
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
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
