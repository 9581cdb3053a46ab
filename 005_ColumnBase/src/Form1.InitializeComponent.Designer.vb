Partial Class Form1
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.TextBox27 = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.TextBox28 = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.TextBox41 = New System.Windows.Forms.TextBox
        Me.TextBox42 = New System.Windows.Forms.TextBox
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.TextBox39 = New System.Windows.Forms.TextBox
        Me.TextBox40 = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.TextBox37 = New System.Windows.Forms.TextBox
        Me.TextBox38 = New System.Windows.Forms.TextBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.TextBox35 = New System.Windows.Forms.TextBox
        Me.TextBox36 = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.TextBox33 = New System.Windows.Forms.TextBox
        Me.TextBox34 = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.TextBox32 = New System.Windows.Forms.TextBox
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.TextBox26 = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.TextBox31 = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.TextBox30 = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox29 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.SelectedLoadCaseLabel = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.FailureLabel = New System.Windows.Forms.Label
        Me.FailCombosLabel = New System.Windows.Forms.Label
        Me.FailComboBox = New System.Windows.Forms.ComboBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.tgTextBox = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.GroutQualityComboBox = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.brTextBox = New System.Windows.Forms.TextBox
        Me.arTextBox = New System.Windows.Forms.TextBox
        Me.hfTextBox = New System.Windows.Forms.TextBox
        Me.bfTextBox = New System.Windows.Forms.TextBox
        Me.afTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.ConcretegradeComboBox = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.BarcoverTextBox = New System.Windows.Forms.TextBox
        Me.dbaryTextBox = New System.Windows.Forms.TextBox
        Me.dbarxTextBox = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.ReinSteelQualityComboBox = New System.Windows.Forms.ComboBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.CentralizePlateOnFootingCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label84 = New System.Windows.Forms.Label
        Me.MemberControl1 = New UILibrary.MemberControl
        Me.Label57 = New System.Windows.Forms.Label
        Me.LcTextBox = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.LateralUnbracedCheckbox = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.degreesxzTextBox = New System.Windows.Forms.TextBox
        Me.degreesxyTextBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.BaseplateBolts1 = New UILibrary.BaseplateBolts
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.UseOfStiffeners_zzCheckBox = New System.Windows.Forms.CheckBox
        Me.UseOfStiffeners_yyCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.hstTextBox = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.tstTextBox = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.ast_flangeTextBox = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.ast_plateTextBox = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.StiffenersSteelQualityComboBox = New System.Windows.Forms.ComboBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.aflTextBox = New System.Windows.Forms.TextBox
        Me.awTextBox = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.LbTextBox = New System.Windows.Forms.TextBox
        Me.CalcLbCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.SquarePlateSteelQualityComboBox = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.CircPlateSteelQualityCombobox = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.tSquarePlateAnchorageTextBox = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.AnchorageΤype4 = New System.Windows.Forms.RadioButton
        Me.ASquarePlateAnchorageTextBox = New System.Windows.Forms.TextBox
        Me.AnchorageΤype0 = New System.Windows.Forms.RadioButton
        Me.tcircplateanchoragetextbox = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.DNutAnchorageTextBox = New System.Windows.Forms.TextBox
        Me.AnchorageΤype3 = New System.Windows.Forms.RadioButton
        Me.AnchorageΤype2 = New System.Windows.Forms.RadioButton
        Me.AnchorageΤype1 = New System.Windows.Forms.RadioButton
        Me.DcircplateAnchorageTextbox = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.BoltsControl1 = New UILibrary.BoltsControl
        Me.HighBondSteelCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Ground = New System.Windows.Forms.TabPage
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GeotextileSoilFrictionAngleTextBox = New System.Windows.Forms.TextBox
        Me.SoilCohesionTextBox = New System.Windows.Forms.TextBox
        Me.FrictionAngleTextBox = New System.Windows.Forms.TextBox
        Me.SoilShearCapacityTextBox = New System.Windows.Forms.TextBox
        Me.AllowableStressTextBox = New System.Windows.Forms.TextBox
        Me.SoilDensityTextBox = New System.Windows.Forms.TextBox
        Me.CohessiveParamsGB = New System.Windows.Forms.GroupBox
        Me.IGSEN_checkbox = New System.Windows.Forms.CheckBox
        Me.IDGM_checkbox = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.IFAXC0 = New System.Windows.Forms.RadioButton
        Me.IFAXC1 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.IGNAT0 = New System.Windows.Forms.RadioButton
        Me.IGNAT1 = New System.Windows.Forms.RadioButton
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.ICSP0 = New System.Windows.Forms.RadioButton
        Me.ICSP1 = New System.Windows.Forms.RadioButton
        Me.ICSP2 = New System.Windows.Forms.RadioButton
        Me.IPREC_checkbox = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.SaveDXFFile = New System.Windows.Forms.SaveFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.InputErrors1 = New UILibrary.InputErrors
        Me.LoadCasesGrid1 = New UILibrary.LoadCasesGridBiaxial
        Me.Button6 = New System.Windows.Forms.Button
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
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem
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
        Me.InteractionDiagram = New System.Windows.Forms.ToolStripButton
        Me.ShowResults = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.ToolStripLabel
        Me.ProjectTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.Label2 = New System.Windows.Forms.ToolStripLabel
        Me.ConnectionTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.Ground.SuspendLayout()
        Me.CohessiveParamsGB.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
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
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(383, 953)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection's properties"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.Ground)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(360, 934)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.FailureLabel)
        Me.TabPage1.Controls.Add(Me.FailCombosLabel)
        Me.TabPage1.Controls.Add(Me.FailComboBox)
        Me.TabPage1.Location = New System.Drawing.Point(4, 49)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(352, 881)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Results"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(0, 106)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(352, 775)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.GroupBox14)
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.Label75)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label93)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.Label92)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label72)
        Me.Panel1.Controls.Add(Me.Label74)
        Me.Panel1.Controls.Add(Me.TextBox31)
        Me.Panel1.Controls.Add(Me.Label73)
        Me.Panel1.Controls.Add(Me.TextBox30)
        Me.Panel1.Controls.Add(Me.Label70)
        Me.Panel1.Controls.Add(Me.Label91)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.Label90)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.TextBox29)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.Label71)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox20)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.TextBox16)
        Me.Panel1.Controls.Add(Me.TextBox15)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(346, 756)
        Me.Panel1.TabIndex = 26
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.TextBox17)
        Me.GroupBox14.Controls.Add(Me.Label21)
        Me.GroupBox14.Controls.Add(Me.TextBox18)
        Me.GroupBox14.Controls.Add(Me.TextBox23)
        Me.GroupBox14.Controls.Add(Me.TextBox24)
        Me.GroupBox14.Controls.Add(Me.Label76)
        Me.GroupBox14.Controls.Add(Me.TextBox27)
        Me.GroupBox14.Controls.Add(Me.Label77)
        Me.GroupBox14.Controls.Add(Me.TextBox28)
        Me.GroupBox14.Controls.Add(Me.Label85)
        Me.GroupBox14.Controls.Add(Me.Label86)
        Me.GroupBox14.Controls.Add(Me.Label87)
        Me.GroupBox14.Controls.Add(Me.Label88)
        Me.GroupBox14.Controls.Add(Me.Label89)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 867)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(312, 152)
        Me.GroupBox14.TabIndex = 40
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Stiffeners"
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.White
        Me.TextBox17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox17.Location = New System.Drawing.Point(168, 112)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(40, 20)
        Me.TextBox17.TabIndex = 37
        Me.TextBox17.TabStop = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(16, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(152, 40)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Axial Capacity"
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.White
        Me.TextBox18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox18.Location = New System.Drawing.Point(168, 32)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(40, 20)
        Me.TextBox18.TabIndex = 34
        Me.TextBox18.TabStop = False
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.Color.White
        Me.TextBox23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox23.Location = New System.Drawing.Point(264, 32)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(40, 20)
        Me.TextBox23.TabIndex = 31
        Me.TextBox23.TabStop = False
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.Color.White
        Me.TextBox24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox24.Location = New System.Drawing.Point(264, 112)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(40, 20)
        Me.TextBox24.TabIndex = 36
        Me.TextBox24.TabStop = False
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(16, 24)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(152, 40)
        Me.Label76.TabIndex = 40
        Me.Label76.Text = "Axial Capacity"
        '
        'TextBox27
        '
        Me.TextBox27.BackColor = System.Drawing.Color.White
        Me.TextBox27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox27.Location = New System.Drawing.Point(168, 72)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.ReadOnly = True
        Me.TextBox27.Size = New System.Drawing.Size(40, 20)
        Me.TextBox27.TabIndex = 28
        Me.TextBox27.TabStop = False
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(16, 64)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(152, 40)
        Me.Label77.TabIndex = 41
        Me.Label77.Text = "Axial Capacity"
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.Color.White
        Me.TextBox28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox28.Location = New System.Drawing.Point(264, 72)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(40, 20)
        Me.TextBox28.TabIndex = 35
        Me.TextBox28.TabStop = False
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(208, 117)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(48, 16)
        Me.Label85.TabIndex = 40
        Me.Label85.Text = "kN / cm"
        '
        'Label86
        '
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label86.Location = New System.Drawing.Point(248, 109)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(8, 8)
        Me.Label86.TabIndex = 41
        Me.Label86.Text = "2"
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(208, 77)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(48, 23)
        Me.Label87.TabIndex = 40
        Me.Label87.Text = "kN / cm"
        '
        'Label88
        '
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label88.Location = New System.Drawing.Point(248, 69)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(8, 8)
        Me.Label88.TabIndex = 41
        Me.Label88.Text = "2"
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(208, 36)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(32, 23)
        Me.Label89.TabIndex = 40
        Me.Label89.Text = "kNm"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label105)
        Me.GroupBox9.Controls.Add(Me.TextBox41)
        Me.GroupBox9.Controls.Add(Me.TextBox42)
        Me.GroupBox9.Controls.Add(Me.Label106)
        Me.GroupBox9.Controls.Add(Me.Label101)
        Me.GroupBox9.Controls.Add(Me.TextBox39)
        Me.GroupBox9.Controls.Add(Me.TextBox40)
        Me.GroupBox9.Controls.Add(Me.Label102)
        Me.GroupBox9.Controls.Add(Me.Label99)
        Me.GroupBox9.Controls.Add(Me.TextBox37)
        Me.GroupBox9.Controls.Add(Me.TextBox38)
        Me.GroupBox9.Controls.Add(Me.Label100)
        Me.GroupBox9.Controls.Add(Me.Label97)
        Me.GroupBox9.Controls.Add(Me.TextBox35)
        Me.GroupBox9.Controls.Add(Me.TextBox36)
        Me.GroupBox9.Controls.Add(Me.Label98)
        Me.GroupBox9.Controls.Add(Me.Label95)
        Me.GroupBox9.Controls.Add(Me.TextBox33)
        Me.GroupBox9.Controls.Add(Me.TextBox34)
        Me.GroupBox9.Controls.Add(Me.Label96)
        Me.GroupBox9.Controls.Add(Me.Label94)
        Me.GroupBox9.Controls.Add(Me.TextBox32)
        Me.GroupBox9.Controls.Add(Me.TextBox22)
        Me.GroupBox9.Controls.Add(Me.TextBox21)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.TextBox19)
        Me.GroupBox9.Controls.Add(Me.Label63)
        Me.GroupBox9.Controls.Add(Me.TextBox25)
        Me.GroupBox9.Controls.Add(Me.TextBox26)
        Me.GroupBox9.Controls.Add(Me.Label68)
        Me.GroupBox9.Controls.Add(Me.Label69)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 328)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(312, 375)
        Me.GroupBox9.TabIndex = 40
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Σχεδιασμός αγκύρωσης κατά ETAG 001 - Παράρτημα C"
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(16, 123)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(152, 32)
        Me.Label105.TabIndex = 78
        Me.Label105.Text = "Σκυρόδεμα σε θλίψη στην περιοχή της αγκύρωσης"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox41
        '
        Me.TextBox41.BackColor = System.Drawing.Color.White
        Me.TextBox41.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox41.Location = New System.Drawing.Point(174, 130)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.ReadOnly = True
        Me.TextBox41.Size = New System.Drawing.Size(52, 20)
        Me.TextBox41.TabIndex = 77
        Me.TextBox41.TabStop = False
        '
        'TextBox42
        '
        Me.TextBox42.BackColor = System.Drawing.Color.White
        Me.TextBox42.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox42.Location = New System.Drawing.Point(267, 130)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.ReadOnly = True
        Me.TextBox42.Size = New System.Drawing.Size(40, 20)
        Me.TextBox42.TabIndex = 76
        Me.TextBox42.TabStop = False
        '
        'Label106
        '
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label106.Location = New System.Drawing.Point(230, 133)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(47, 17)
        Me.Label106.TabIndex = 75
        Me.Label106.Text = "MPa"
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(230, 340)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(23, 16)
        Me.Label101.TabIndex = 74
        Me.Label101.Text = "kN"
        '
        'TextBox39
        '
        Me.TextBox39.BackColor = System.Drawing.Color.White
        Me.TextBox39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox39.Location = New System.Drawing.Point(174, 337)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.ReadOnly = True
        Me.TextBox39.Size = New System.Drawing.Size(52, 20)
        Me.TextBox39.TabIndex = 73
        Me.TextBox39.TabStop = False
        '
        'TextBox40
        '
        Me.TextBox40.BackColor = System.Drawing.Color.White
        Me.TextBox40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox40.Location = New System.Drawing.Point(267, 337)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.ReadOnly = True
        Me.TextBox40.Size = New System.Drawing.Size(40, 20)
        Me.TextBox40.TabIndex = 72
        Me.TextBox40.TabStop = False
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(16, 328)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(164, 39)
        Me.Label102.TabIndex = 71
        Me.Label102.Text = "Αστοχία γωνιακής παρειάς σκυροδέματος σε απόσχιση για τέμνουσα κατά yy"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(230, 292)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(23, 16)
        Me.Label99.TabIndex = 70
        Me.Label99.Text = "kN"
        '
        'TextBox37
        '
        Me.TextBox37.BackColor = System.Drawing.Color.White
        Me.TextBox37.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox37.Location = New System.Drawing.Point(174, 289)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New System.Drawing.Size(52, 20)
        Me.TextBox37.TabIndex = 69
        Me.TextBox37.TabStop = False
        '
        'TextBox38
        '
        Me.TextBox38.BackColor = System.Drawing.Color.White
        Me.TextBox38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox38.Location = New System.Drawing.Point(267, 289)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.ReadOnly = True
        Me.TextBox38.Size = New System.Drawing.Size(40, 20)
        Me.TextBox38.TabIndex = 68
        Me.TextBox38.TabStop = False
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(16, 278)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(164, 42)
        Me.Label100.TabIndex = 67
        Me.Label100.Text = "Αστοχία γωνιακής παρειάς σκυροδέματος σε απόσχιση για τέμνουσα κατά yy"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(230, 253)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(23, 16)
        Me.Label97.TabIndex = 66
        Me.Label97.Text = "kN"
        '
        'TextBox35
        '
        Me.TextBox35.BackColor = System.Drawing.Color.White
        Me.TextBox35.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox35.Location = New System.Drawing.Point(174, 250)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.ReadOnly = True
        Me.TextBox35.Size = New System.Drawing.Size(52, 20)
        Me.TextBox35.TabIndex = 65
        Me.TextBox35.TabStop = False
        '
        'TextBox36
        '
        Me.TextBox36.BackColor = System.Drawing.Color.White
        Me.TextBox36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox36.Location = New System.Drawing.Point(267, 250)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Size = New System.Drawing.Size(40, 20)
        Me.TextBox36.TabIndex = 64
        Me.TextBox36.TabStop = False
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(16, 250)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(164, 30)
        Me.Label98.TabIndex = 63
        Me.Label98.Text = "Αστοχία κώνου σκυροδέματος"
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(230, 210)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(23, 16)
        Me.Label95.TabIndex = 62
        Me.Label95.Text = "kN"
        '
        'TextBox33
        '
        Me.TextBox33.BackColor = System.Drawing.Color.White
        Me.TextBox33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox33.Location = New System.Drawing.Point(174, 207)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Size = New System.Drawing.Size(54, 20)
        Me.TextBox33.TabIndex = 61
        Me.TextBox33.TabStop = False
        '
        'TextBox34
        '
        Me.TextBox34.BackColor = System.Drawing.Color.White
        Me.TextBox34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox34.Location = New System.Drawing.Point(267, 207)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.ReadOnly = True
        Me.TextBox34.Size = New System.Drawing.Size(40, 20)
        Me.TextBox34.TabIndex = 60
        Me.TextBox34.TabStop = False
        '
        'Label96
        '
        Me.Label96.Location = New System.Drawing.Point(16, 207)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(164, 30)
        Me.Label96.TabIndex = 59
        Me.Label96.Text = "Αστοχία κώνου σκυροδέματος"
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(230, 171)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(23, 16)
        Me.Label94.TabIndex = 58
        Me.Label94.Text = "kN"
        '
        'TextBox32
        '
        Me.TextBox32.BackColor = System.Drawing.Color.White
        Me.TextBox32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox32.Location = New System.Drawing.Point(174, 168)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.Size = New System.Drawing.Size(52, 20)
        Me.TextBox32.TabIndex = 57
        Me.TextBox32.TabStop = False
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.White
        Me.TextBox22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox22.Location = New System.Drawing.Point(267, 168)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(40, 20)
        Me.TextBox22.TabIndex = 53
        Me.TextBox22.TabStop = False
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.Color.White
        Me.TextBox21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox21.Location = New System.Drawing.Point(200, 54)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(64, 20)
        Me.TextBox21.TabIndex = 52
        Me.TextBox21.TabStop = False
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(16, 168)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(164, 30)
        Me.Label27.TabIndex = 51
        Me.Label27.Text = "Αστοχία κώνου σκυροδέματος"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(16, 49)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(172, 31)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Επάρκεια μήκους αγκύρωσης (έλεγχος εξόκλευσης)"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(16, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(172, 24)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "Μήκος αγκύρωσης"
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.White
        Me.TextBox19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox19.Location = New System.Drawing.Point(200, 24)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(64, 20)
        Me.TextBox19.TabIndex = 49
        Me.TextBox19.TabStop = False
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(16, 82)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(152, 32)
        Me.Label63.TabIndex = 56
        Me.Label63.Text = "Πλάκα συγκράτησης σε κάμψη"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.Color.White
        Me.TextBox25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox25.Location = New System.Drawing.Point(174, 89)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(52, 20)
        Me.TextBox25.TabIndex = 55
        Me.TextBox25.TabStop = False
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = System.Drawing.Color.White
        Me.TextBox26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox26.Location = New System.Drawing.Point(267, 89)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.ReadOnly = True
        Me.TextBox26.Size = New System.Drawing.Size(40, 20)
        Me.TextBox26.TabIndex = 54
        Me.TextBox26.TabStop = False
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(270, 27)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(32, 16)
        Me.Label68.TabIndex = 40
        Me.Label68.Text = "mm"
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label69.Location = New System.Drawing.Point(226, 93)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(47, 17)
        Me.Label69.TabIndex = 43
        Me.Label69.Text = "kNm/m"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label64)
        Me.GroupBox7.Controls.Add(Me.Label66)
        Me.GroupBox7.Controls.Add(Me.TextBox13)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.TextBox9)
        Me.GroupBox7.Controls.Add(Me.TextBox10)
        Me.GroupBox7.Controls.Add(Me.TextBox14)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.TextBox11)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.TextBox12)
        Me.GroupBox7.Controls.Add(Me.Label62)
        Me.GroupBox7.Controls.Add(Me.Label65)
        Me.GroupBox7.Controls.Add(Me.Label67)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 709)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(312, 152)
        Me.GroupBox7.TabIndex = 39
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Stiffeners"
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label64.Location = New System.Drawing.Point(247, 108)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(8, 8)
        Me.Label64.TabIndex = 41
        Me.Label64.Text = "2"
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label66.Location = New System.Drawing.Point(247, 67)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(8, 8)
        Me.Label66.TabIndex = 41
        Me.Label66.Text = "2"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.White
        Me.TextBox13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox13.Location = New System.Drawing.Point(168, 112)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(40, 20)
        Me.TextBox13.TabIndex = 37
        Me.TextBox13.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(16, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(152, 40)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Axial Capacity"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox9.Location = New System.Drawing.Point(168, 32)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(40, 20)
        Me.TextBox9.TabIndex = 34
        Me.TextBox9.TabStop = False
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.White
        Me.TextBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox10.Location = New System.Drawing.Point(264, 32)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(40, 20)
        Me.TextBox10.TabIndex = 31
        Me.TextBox10.TabStop = False
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.White
        Me.TextBox14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox14.Location = New System.Drawing.Point(264, 112)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(40, 20)
        Me.TextBox14.TabIndex = 36
        Me.TextBox14.TabStop = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 40)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Axial Capacity"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        Me.TextBox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox11.Location = New System.Drawing.Point(168, 72)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(40, 20)
        Me.TextBox11.TabIndex = 28
        Me.TextBox11.TabStop = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(152, 40)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Axial Capacity"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        Me.TextBox12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox12.Location = New System.Drawing.Point(264, 72)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(40, 20)
        Me.TextBox12.TabIndex = 35
        Me.TextBox12.TabStop = False
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(208, 115)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(48, 16)
        Me.Label62.TabIndex = 40
        Me.Label62.Text = "kN / cm"
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(208, 75)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(48, 23)
        Me.Label65.TabIndex = 40
        Me.Label65.Text = "kN / cm"
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(208, 35)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(32, 23)
        Me.Label67.TabIndex = 40
        Me.Label67.Text = "kNm"
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label75.Location = New System.Drawing.Point(257, 219)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(8, 8)
        Me.Label75.TabIndex = 44
        Me.Label75.Text = "2"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 31)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Κάμψη σύνδεσης για ροπή περί ισχυρό άξονα υποστυλώματος"
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(273, 296)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(32, 16)
        Me.Label93.TabIndex = 58
        Me.Label93.Text = "rad"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Location = New System.Drawing.Point(267, 149)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(48, 20)
        Me.TextBox6.TabIndex = 19
        Me.TextBox6.TabStop = False
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(273, 256)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(32, 16)
        Me.Label92.TabIndex = 57
        Me.Label92.Text = "rad"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(171, 149)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(48, 20)
        Me.TextBox5.TabIndex = 22
        Me.TextBox5.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 32)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Axial strength"
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(219, 152)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(32, 16)
        Me.Label72.TabIndex = 40
        Me.Label72.Text = "kN"
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(219, 224)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(48, 16)
        Me.Label74.TabIndex = 43
        Me.Label74.Text = "kN / cm"
        '
        'TextBox31
        '
        Me.TextBox31.BackColor = System.Drawing.Color.White
        Me.TextBox31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox31.Location = New System.Drawing.Point(171, 293)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(96, 20)
        Me.TextBox31.TabIndex = 56
        Me.TextBox31.TabStop = False
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(219, 184)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(32, 16)
        Me.Label73.TabIndex = 40
        Me.Label73.Text = "kN"
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.Color.White
        Me.TextBox30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox30.Location = New System.Drawing.Point(171, 253)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(96, 20)
        Me.TextBox30.TabIndex = 55
        Me.TextBox30.TabStop = False
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(219, 41)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(32, 23)
        Me.Label70.TabIndex = 43
        Me.Label70.Text = "kNm"
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(3, 293)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(160, 32)
        Me.Label91.TabIndex = 54
        Me.Label91.Text = "Πραγματοποιούμενη στροφή περί z"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox8.Location = New System.Drawing.Point(267, 181)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(48, 20)
        Me.TextBox8.TabIndex = 13
        Me.TextBox8.TabStop = False
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(3, 253)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(160, 32)
        Me.Label90.TabIndex = 53
        Me.Label90.Text = "Πραγματοποιούμενη στροφή περί y"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(168, 31)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Κάμψη σύνδεσης για ροπή περί ισχυρό άξονα υποστυλώματος"
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = System.Drawing.Color.White
        Me.TextBox29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox29.Location = New System.Drawing.Point(267, 117)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.ReadOnly = True
        Me.TextBox29.Size = New System.Drawing.Size(48, 20)
        Me.TextBox29.TabIndex = 52
        Me.TextBox29.TabStop = False
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox7.Location = New System.Drawing.Point(171, 181)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(48, 20)
        Me.TextBox7.TabIndex = 16
        Me.TextBox7.TabStop = False
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(219, 81)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(32, 23)
        Me.Label71.TabIndex = 51
        Me.Label71.Text = "kNm"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(171, 37)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(48, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.Color.White
        Me.TextBox20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox20.Location = New System.Drawing.Point(171, 117)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(48, 20)
        Me.TextBox20.TabIndex = 50
        Me.TextBox20.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(267, 37)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(48, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.TabStop = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 109)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(160, 40)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = "Axial strength"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(171, 77)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(48, 20)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.TabStop = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label20.Location = New System.Drawing.Point(251, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(66, 32)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Capacities"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 181)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 32)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Axial Capacity"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label14.Location = New System.Drawing.Point(163, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 32)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "Strengths"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(267, 77)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(48, 20)
        Me.TextBox4.TabIndex = 10
        Me.TextBox4.TabStop = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(3, 213)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(160, 40)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Μέγιστη τάση συγκολλήσεων υποστυλώματος"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.White
        Me.TextBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox16.Location = New System.Drawing.Point(267, 221)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(48, 20)
        Me.TextBox16.TabIndex = 38
        Me.TextBox16.TabStop = False
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.White
        Me.TextBox15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox15.Location = New System.Drawing.Point(171, 221)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(48, 20)
        Me.TextBox15.TabIndex = 39
        Me.TextBox15.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SelectedLoadCaseLabel)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 10)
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
        Me.FailureLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FailureLabel.ForeColor = System.Drawing.Color.Green
        Me.FailureLabel.Location = New System.Drawing.Point(198, 10)
        Me.FailureLabel.Name = "FailureLabel"
        Me.FailureLabel.Size = New System.Drawing.Size(123, 67)
        Me.FailureLabel.TabIndex = 48
        Me.FailureLabel.Text = "Δεν αστοχεί κανένας συνδυασμός"
        Me.FailureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FailCombosLabel
        '
        Me.FailCombosLabel.Location = New System.Drawing.Point(198, 15)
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
        Me.FailComboBox.Location = New System.Drawing.Point(198, 50)
        Me.FailComboBox.Name = "FailComboBox"
        Me.FailComboBox.Size = New System.Drawing.Size(121, 21)
        Me.FailComboBox.TabIndex = 49
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.tgTextBox)
        Me.TabPage7.Controls.Add(Me.Label59)
        Me.TabPage7.Controls.Add(Me.GroutQualityComboBox)
        Me.TabPage7.Controls.Add(Me.Label58)
        Me.TabPage7.Controls.Add(Me.Label25)
        Me.TabPage7.Controls.Add(Me.brTextBox)
        Me.TabPage7.Controls.Add(Me.arTextBox)
        Me.TabPage7.Controls.Add(Me.hfTextBox)
        Me.TabPage7.Controls.Add(Me.bfTextBox)
        Me.TabPage7.Controls.Add(Me.afTextBox)
        Me.TabPage7.Controls.Add(Me.PictureBox3)
        Me.TabPage7.Controls.Add(Me.ConcretegradeComboBox)
        Me.TabPage7.Controls.Add(Me.Label13)
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Controls.Add(Me.Label60)
        Me.TabPage7.Controls.Add(Me.CentralizePlateOnFootingCheckBox)
        Me.TabPage7.Location = New System.Drawing.Point(4, 49)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(352, 881)
        Me.TabPage7.TabIndex = 5
        Me.TabPage7.Text = "Footing"
        '
        'tgTextBox
        '
        Me.tgTextBox.Location = New System.Drawing.Point(224, 344)
        Me.tgTextBox.Name = "tgTextBox"
        Me.tgTextBox.Size = New System.Drawing.Size(64, 20)
        Me.tgTextBox.TabIndex = 38
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(24, 344)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(184, 32)
        Me.Label59.TabIndex = 37
        Me.Label59.Text = "Πάχος τσιμεντοκονίας"
        '
        'GroutQualityComboBox
        '
        Me.GroutQualityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroutQualityComboBox.ItemHeight = 13
        Me.GroutQualityComboBox.Items.AddRange(New Object() {"C12/15", "C16/20", "C20/25", "C25/30", "C30/37", "C35/45", "C40/50", "C45/55", "C50/60"})
        Me.GroutQualityComboBox.Location = New System.Drawing.Point(224, 304)
        Me.GroutQualityComboBox.Name = "GroutQualityComboBox"
        Me.GroutQualityComboBox.Size = New System.Drawing.Size(64, 21)
        Me.GroutQualityComboBox.TabIndex = 36
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(24, 304)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(184, 32)
        Me.Label58.TabIndex = 35
        Me.Label58.Text = "Ποιότητα τσιμεντοκονίας"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label25.Location = New System.Drawing.Point(165, 202)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label25.Size = New System.Drawing.Size(145, 17)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "Dimensions in mm"
        '
        'brTextBox
        '
        Me.brTextBox.Location = New System.Drawing.Point(36, 58)
        Me.brTextBox.Name = "brTextBox"
        Me.brTextBox.Size = New System.Drawing.Size(40, 20)
        Me.brTextBox.TabIndex = 33
        '
        'arTextBox
        '
        Me.arTextBox.Location = New System.Drawing.Point(135, 136)
        Me.arTextBox.Name = "arTextBox"
        Me.arTextBox.Size = New System.Drawing.Size(40, 20)
        Me.arTextBox.TabIndex = 32
        '
        'hfTextBox
        '
        Me.hfTextBox.Location = New System.Drawing.Point(209, 167)
        Me.hfTextBox.Name = "hfTextBox"
        Me.hfTextBox.Size = New System.Drawing.Size(40, 20)
        Me.hfTextBox.TabIndex = 31
        '
        'bfTextBox
        '
        Me.bfTextBox.Location = New System.Drawing.Point(101, 9)
        Me.bfTextBox.Name = "bfTextBox"
        Me.bfTextBox.Size = New System.Drawing.Size(40, 20)
        Me.bfTextBox.TabIndex = 30
        '
        'afTextBox
        '
        Me.afTextBox.Location = New System.Drawing.Point(206, 80)
        Me.afTextBox.Name = "afTextBox"
        Me.afTextBox.Size = New System.Drawing.Size(40, 20)
        Me.afTextBox.TabIndex = 29
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(32, 8)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(280, 213)
        Me.PictureBox3.TabIndex = 28
        Me.PictureBox3.TabStop = False
        '
        'ConcretegradeComboBox
        '
        Me.ConcretegradeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConcretegradeComboBox.ItemHeight = 13
        Me.ConcretegradeComboBox.Items.AddRange(New Object() {"C12/15", "C16/20", "C20/25", "C25/30", "C30/37", "C35/45", "C40/50", "C45/55", "C50/60"})
        Me.ConcretegradeComboBox.Location = New System.Drawing.Point(224, 264)
        Me.ConcretegradeComboBox.Name = "ConcretegradeComboBox"
        Me.ConcretegradeComboBox.Size = New System.Drawing.Size(64, 21)
        Me.ConcretegradeComboBox.TabIndex = 27
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(24, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(184, 32)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Concrete Grade:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.BarcoverTextBox)
        Me.GroupBox5.Controls.Add(Me.dbaryTextBox)
        Me.GroupBox5.Controls.Add(Me.dbarxTextBox)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.ReinSteelQualityComboBox)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 395)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(304, 192)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Οπλισμός πεδίλου"
        '
        'BarcoverTextBox
        '
        Me.BarcoverTextBox.Location = New System.Drawing.Point(200, 152)
        Me.BarcoverTextBox.Name = "BarcoverTextBox"
        Me.BarcoverTextBox.Size = New System.Drawing.Size(32, 20)
        Me.BarcoverTextBox.TabIndex = 5
        '
        'dbaryTextBox
        '
        Me.dbaryTextBox.Location = New System.Drawing.Point(200, 112)
        Me.dbaryTextBox.Name = "dbaryTextBox"
        Me.dbaryTextBox.Size = New System.Drawing.Size(32, 20)
        Me.dbaryTextBox.TabIndex = 4
        '
        'dbarxTextBox
        '
        Me.dbarxTextBox.Location = New System.Drawing.Point(200, 72)
        Me.dbarxTextBox.Name = "dbarxTextBox"
        Me.dbarxTextBox.Size = New System.Drawing.Size(32, 20)
        Me.dbarxTextBox.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(32, 152)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(160, 23)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Επικάλυψη οπλισμού"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(32, 112)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(160, 23)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Διάμετρος ράβδων κατά y"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(32, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(160, 23)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Διάμετρος ράβδων κατά y"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(232, 80)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(24, 16)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "mm"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(232, 120)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 16)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "mm"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(232, 160)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 16)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "mm"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 32)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(184, 32)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "Reinforceent steel quality"
        '
        'ReinSteelQualityComboBox
        '
        Me.ReinSteelQualityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReinSteelQualityComboBox.ItemHeight = 13
        Me.ReinSteelQualityComboBox.Items.AddRange(New Object() {"S220", "S400", "S500"})
        Me.ReinSteelQualityComboBox.Location = New System.Drawing.Point(200, 32)
        Me.ReinSteelQualityComboBox.Name = "ReinSteelQualityComboBox"
        Me.ReinSteelQualityComboBox.Size = New System.Drawing.Size(64, 21)
        Me.ReinSteelQualityComboBox.TabIndex = 36
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(296, 352)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(24, 16)
        Me.Label60.TabIndex = 37
        Me.Label60.Text = "mm"
        '
        'CentralizePlateOnFootingCheckBox
        '
        Me.CentralizePlateOnFootingCheckBox.Location = New System.Drawing.Point(24, 224)
        Me.CentralizePlateOnFootingCheckBox.Name = "CentralizePlateOnFootingCheckBox"
        Me.CentralizePlateOnFootingCheckBox.Size = New System.Drawing.Size(288, 40)
        Me.CentralizePlateOnFootingCheckBox.TabIndex = 26
        Me.CentralizePlateOnFootingCheckBox.Text = "CheckBox1"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.MemberControl1)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.LcTextBox)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.LateralUnbracedCheckbox)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.degreesxzTextBox)
        Me.TabPage2.Controls.Add(Me.degreesxyTextBox)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(352, 881)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Beam"
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(102, 520)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(40, 23)
        Me.Label84.TabIndex = 26
        '
        'MemberControl1
        '
        Me.MemberControl1.Location = New System.Drawing.Point(24, 416)
        Me.MemberControl1.Name = "MemberControl1"
        Me.MemberControl1.Size = New System.Drawing.Size(288, 144)
        Me.MemberControl1.TabIndex = 23
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(240, 384)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(24, 16)
        Me.Label57.TabIndex = 22
        Me.Label57.Text = "m"
        '
        'LcTextBox
        '
        Me.LcTextBox.Location = New System.Drawing.Point(184, 376)
        Me.LcTextBox.Name = "LcTextBox"
        Me.LcTextBox.Size = New System.Drawing.Size(48, 20)
        Me.LcTextBox.TabIndex = 21
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(32, 376)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(144, 23)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "Μήκος υποστυλώματος"
        '
        'LateralUnbracedCheckbox
        '
        Me.LateralUnbracedCheckbox.Location = New System.Drawing.Point(32, 320)
        Me.LateralUnbracedCheckbox.Name = "LateralUnbracedCheckbox"
        Me.LateralUnbracedCheckbox.Size = New System.Drawing.Size(208, 40)
        Me.LateralUnbracedCheckbox.TabIndex = 19
        Me.LateralUnbracedCheckbox.Text = "Lateral unbraced frame"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(261, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "o"
        '
        'degreesxzTextBox
        '
        Me.degreesxzTextBox.Location = New System.Drawing.Point(216, 53)
        Me.degreesxzTextBox.Name = "degreesxzTextBox"
        Me.degreesxzTextBox.Size = New System.Drawing.Size(24, 20)
        Me.degreesxzTextBox.TabIndex = 16
        '
        'degreesxyTextBox
        '
        Me.degreesxyTextBox.Location = New System.Drawing.Point(240, 92)
        Me.degreesxyTextBox.Name = "degreesxyTextBox"
        Me.degreesxyTextBox.Size = New System.Drawing.Size(24, 20)
        Me.degreesxyTextBox.TabIndex = 4
        Me.degreesxyTextBox.Text = "90"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(239, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "o"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(24, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(288, 272)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.BaseplateBolts1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(352, 881)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "End plate"
        '
        'BaseplateBolts1
        '
        Me.BaseplateBolts1.Location = New System.Drawing.Point(0, 8)
        Me.BaseplateBolts1.Name = "BaseplateBolts1"
        Me.BaseplateBolts1.Size = New System.Drawing.Size(348, 508)
        Me.BaseplateBolts1.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.UseOfStiffeners_zzCheckBox)
        Me.TabPage8.Controls.Add(Me.UseOfStiffeners_yyCheckBox)
        Me.TabPage8.Controls.Add(Me.GroupBox6)
        Me.TabPage8.Location = New System.Drawing.Point(4, 49)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(352, 881)
        Me.TabPage8.TabIndex = 6
        Me.TabPage8.Text = "Stiffeners"
        '
        'UseOfStiffeners_zzCheckBox
        '
        Me.UseOfStiffeners_zzCheckBox.Location = New System.Drawing.Point(24, 64)
        Me.UseOfStiffeners_zzCheckBox.Name = "UseOfStiffeners_zzCheckBox"
        Me.UseOfStiffeners_zzCheckBox.Size = New System.Drawing.Size(192, 32)
        Me.UseOfStiffeners_zzCheckBox.TabIndex = 21
        Me.UseOfStiffeners_zzCheckBox.Text = "Use of stiffeners in minor direction"
        '
        'UseOfStiffeners_yyCheckBox
        '
        Me.UseOfStiffeners_yyCheckBox.Location = New System.Drawing.Point(24, 24)
        Me.UseOfStiffeners_yyCheckBox.Name = "UseOfStiffeners_yyCheckBox"
        Me.UseOfStiffeners_yyCheckBox.Size = New System.Drawing.Size(192, 32)
        Me.UseOfStiffeners_yyCheckBox.TabIndex = 20
        Me.UseOfStiffeners_yyCheckBox.Text = "Use of stiffeners in major direction"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.hstTextBox)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.tstTextBox)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.ast_flangeTextBox)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.ast_plateTextBox)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.StiffenersSteelQualityComboBox)
        Me.GroupBox6.Location = New System.Drawing.Point(32, 120)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(272, 280)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(224, 88)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(28, 12)
        Me.Label49.TabIndex = 25
        Me.Label49.Text = "mm"
        '
        'hstTextBox
        '
        Me.hstTextBox.Location = New System.Drawing.Point(168, 80)
        Me.hstTextBox.Name = "hstTextBox"
        Me.hstTextBox.Size = New System.Drawing.Size(48, 20)
        Me.hstTextBox.TabIndex = 24
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(224, 136)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(28, 12)
        Me.Label50.TabIndex = 28
        Me.Label50.Text = "mm"
        '
        'tstTextBox
        '
        Me.tstTextBox.Location = New System.Drawing.Point(168, 128)
        Me.tstTextBox.Name = "tstTextBox"
        Me.tstTextBox.Size = New System.Drawing.Size(48, 20)
        Me.tstTextBox.TabIndex = 27
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(16, 128)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(128, 23)
        Me.Label51.TabIndex = 26
        Me.Label51.Text = "Πάχος ελασμάτων"
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(224, 240)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(28, 12)
        Me.Label52.TabIndex = 34
        Me.Label52.Text = "mm"
        '
        'ast_flangeTextBox
        '
        Me.ast_flangeTextBox.Location = New System.Drawing.Point(168, 232)
        Me.ast_flangeTextBox.Name = "ast_flangeTextBox"
        Me.ast_flangeTextBox.Size = New System.Drawing.Size(48, 20)
        Me.ast_flangeTextBox.TabIndex = 33
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(16, 232)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(128, 32)
        Me.Label53.TabIndex = 32
        Me.Label53.Text = "Πάχος ελασμάτων"
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(224, 184)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(28, 12)
        Me.Label54.TabIndex = 31
        Me.Label54.Text = "mm"
        '
        'ast_plateTextBox
        '
        Me.ast_plateTextBox.Location = New System.Drawing.Point(168, 176)
        Me.ast_plateTextBox.Name = "ast_plateTextBox"
        Me.ast_plateTextBox.Size = New System.Drawing.Size(48, 20)
        Me.ast_plateTextBox.TabIndex = 30
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(16, 176)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(128, 32)
        Me.Label55.TabIndex = 29
        Me.Label55.Text = "Ύψος ελασμάτων"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(48, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(72, 32)
        Me.Label47.TabIndex = 21
        Me.Label47.Text = "Steel Quality:"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(16, 80)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(128, 23)
        Me.Label48.TabIndex = 23
        Me.Label48.Text = "Ύψος ελασμάτων"
        '
        'StiffenersSteelQualityComboBox
        '
        Me.StiffenersSteelQualityComboBox.ItemHeight = 13
        Me.StiffenersSteelQualityComboBox.Items.AddRange(New Object() {"S235", "S275", "S355", "S420", "S460"})
        Me.StiffenersSteelQualityComboBox.Location = New System.Drawing.Point(168, 24)
        Me.StiffenersSteelQualityComboBox.Name = "StiffenersSteelQualityComboBox"
        Me.StiffenersSteelQualityComboBox.Size = New System.Drawing.Size(56, 21)
        Me.StiffenersSteelQualityComboBox.TabIndex = 22
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label23)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.aflTextBox)
        Me.TabPage5.Controls.Add(Me.awTextBox)
        Me.TabPage5.Controls.Add(Me.PictureBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(352, 881)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Welds"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(234, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 23)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "mm"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(174, 77)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 23)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "mm"
        '
        'aflTextBox
        '
        Me.aflTextBox.Location = New System.Drawing.Point(197, 28)
        Me.aflTextBox.Name = "aflTextBox"
        Me.aflTextBox.Size = New System.Drawing.Size(32, 20)
        Me.aflTextBox.TabIndex = 2
        '
        'awTextBox
        '
        Me.awTextBox.Location = New System.Drawing.Point(142, 69)
        Me.awTextBox.Name = "awTextBox"
        Me.awTextBox.Size = New System.Drawing.Size(32, 20)
        Me.awTextBox.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(312, 272)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox15)
        Me.TabPage3.Controls.Add(Me.CalcLbCheckBox)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.BoltsControl1)
        Me.TabPage3.Controls.Add(Me.HighBondSteelCheckBox)
        Me.TabPage3.Controls.Add(Me.GroupBox13)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(352, 881)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Bolts"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label103)
        Me.GroupBox15.Controls.Add(Me.Label104)
        Me.GroupBox15.Controls.Add(Me.LbTextBox)
        Me.GroupBox15.Enabled = False
        Me.GroupBox15.Location = New System.Drawing.Point(32, 356)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(280, 62)
        Me.GroupBox15.TabIndex = 36
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "GroupBox15"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(44, 28)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(91, 13)
        Me.Label103.TabIndex = 29
        Me.Label103.Text = "Anchorage length"
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(213, 29)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(24, 16)
        Me.Label104.TabIndex = 35
        Me.Label104.Text = "mm"
        '
        'LbTextBox
        '
        Me.LbTextBox.Location = New System.Drawing.Point(154, 25)
        Me.LbTextBox.Name = "LbTextBox"
        Me.LbTextBox.Size = New System.Drawing.Size(53, 20)
        Me.LbTextBox.TabIndex = 34
        '
        'CalcLbCheckBox
        '
        Me.CalcLbCheckBox.AutoSize = True
        Me.CalcLbCheckBox.Location = New System.Drawing.Point(32, 330)
        Me.CalcLbCheckBox.Name = "CalcLbCheckBox"
        Me.CalcLbCheckBox.Size = New System.Drawing.Size(189, 17)
        Me.CalcLbCheckBox.TabIndex = 28
        Me.CalcLbCheckBox.Text = "Υπολογισμός μήκους αγκύρωσης"
        Me.CalcLbCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.PictureBox4)
        Me.GroupBox8.Controls.Add(Me.Label61)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.Label39)
        Me.GroupBox8.Controls.Add(Me.SquarePlateSteelQualityComboBox)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.CircPlateSteelQualityCombobox)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.tSquarePlateAnchorageTextBox)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.AnchorageΤype4)
        Me.GroupBox8.Controls.Add(Me.ASquarePlateAnchorageTextBox)
        Me.GroupBox8.Controls.Add(Me.AnchorageΤype0)
        Me.GroupBox8.Controls.Add(Me.tcircplateanchoragetextbox)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.DNutAnchorageTextBox)
        Me.GroupBox8.Controls.Add(Me.AnchorageΤype3)
        Me.GroupBox8.Controls.Add(Me.AnchorageΤype2)
        Me.GroupBox8.Controls.Add(Me.AnchorageΤype1)
        Me.GroupBox8.Controls.Add(Me.DcircplateAnchorageTextbox)
        Me.GroupBox8.Controls.Add(Me.Label43)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(304, 296)
        Me.GroupBox8.TabIndex = 26
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Anchorage type"
        '
        'PictureBox4
        '
        Me.PictureBox4.ErrorImage = Nothing
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.InitialImage = Nothing
        Me.PictureBox4.Location = New System.Drawing.Point(242, 10)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(56, 96)
        Me.PictureBox4.TabIndex = 46
        Me.PictureBox4.TabStop = False
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(128, 104)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(24, 24)
        Me.Label61.TabIndex = 45
        Me.Label61.Text = "d="
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(144, 232)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(24, 24)
        Me.Label44.TabIndex = 44
        Me.Label44.Text = "a="
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(128, 152)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(24, 24)
        Me.Label41.TabIndex = 43
        Me.Label41.Text = "d="
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(24, 264)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120, 24)
        Me.Label39.TabIndex = 42
        Me.Label39.Text = "Steel quality"
        '
        'SquarePlateSteelQualityComboBox
        '
        Me.SquarePlateSteelQualityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SquarePlateSteelQualityComboBox.Enabled = False
        Me.SquarePlateSteelQualityComboBox.ItemHeight = 13
        Me.SquarePlateSteelQualityComboBox.Items.AddRange(New Object() {"S235", "S275", "S355", "S420", "S460"})
        Me.SquarePlateSteelQualityComboBox.Location = New System.Drawing.Point(152, 264)
        Me.SquarePlateSteelQualityComboBox.Name = "SquarePlateSteelQualityComboBox"
        Me.SquarePlateSteelQualityComboBox.Size = New System.Drawing.Size(56, 21)
        Me.SquarePlateSteelQualityComboBox.TabIndex = 41
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(32, 184)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(120, 24)
        Me.Label36.TabIndex = 40
        Me.Label36.Text = "Steel quality"
        '
        'CircPlateSteelQualityCombobox
        '
        Me.CircPlateSteelQualityCombobox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CircPlateSteelQualityCombobox.Enabled = False
        Me.CircPlateSteelQualityCombobox.ItemHeight = 13
        Me.CircPlateSteelQualityCombobox.Items.AddRange(New Object() {"S235", "S275", "S355", "S420", "S460"})
        Me.CircPlateSteelQualityCombobox.Location = New System.Drawing.Point(160, 184)
        Me.CircPlateSteelQualityCombobox.Name = "CircPlateSteelQualityCombobox"
        Me.CircPlateSteelQualityCombobox.Size = New System.Drawing.Size(56, 21)
        Me.CircPlateSteelQualityCombobox.TabIndex = 39
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(264, 160)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 23)
        Me.Label37.TabIndex = 37
        Me.Label37.Text = "mm"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(184, 160)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 16)
        Me.Label38.TabIndex = 36
        Me.Label38.Text = "mm"
        '
        'tSquarePlateAnchorageTextBox
        '
        Me.tSquarePlateAnchorageTextBox.Enabled = False
        Me.tSquarePlateAnchorageTextBox.Location = New System.Drawing.Point(240, 232)
        Me.tSquarePlateAnchorageTextBox.Name = "tSquarePlateAnchorageTextBox"
        Me.tSquarePlateAnchorageTextBox.Size = New System.Drawing.Size(32, 20)
        Me.tSquarePlateAnchorageTextBox.TabIndex = 33
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(216, 232)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(24, 16)
        Me.Label40.TabIndex = 32
        Me.Label40.Text = "t ="
        '
        'AnchorageΤype4
        '
        Me.AnchorageΤype4.Location = New System.Drawing.Point(8, 216)
        Me.AnchorageΤype4.Name = "AnchorageΤype4"
        Me.AnchorageΤype4.Size = New System.Drawing.Size(136, 40)
        Me.AnchorageΤype4.TabIndex = 30
        Me.AnchorageΤype4.Text = "με τετραγωνική πλάκα συγκράτησης        Α ="
        '
        'ASquarePlateAnchorageTextBox
        '
        Me.ASquarePlateAnchorageTextBox.Enabled = False
        Me.ASquarePlateAnchorageTextBox.Location = New System.Drawing.Point(168, 232)
        Me.ASquarePlateAnchorageTextBox.Name = "ASquarePlateAnchorageTextBox"
        Me.ASquarePlateAnchorageTextBox.Size = New System.Drawing.Size(24, 20)
        Me.ASquarePlateAnchorageTextBox.TabIndex = 31
        '
        'AnchorageΤype0
        '
        Me.AnchorageΤype0.Checked = True
        Me.AnchorageΤype0.Location = New System.Drawing.Point(8, 24)
        Me.AnchorageΤype0.Name = "AnchorageΤype0"
        Me.AnchorageΤype0.Size = New System.Drawing.Size(96, 24)
        Me.AnchorageΤype0.TabIndex = 29
        Me.AnchorageΤype0.TabStop = True
        Me.AnchorageΤype0.Text = "ευθύγραμμη"
        '
        'tcircplateanchoragetextbox
        '
        Me.tcircplateanchoragetextbox.Enabled = False
        Me.tcircplateanchoragetextbox.Location = New System.Drawing.Point(232, 152)
        Me.tcircplateanchoragetextbox.Name = "tcircplateanchoragetextbox"
        Me.tcircplateanchoragetextbox.Size = New System.Drawing.Size(32, 20)
        Me.tcircplateanchoragetextbox.TabIndex = 26
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(208, 152)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(24, 16)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "t ="
        '
        'DNutAnchorageTextBox
        '
        Me.DNutAnchorageTextBox.Enabled = False
        Me.DNutAnchorageTextBox.Location = New System.Drawing.Point(152, 104)
        Me.DNutAnchorageTextBox.Name = "DNutAnchorageTextBox"
        Me.DNutAnchorageTextBox.Size = New System.Drawing.Size(32, 20)
        Me.DNutAnchorageTextBox.TabIndex = 23
        Me.DNutAnchorageTextBox.TabStop = False
        '
        'AnchorageΤype3
        '
        Me.AnchorageΤype3.Location = New System.Drawing.Point(8, 136)
        Me.AnchorageΤype3.Name = "AnchorageΤype3"
        Me.AnchorageΤype3.Size = New System.Drawing.Size(120, 40)
        Me.AnchorageΤype3.TabIndex = 22
        Me.AnchorageΤype3.Text = "με κυκλική πλάκα συγκράτησης D ="
        '
        'AnchorageΤype2
        '
        Me.AnchorageΤype2.Location = New System.Drawing.Point(8, 104)
        Me.AnchorageΤype2.Name = "AnchorageΤype2"
        Me.AnchorageΤype2.Size = New System.Drawing.Size(112, 24)
        Me.AnchorageΤype2.TabIndex = 21
        Me.AnchorageΤype2.Text = "με περικόχλιο D ="
        '
        'AnchorageΤype1
        '
        Me.AnchorageΤype1.Location = New System.Drawing.Point(8, 64)
        Me.AnchorageΤype1.Name = "AnchorageΤype1"
        Me.AnchorageΤype1.Size = New System.Drawing.Size(96, 24)
        Me.AnchorageΤype1.TabIndex = 20
        Me.AnchorageΤype1.Text = "με άγκιστρο"
        '
        'DcircplateAnchorageTextbox
        '
        Me.DcircplateAnchorageTextbox.Enabled = False
        Me.DcircplateAnchorageTextbox.Location = New System.Drawing.Point(152, 152)
        Me.DcircplateAnchorageTextbox.Name = "DcircplateAnchorageTextbox"
        Me.DcircplateAnchorageTextbox.Size = New System.Drawing.Size(32, 20)
        Me.DcircplateAnchorageTextbox.TabIndex = 24
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(184, 112)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(24, 16)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "mm"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(272, 240)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(24, 16)
        Me.Label45.TabIndex = 13
        Me.Label45.Text = "mm"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(192, 240)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(24, 16)
        Me.Label46.TabIndex = 14
        Me.Label46.Text = "mm"
        '
        'BoltsControl1
        '
        Me.BoltsControl1.Location = New System.Drawing.Point(32, 562)
        Me.BoltsControl1.Name = "BoltsControl1"
        Me.BoltsControl1.Size = New System.Drawing.Size(280, 184)
        Me.BoltsControl1.TabIndex = 0
        '
        'HighBondSteelCheckBox
        '
        Me.HighBondSteelCheckBox.Location = New System.Drawing.Point(33, 425)
        Me.HighBondSteelCheckBox.Name = "HighBondSteelCheckBox"
        Me.HighBondSteelCheckBox.Size = New System.Drawing.Size(176, 24)
        Me.HighBondSteelCheckBox.TabIndex = 1
        Me.HighBondSteelCheckBox.Text = "Αγκύρια υψηλής συνάφειας"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.RadioButton1)
        Me.GroupBox13.Controls.Add(Me.RadioButton2)
        Me.GroupBox13.Location = New System.Drawing.Point(32, 456)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(280, 104)
        Me.GroupBox13.TabIndex = 27
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "GroupBox13"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(24, 24)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(232, 32)
        Me.RadioButton1.TabIndex = 27
        Me.RadioButton1.Text = "RadioButton1"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(24, 64)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(224, 32)
        Me.RadioButton2.TabIndex = 28
        Me.RadioButton2.Text = "Anchorage force from critical failure mechanism"
        '
        'Ground
        '
        Me.Ground.Controls.Add(Me.Label83)
        Me.Ground.Controls.Add(Me.Label82)
        Me.Ground.Controls.Add(Me.Label81)
        Me.Ground.Controls.Add(Me.Label80)
        Me.Ground.Controls.Add(Me.Label79)
        Me.Ground.Controls.Add(Me.Label78)
        Me.Ground.Controls.Add(Me.Label17)
        Me.Ground.Controls.Add(Me.Label11)
        Me.Ground.Controls.Add(Me.Label9)
        Me.Ground.Controls.Add(Me.Label6)
        Me.Ground.Controls.Add(Me.GeotextileSoilFrictionAngleTextBox)
        Me.Ground.Controls.Add(Me.SoilCohesionTextBox)
        Me.Ground.Controls.Add(Me.FrictionAngleTextBox)
        Me.Ground.Controls.Add(Me.SoilShearCapacityTextBox)
        Me.Ground.Controls.Add(Me.AllowableStressTextBox)
        Me.Ground.Controls.Add(Me.SoilDensityTextBox)
        Me.Ground.Controls.Add(Me.CohessiveParamsGB)
        Me.Ground.Controls.Add(Me.GroupBox10)
        Me.Ground.Controls.Add(Me.GroupBox11)
        Me.Ground.Controls.Add(Me.GroupBox12)
        Me.Ground.Controls.Add(Me.IPREC_checkbox)
        Me.Ground.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Ground.Location = New System.Drawing.Point(4, 49)
        Me.Ground.Name = "Ground"
        Me.Ground.Size = New System.Drawing.Size(352, 881)
        Me.Ground.TabIndex = 7
        Me.Ground.Text = "Ground"
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(288, 512)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(48, 16)
        Me.Label83.TabIndex = 38
        Me.Label83.Text = "kN/m2"
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(288, 448)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(48, 16)
        Me.Label82.TabIndex = 37
        Me.Label82.Text = "kN/m2"
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(288, 416)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(48, 16)
        Me.Label81.TabIndex = 36
        Me.Label81.Text = "kN/m2"
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(288, 384)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(48, 16)
        Me.Label80.TabIndex = 35
        Me.Label80.Text = "kN/m3"
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(16, 536)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(208, 23)
        Me.Label79.TabIndex = 34
        Me.Label79.Text = "Geotextile soil friction angle"
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(16, 504)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(208, 23)
        Me.Label78.TabIndex = 33
        Me.Label78.Text = "Soil cohesion"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(16, 472)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(208, 23)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Friction angle"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 440)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(208, 23)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Soil shear capacity"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 408)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(208, 23)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Allowable stress"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 376)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(208, 23)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Soil density"
        '
        'GeotextileSoilFrictionAngleTextBox
        '
        Me.GeotextileSoilFrictionAngleTextBox.Location = New System.Drawing.Point(240, 536)
        Me.GeotextileSoilFrictionAngleTextBox.Name = "GeotextileSoilFrictionAngleTextBox"
        Me.GeotextileSoilFrictionAngleTextBox.Size = New System.Drawing.Size(40, 20)
        Me.GeotextileSoilFrictionAngleTextBox.TabIndex = 28
        '
        'SoilCohesionTextBox
        '
        Me.SoilCohesionTextBox.Location = New System.Drawing.Point(240, 504)
        Me.SoilCohesionTextBox.Name = "SoilCohesionTextBox"
        Me.SoilCohesionTextBox.Size = New System.Drawing.Size(40, 20)
        Me.SoilCohesionTextBox.TabIndex = 27
        '
        'FrictionAngleTextBox
        '
        Me.FrictionAngleTextBox.Location = New System.Drawing.Point(240, 472)
        Me.FrictionAngleTextBox.Name = "FrictionAngleTextBox"
        Me.FrictionAngleTextBox.Size = New System.Drawing.Size(40, 20)
        Me.FrictionAngleTextBox.TabIndex = 26
        '
        'SoilShearCapacityTextBox
        '
        Me.SoilShearCapacityTextBox.Location = New System.Drawing.Point(240, 440)
        Me.SoilShearCapacityTextBox.Name = "SoilShearCapacityTextBox"
        Me.SoilShearCapacityTextBox.Size = New System.Drawing.Size(40, 20)
        Me.SoilShearCapacityTextBox.TabIndex = 25
        '
        'AllowableStressTextBox
        '
        Me.AllowableStressTextBox.Location = New System.Drawing.Point(240, 408)
        Me.AllowableStressTextBox.Name = "AllowableStressTextBox"
        Me.AllowableStressTextBox.Size = New System.Drawing.Size(40, 20)
        Me.AllowableStressTextBox.TabIndex = 24
        '
        'SoilDensityTextBox
        '
        Me.SoilDensityTextBox.Location = New System.Drawing.Point(240, 376)
        Me.SoilDensityTextBox.Name = "SoilDensityTextBox"
        Me.SoilDensityTextBox.Size = New System.Drawing.Size(40, 20)
        Me.SoilDensityTextBox.TabIndex = 23
        '
        'CohessiveParamsGB
        '
        Me.CohessiveParamsGB.Controls.Add(Me.IGSEN_checkbox)
        Me.CohessiveParamsGB.Controls.Add(Me.IDGM_checkbox)
        Me.CohessiveParamsGB.Location = New System.Drawing.Point(8, 208)
        Me.CohessiveParamsGB.Name = "CohessiveParamsGB"
        Me.CohessiveParamsGB.Size = New System.Drawing.Size(328, 120)
        Me.CohessiveParamsGB.TabIndex = 22
        Me.CohessiveParamsGB.TabStop = False
        Me.CohessiveParamsGB.Text = "Παράμετροι Κοκκώδους Εδάφους"
        '
        'IGSEN_checkbox
        '
        Me.IGSEN_checkbox.Location = New System.Drawing.Point(24, 32)
        Me.IGSEN_checkbox.Name = "IGSEN_checkbox"
        Me.IGSEN_checkbox.Size = New System.Drawing.Size(256, 32)
        Me.IGSEN_checkbox.TabIndex = 19
        Me.IGSEN_checkbox.Text = "Ευπάθειαα εδάφους"
        '
        'IDGM_checkbox
        '
        Me.IDGM_checkbox.Location = New System.Drawing.Point(24, 72)
        Me.IDGM_checkbox.Name = "IDGM_checkbox"
        Me.IDGM_checkbox.Size = New System.Drawing.Size(256, 32)
        Me.IDGM_checkbox.TabIndex = 21
        Me.IDGM_checkbox.Text = "Γωνία τριβής μεμβράνης-γεωυφάσματος"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.IFAXC0)
        Me.GroupBox10.Controls.Add(Me.IFAXC1)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(104, 88)
        Me.GroupBox10.TabIndex = 12
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Υπολογισμός"
        '
        'IFAXC0
        '
        Me.IFAXC0.Location = New System.Drawing.Point(8, 16)
        Me.IFAXC0.Name = "IFAXC0"
        Me.IFAXC0.Size = New System.Drawing.Size(88, 32)
        Me.IFAXC0.TabIndex = 20
        Me.IFAXC0.Text = "βάση προϋπ. εμπειρίας"
        '
        'IFAXC1
        '
        Me.IFAXC1.Location = New System.Drawing.Point(8, 48)
        Me.IFAXC1.Name = "IFAXC1"
        Me.IFAXC1.Size = New System.Drawing.Size(88, 32)
        Me.IFAXC1.TabIndex = 21
        Me.IFAXC1.Text = "ακριβής μέθοδος"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.IGNAT0)
        Me.GroupBox11.Controls.Add(Me.IGNAT1)
        Me.GroupBox11.Location = New System.Drawing.Point(136, 16)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(88, 88)
        Me.GroupBox11.TabIndex = 13
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Έδαφος"
        '
        'IGNAT0
        '
        Me.IGNAT0.Location = New System.Drawing.Point(8, 24)
        Me.IGNAT0.Name = "IGNAT0"
        Me.IGNAT0.Size = New System.Drawing.Size(64, 16)
        Me.IGNAT0.TabIndex = 20
        Me.IGNAT0.Text = "αργιλικό"
        '
        'IGNAT1
        '
        Me.IGNAT1.Location = New System.Drawing.Point(8, 56)
        Me.IGNAT1.Name = "IGNAT1"
        Me.IGNAT1.Size = New System.Drawing.Size(72, 16)
        Me.IGNAT1.TabIndex = 21
        Me.IGNAT1.Text = "κοκκώδες"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ICSP0)
        Me.GroupBox12.Controls.Add(Me.ICSP1)
        Me.GroupBox12.Controls.Add(Me.ICSP2)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(328, 88)
        Me.GroupBox12.TabIndex = 14
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Ανάλυση"
        '
        'ICSP0
        '
        Me.ICSP0.Location = New System.Drawing.Point(128, 24)
        Me.ICSP0.Name = "ICSP0"
        Me.ICSP0.Size = New System.Drawing.Size(152, 24)
        Me.ICSP0.TabIndex = 23
        Me.ICSP0.Text = "χωρίς υπερπιέσεις πόρων"
        '
        'ICSP1
        '
        Me.ICSP1.Location = New System.Drawing.Point(8, 24)
        Me.ICSP1.Name = "ICSP1"
        Me.ICSP1.Size = New System.Drawing.Size(72, 16)
        Me.ICSP1.TabIndex = 21
        Me.ICSP1.Text = "Z.I"
        '
        'ICSP2
        '
        Me.ICSP2.Location = New System.Drawing.Point(8, 56)
        Me.ICSP2.Name = "ICSP2"
        Me.ICSP2.Size = New System.Drawing.Size(72, 16)
        Me.ICSP2.TabIndex = 22
        Me.ICSP2.Text = "Z.II - III"
        '
        'IPREC_checkbox
        '
        Me.IPREC_checkbox.Location = New System.Drawing.Point(16, 336)
        Me.IPREC_checkbox.Name = "IPREC_checkbox"
        Me.IPREC_checkbox.Size = New System.Drawing.Size(256, 32)
        Me.IPREC_checkbox.TabIndex = 20
        Me.IPREC_checkbox.Text = "Προκατασκευσμένο πέδιλο"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(451, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(112, 160)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Actions"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(8, 67)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 42)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Design footing"
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(8, 120)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 32)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Predesign"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 24)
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
        Me.TabControl2.Location = New System.Drawing.Point(643, 3)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(24, 160)
        Me.TabControl2.TabIndex = 24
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
        Me.LoadCasesGrid1.Location = New System.Drawing.Point(30, 7)
        Me.LoadCasesGrid1.Name = "LoadCasesGrid1"
        Me.LoadCasesGrid1.Size = New System.Drawing.Size(408, 160)
        Me.LoadCasesGrid1.TabIndex = 25
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button6.Location = New System.Drawing.Point(640, 8)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 23)
        Me.Button6.TabIndex = 26
        Me.Button6.Text = "Button6"
        Me.Button6.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1, Me.MenuItem10, Me.MenuItem14, Me.MenuItem8})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1234, 24)
        Me.MainMenu1.TabIndex = 27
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
        Me.MenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem11, Me.MenuItem19, Me.MenuItem12})
        Me.MenuItem10.Name = "MenuItem10"
        Me.MenuItem10.Size = New System.Drawing.Size(81, 20)
        Me.MenuItem10.Text = "Connection"
        '
        'MenuItem11
        '
        Me.MenuItem11.Name = "MenuItem11"
        Me.MenuItem11.Size = New System.Drawing.Size(178, 22)
        Me.MenuItem11.Text = "Calculate"
        '
        'MenuItem19
        '
        Me.MenuItem19.Name = "MenuItem19"
        Me.MenuItem19.Size = New System.Drawing.Size(178, 22)
        Me.MenuItem19.Text = "Interaction diagram"
        '
        'MenuItem12
        '
        Me.MenuItem12.Name = "MenuItem12"
        Me.MenuItem12.Size = New System.Drawing.Size(178, 22)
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
        Me.toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFile, Me.SaveFile, Me._DXF, Me.InteractionDiagram, Me.ShowResults, Me.Label1, Me.ProjectTextBox, Me.Label2, Me.ConnectionTextBox})
        Me.toolbar1.Location = New System.Drawing.Point(0, 24)
        Me.toolbar1.Name = "toolbar1"
        Me.toolbar1.Size = New System.Drawing.Size(1234, 25)
        Me.toolbar1.TabIndex = 28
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
        'InteractionDiagram
        '
        Me.InteractionDiagram.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.InteractionDiagram.Image = CType(resources.GetObject("InteractionDiagram.Image"), System.Drawing.Image)
        Me.InteractionDiagram.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InteractionDiagram.Name = "InteractionDiagram"
        Me.InteractionDiagram.Size = New System.Drawing.Size(23, 22)
        Me.InteractionDiagram.Tag = "InteractionDiagram"
        Me.InteractionDiagram.Text = "ToolStripButton1"
        Me.InteractionDiagram.ToolTipText = "Show interaction diagram"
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1234, 953)
        Me.SplitContainer1.SplitterDistance = 383
        Me.SplitContainer1.TabIndex = 29
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1234, 1002)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.toolbar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Button6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.Ground.ResumeLayout(False)
        Me.Ground.PerformLayout()
        Me.CohessiveParamsGB.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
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
