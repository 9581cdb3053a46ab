Imports System.Reflection
Imports ColumnBase
Imports UILibrary

''' <summary>
''' 005_ColumnBase through its Form1 (never shown: its Load shows the 3D view, whose loop never
''' ends). Handlers are private, so a click is the handler called by name.
''' </summary>
Public Class ColumnBaseTests

    Private Shared Sub Click(ByVal f As Form1, ByVal handler As String)
        Run(f, handler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Under Mono a control's data binding pushes its text to the data only once the control has a
    ''' handle; showing the form would do it, but Form1's Load also shows the 3D view.
    ''' </summary>
    Private Shared Sub CreateHandles(ByVal c As Control)
        Dim h As IntPtr = c.Handle
        For Each child As Control In c.Controls
            CreateHandles(child)
        Next
    End Sub

    ''' <summary>
    ''' The program's start: an HE300B column (h = b = 300) on the default 500 x 300 x 20 plate,
    ''' centred on a 1000 x 1000 footing, with the given load cases (ID, N, Vy, Vz, My, Mz; compression
    ''' positive).
    ''' </summary>
    Private Shared Function NewForm(ByVal ParamArray cases() As LoadCase_biaxial) As Form1
        Dim f As New Form1
        CreateHandles(f)
        Run(f, "SwitchToEnglish")
        f.Connection.Data.Column.isI = False
        f.Connection.Data.Column.isH = True
        f.Connection.Data.Column.SectionName = "HE300B"
        f.Connection.LoadCases = New ArrayList(cases)
        Run(f, "LoadData")
        Return f
    End Function

    <Fact>
    Public Sub CalculateBiaxialListsFailingCasesAndShowsResults()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, 5, 5, 20, 10), New LoadCase_biaxial("lc2", 300, 5, 5, 2000, 1000))
        f.hfTextBox.Text = "1500"
        Click(f, "hfTextBox_LostFocus")
        f.ast_flangeTextBox.Text = "10"
        Click(f, "ast_flangeTextBox_LostFocus")
        f.ExecuteCommand("Calculate")
        Assert.Equal(New Object() {"lc2"}, f.FailComboBox.Items.Cast(Of Object).ToArray())
        Assert.Equal("lc2", f.SelectedLoadCaseLabel.Text)
        ' Column weld design strength, EN 1993-1-8 4.5.3.3: fu / (sqrt(3) bw gM2) = 360 / (1.732 x 0.8 x 1.25)
        ' = 207.8 N/mm2, shown as 20.785 kN/cm2.
        Assert.Equal(20.785, CDbl(f.TextBox15.Text), 2)
        Click(f, "Button4_Click")
        Assert.Equal("lc1", f.SelectedLoadCaseLabel.Text)
    End Sub

    <Fact>
    Public Sub InteractionDiagramShowsEveryCaseCurve()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, 5, 5, 20, 10), New LoadCase_biaxial("lc2", 500, 0, 0, 40, 30))
        f.ExecuteCommand("Calculate")
        f.ExecuteCommand("InteractionDiagram")
        Dim d As FunctionPlotting.Form1 = Application.OpenForms.OfType(Of FunctionPlotting.Form1)().Single()
        Try
            Assert.Equal(2, d.PointsToPlot.Count)
            For Each p As EvlaVo.InteractionDiagramValues In d.PointsToPlot
                Assert.NotEmpty(p.points1)
                Assert.NotEmpty(p.points2)
            Next
            ' Each design point is the case's own |N|, |My|, |Mz|.
            Dim second As EvlaVo.InteractionDiagramValues = d.PointsToPlot(1)
            Assert.Equal(New Double() {500, 40, 30}, New Double() {second.N, second.My, second.Mz})
            Assert.NotEmpty(d.Curve1)
        Finally
            d.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DesignFootingSizesTheFootingFromTheLoads()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 600, 0, 0, 0, 0))
        f.AllowableStressTextBox.Text = "150"
        Click(f, "AllowableStressTextBox_LostFocus")
        Click(f, "Button5_Click_1")
        ' Rigid pad with equal overhang t round the 0.5 x 0.3 plate, h = max(0.30, (overhang past the
        ' 0.3 column) / 2), 25 kN/m3: t = 0.85 gives 2.2 x 2.0 x 0.475, 600 / 4.4 + 25 x 0.475 = 148.2
        ' <= 150, while t = 0.825 gives 143.1 + 11.6 = 154.7 > 150.
        Assert.Equal(New Double() {2200, 2000, 500}, New Double() {f.Connection.Data.af, f.Connection.Data.bf, f.Connection.Data.hf})
        Assert.Equal("2200", f.afTextBox.Text)
        ' Centred: (2200 - 500) / 2 and (2000 - 300) / 2.
        Assert.Equal(New Double() {850, 850}, New Double() {f.Connection.Data.ar, f.Connection.Data.br})

        ' 180 kN: t = 0.35 gives 1.2 x 1.0 x 0.30, (180 + 9) / 1.2 = 157.5 > 150, while t = 0.375 gives
        ' 1.25 x 1.05 x 0.30, (180 + 9.84) / 1.3125 = 144.6 <= 150. Each size is stored as the next 100
        ' up, never below what the solver needs (to the nearest 100 it was 1200 x 1000).
        Dim g As Form1 = NewForm(New LoadCase_biaxial("lc1", 180, 0, 0, 0, 0))
        g.AllowableStressTextBox.Text = "150"
        Click(g, "AllowableStressTextBox_LostFocus")
        Click(g, "Button5_Click_1")
        Assert.Equal(New Double() {1300, 1100, 300}, New Double() {g.Connection.Data.af, g.Connection.Data.bf, g.Connection.Data.hf})
    End Sub

    <Fact>
    Public Sub AnchorageTypesSwitchTheirInputsAndPicture()
        Dim f As Form1 = NewForm()
        Dim before As Image = f.PictureBox4.Image
        f.AnchorageΤype3.Checked = True
        Assert.True(f.Connection.Data.CircPlateAnchorage)
        Assert.False(f.Connection.Data.LinearAnchorage)
        Assert.True(f.DcircplateAnchorageTextbox.Enabled And f.CircPlateSteelQualityCombobox.Enabled)
        Assert.False(f.DNutAnchorageTextBox.Enabled Or f.ASquarePlateAnchorageTextBox.Enabled)
        Assert.NotSame(before, f.PictureBox4.Image)
        f.AnchorageΤype2.Checked = True
        Assert.True(f.Connection.Data.NutAnchorage And f.DNutAnchorageTextBox.Enabled)
        Assert.False(f.Connection.Data.CircPlateAnchorage Or f.DcircplateAnchorageTextbox.Enabled)
    End Sub

    Private Shared Sub SetPlate(ByVal f As Form1, ByVal name As String, ByVal value As String)
        f.BaseplateBolts1.Controls.Find(name & "TextBox", True)(0).Text = value
    End Sub

    <Fact>
    Public Sub ShearAlongYBearsOnEveryAnchor()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, -100, 0, 0, 0), New LoadCase_biaxial("lc2", 300, -100, -10, 0, 0))
        SetPlate(f, "e2below", "5")
        SetPlate(f, "e2tonosbeside", "5")
        f.ExecuteCommand("Calculate")
        Dim o As EvlaVo.ColumnBasePlateOutputs = f.Connection.Outputs(0)
        ' Table 3.4 as the code takes it (d0 for d): Fb = k1 ab fu d0 t / gM2 = 0.36 x 22 x 20 / 1.25 k1 ab
        ' = 126.72 k1 ab. Vy < 0: in the rows above and below, the -y end anchor has ab = e1'/3d0 = 40/66,
        ' the other (220/66 - 1/4 > 1) ab = 1, k1 = min(2.8 x 40/22 - 1.7, 2.5) = 2.5: 2 x 2.5 x 126.72 x
        ' (1 + 40/66) = 1017.6. Web pairs, ab = 40/66 and 1: first row a = e2'up + tf + e2beside = 60 + 19 + 30,
        ' k1 = 2.5: 2.5 x 126.72 x (1 + 40/66) = 508.8; last row a = e2below + tf + e2'beside = 5 + 19 + 5 = 29,
        ' k1 = 2.8 x 29/22 - 1.7 = 1.9909: 405.19. Sum 1931.59 kN; ratio 100 / 1931.59.
        Assert.Equal(1931.59, o.BearingStrength_yy, 2)
        Assert.Equal(0.051771, o.Bearing_yyCapacity, 6)
        ' lc2: pry-out takes the larger |V|, Vy's 100 (not Vz's 10), over its strength. Edge under Vy,
        ' c1 = e2up + ar = 290, c2 = e1' + 1000 - 350 - 300 = 390, h = 1.5 c1 = 435 (hf 500), Lb 1378.75 (the
        ' bolt's fyb As over pi d fbd): 0.45 sqrt(20) (1378.75 / 20)^0.2 sqrt(25) 290^1.5 x (435 + 420 + 390)
        ' 435 / (4.5 x 290^2) x (0.7 + 0.3 x 390 / 435) = 160.67 kN (psi 0.9 and h 1.5 x 390 gave 168.35).
        o = f.Connection.Outputs(1)
        Assert.Equal(100 / o.PryoutStrength, o.PryoutCapacity, 6)
        Assert.Equal(160.67, o.EdgeStrengthVyy, 2)
    End Sub

    <Fact>
    Public Sub MirroredMomentsGiveMirroredRotations()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, 0, 0, 100, 0), New LoadCase_biaxial("lc2", 300, 0, 0, -100, 0),
                                 New LoadCase_biaxial("lc3", 300, 0, 0, 0, 100), New LoadCase_biaxial("lc4", 300, 0, 0, 0, -100))
        ' The anchors below mirror those above (e2below = e2'up = 60, e2'below = e2up = 40), and the base
        ' is symmetric about both column axes. EN 1993-1-8 Table 6.12 gives the same Sj, from 1/kt + 1/kc
        ' and e / (e + ek), whichever side is in tension, so each reversed moment reverses the rotation
        ' M / Sj, to the sweep's 1 mm step: lc2 (Sj's branch for e > zc) mirrors lc1, and lc4 (the sweep's
        ' segment where N rises past Ned) mirrors lc3.
        SetPlate(f, "e2below", "60")
        f.ExecuteCommand("Calculate")
        Dim o() As EvlaVo.ColumnBasePlateOutputs = f.Connection.Outputs.Cast(Of EvlaVo.ColumnBasePlateOutputs).ToArray()
        Assert.Equal(-1, o(1).Rotation_yy / o(0).Rotation_yy, 2)
        Assert.Equal(-1, o(3).Rotation_zz / o(2).Rotation_zz, 2)
    End Sub

    <Fact>
    Public Sub AnchorsBesideTheFlangesWithoutZStiffenersCarryNoTension()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, 0, 0, 100, 0), New LoadCase_biaxial("lc2", 300, 0, 0, -100, 0))
        ' A 400 wide plate, 50 on each side of the 300 flange: the anchors above and below, at 200 - 40
        ' = 160 from the axis, lie beside the flange, and without z-z stiffeners carry no tension and add
        ' no stiffness, the row above as the row below. The base stays symmetric (e2below = e2'up = 60),
        ' so, as in MirroredMomentsGiveMirroredRotations, the reversed moment reverses the rotation.
        SetPlate(f, "width", "400")
        SetPlate(f, "b_over", "50")
        SetPlate(f, "e2below", "60")
        f.UseOfStiffeners_zzCheckBox.Checked = False
        f.ExecuteCommand("Calculate")
        Dim o() As EvlaVo.ColumnBasePlateOutputs = f.Connection.Outputs.Cast(Of EvlaVo.ColumnBasePlateOutputs).ToArray()
        Assert.Equal(-1, o(1).Rotation_yy / o(0).Rotation_yy, 2)
    End Sub

    <Fact>
    Public Sub ARowOfOneAnchorPlacesItAtE1FromTheEdge()
        ' One anchor above and one below, each, as the drawing places it, e1 = 40 from the edge of the
        ' 300 wide plate: y = 150 - 40 = 110 (the spacing of a row of one was 220 / 0, and 0 x infinity
        ' gave no y).
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, 0, 0, 100, 0))
        SetPlate(f, "ColumnsUp", "1")
        SetPlate(f, "ColumnsBelow", "1")
        f.ExecuteCommand("Calculate")
        Dim b() As EvlaVo.Bolt = CType(Member(f.Connection, "Bolts"), ArrayList).Cast(Of EvlaVo.Bolt).ToArray()
        Assert.Equal(New Double() {110, 110}, New Double() {b(0).y, b(b.Length - 1).y})
    End Sub

    <Fact>
    Public Sub AnchorageChecksTakeTheirOwnCaseBoltForces()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, 0, 0, 100, 0), New LoadCase_biaxial("lc2", 5000, 0, 0, 0, 0))
        ' lc1 puts anchors in tension. lc2, 5000 kN of plain compression, is beyond the base's bearing,
        ' at most the whole 500 x 300 plate at fjd = 20.528 MPa (kj = 2.3094 on this 1000 x 1000 x 500
        ' C20/25 footing, as CentringPlacesThePlateMidFootingOnBothAxes works it): 3079.2 kN. No step of
        ' the sweep brackets it, and no anchor is in tension: sum Ft = 0, so cone and splitting N / NRk
        ' are 0 (lc1's forces gave 0.114 and 0.355).
        f.ExecuteCommand("Calculate")
        Dim o() As EvlaVo.ColumnBasePlateOutputs = f.Connection.Outputs.Cast(Of EvlaVo.ColumnBasePlateOutputs).ToArray()
        Assert.True(o(0).ConeCapacity > 0)
        Assert.Equal(0.0, o(1).ConeCapacity)
        Assert.Equal(0.0, o(1).SplittingCapacity)
    End Sub

    <Fact>
    Public Sub StiffenerWeldsTakeTheirOwnShareOfTheShear()
        ' EN 1993-1-8 4.5.3.2: sqrt(3 tau^2) against fu / (sqrt(3) bw gM2) = 0.36 / (1.732 x 0.8 x 1.25)
        ' = 0.20785 kN/mm2, so the ratio is 3 tau x 0.8 x 1.25 / 0.36 = 8.3333 tau. Shear only.
        ' Vz 100 is shared by weld area between the web welds, 2 (300 - 2 x 46) x 4 = 1664, and the y-y
        ' stiffener welds on the plate, 4 x 4 x 500 = 8000: tau = 100 x 8000 / 9664 / 8000 = 0.010348,
        ' ratio 0.086231 (the web welds' share gave 0.017936).
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 0, 0, 100, 0, 0), New LoadCase_biaxial("lc2", 0, 100, 0, 0, 0),
                                 New LoadCase_biaxial("lc3", 0, 0, 0, 0, 50))
        ' Vy 100 between the flange welds, 2 x 300 x 4 = 2400, and, on a 400 wide plate, the z-z
        ' stiffener welds on the plate, 4 x 4 x (400 - 300) = 1600: tau = 100 x 1600 / 4000 / 1600 =
        ' 0.025, ratio 0.208333 (the flange welds' share gave 0.3125).
        SetPlate(f, "width", "400")
        SetPlate(f, "b_over", "50")
        f.ExecuteCommand("Calculate")
        Dim o() As EvlaVo.ColumnBasePlateOutputs = f.Connection.Outputs.Cast(Of EvlaVo.ColumnBasePlateOutputs).ToArray()
        Assert.Equal(0.086231, o(0).WeldsBetweenPlateAndStiffenersy_Capacity, 6)
        Assert.Equal(0.208333, o(1).WeldsBetweenPlateAndStiffenersz_Capacity, 6)
        ' Mz alone: both welds of the z-z stiffeners take their share of it, Mz x 37.33e6 / I with the
        ' stiffeners' 2 (4 x 4 x 50^3 / 3 + 4 x 4 x 50 x 150^2) = 37.33e6 mm4, so their ratio is that of
        ' the moduli: on the plate 37.33e6 / (150 + 50) = 186667, to the column (2 x 100 x 4 welds with
        ' 300 x 4, axis k = 50) (8 (50^3 + 50^3) / 3 + 1200 x 50^2) / 50 = 73333, so 2.5455 (the y-y
        ' stiffeners' share, 4 x 4 x 500 x 150^2 = 180e6, gave 12.27).
        Assert.Equal(2.5455, o(2).WeldsBetweenStiffenerzzAndColumnCapacity / o(2).WeldsBetweenPlateAndStiffenersz_Capacity, 4)
    End Sub

    <Fact>
    Public Sub SaveAndOpenKeepTheDesign()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc7", 250, 1, 2, 3, 4))
        f.Connection.Data.af = 1700
        f.Connection.ConnectionName = "CB 1"
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "cb_test.ecb3j05")
        Run(f, "SaveModel", file)
        Dim g As Form1 = NewForm()
        Run(g, "OpenModel", file)
        Assert.Equal("1700", g.afTextBox.Text)
        Assert.Equal("CB 1", g.ConnectionTextBox.Text)
        Assert.Equal("lc7", CType(g.Connection.LoadCases(0), LoadCase_biaxial).ID)
        Assert.EndsWith("    " & file, g.Text)
    End Sub

    <Fact>
    Public Sub InputErrorSlidesTheErrorPanelInAndOut()
        Dim f As Form1 = NewForm()
        f.tgTextBox.Text = "80"
        f.tgTextBox.Modified = True
        Click(f, "tgTextBox_LostFocus")
        ' 80 > 0.2 x min(500, 300) = 60.
        Assert.Contains("Grout thickness > 0.2 of the smallest width of base plate", f.InputErrors1.Lines.Cast(Of String))
        For i As Integer = 1 To 10
            Click(f, "Timer1_Tick")
        Next
        Assert.Equal(340, f.TabControl2.Width)
        f.tgTextBox.Text = "30"
        f.tgTextBox.Modified = True
        Click(f, "tgTextBox_LostFocus")
        For i As Integer = 1 To 10
            Click(f, "Timer1_Tick")
        Next
        Assert.Equal(30, f.TabControl2.Width)
    End Sub

    <Fact>
    Public Sub LanguageSwitchesCaptions()
        Dim f As Form1 = NewForm()
        Run(f, "SwitchToGreek")
        Assert.Equal("Υπολογισμός", f.Button1.Text)
        Assert.True(f.MenuItem15.Checked)
        Run(f, "SwitchToEnglish")
        Assert.Equal("Calculate", f.Button1.Text)
        Assert.Equal("Column", f.TabPage2.Text)
        Assert.True(f.MenuItem16.Checked)
    End Sub

    <Fact>
    Public Sub DemoModeRecheckFixesTheLoadCases()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("mine", 1, 0, 0, 0, 0))
        Click(f, "Timer2_Tick")
        Assert.Equal(New String() {"lc1", "lc2"}, f.Connection.LoadCases.Cast(Of LoadCase_biaxial).Select(Function(c) c.ID).ToArray())
        Assert.False(f.LoadCasesGrid1.Enabled)
    End Sub

    <Fact>
    Public Sub DxfDrawsPlanAndElevation()
        Dim f As Form1 = NewForm()
        Dim dxf As New DXF.DXFExport
        Run(f, "DrawDXF", dxf)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "cb_test.dxf")
        dxf.SaveToFile(file)
        Dim text As String = IO.File.ReadAllText(file)
        ' Default anchors: 2 above, 2 x 2 beside, 2 below; each plan view has bolt and washer circles.
        Assert.True(System.Text.RegularExpressions.Regex.Matches(text, "\nCIRCLE\r?\n").Count >= 16)
        Assert.Contains("Plan", text)
        Assert.Contains("Elevation", text)
    End Sub

    <Fact>
    Public Sub CentringPlacesThePlateMidFootingOnBothAxes()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, 0, 0, 0, 0))
        f.afTextBox.Text = "1200"
        Click(f, "afTextBox_LostFocus")
        f.bfTextBox.Text = "1600"
        Click(f, "bfTextBox_LostFocus")
        ' ar along the plate height: (1200 - 500) / 2; br along its width: (1600 - 300) / 2.
        Assert.Equal(350, f.Connection.Data.ar)
        Assert.Equal(650, f.Connection.Data.br)

        ' The calculation reads them the same way. EN 1992-1-1 6.7 spread, as the code caps it: across
        ' the width 300 + 2 min(650, 1600 - 650 - 300) = 1600, capped at 300 + hf = 800; along the
        ' height 500 + 2 min(350, 1200 - 350 - 500) = 1200, capped at 500 + hf = 1000. kj = sqrt(800 x
        ' 1000 / (500 x 300)) = 2.3094 and fjd = 2/3 x 2.3094 x 20 / 1.5 = 20.528 MPa. A plate 80 thick
        ' spreads c = 80 sqrt(235 / (3 x 20.528)) = 156 beyond the stiffeners along the flange tips, so
        ' the whole 500 x 300 bears: N = 150000 x 20.528 = 3079.2 kN. (Read the other way round the
        ' spread was 400 x 1000: 2177.3 kN.)
        SetPlate(f, "thickness", "80")
        f.CalcLbCheckBox.Checked = False
        f.LbTextBox.Text = "300"
        f.LbTextBox.Modified = True
        Click(f, "LbTextBox_LostFocus")
        f.ExecuteCommand("Calculate")
        Assert.Equal(3079.2, CType(f.Connection.PointsToPlot(0), EvlaVo.InteractionDiagramValues).maxN, 1)
        ' Cone, Lb 300 (3 Lb = 900, 1.5 Lb = 450), no shear: edges min(e1' + 1600 - 650 - 300, 450) = 450
        ' and min(e2up + 350, 450) = 390, spacings 500 - 80 = 420 and 300 - 80 = 220, e12 40. 7.2 sqrt(25)
        ' (300 x 40 / 450)^1.5 x (450 + 420 + 450)(390 + 220 + 450) / (900 x 40 / 450)^2 x 1.4 / 2.16 =
        ' 702.47 kN. (Read the other way round both edges passed 450: 742.24 kN.)
        Assert.Equal(702.47, CType(f.Connection.Outputs(0), EvlaVo.ColumnBasePlateOutputs).ConeStrength, 2)
    End Sub

    <Fact>
    Public Sub GivenAnchorageLengthIsCheckedOnlyWhenNotCalculated()
        Dim f As Form1 = NewForm()
        f.Connection.Data.Lb = 5
        f.CalcLbCheckBox.Checked = False
        Assert.Contains("Invalid anchorage length", f.InputErrors1.Lines.Cast(Of String))
        Assert.True(f.GroupBox15.Enabled)
        f.CalcLbCheckBox.Checked = True
        Assert.DoesNotContain("Invalid anchorage length", f.InputErrors1.Lines.Cast(Of String))
        Assert.False(f.GroupBox15.Enabled)
    End Sub

    <Fact>
    Public Sub SaveWithNoModelAsksForAFileNameWhenStartedWithAnOutFolder()
        Dim f As Form1 = NewForm()
        ' Started as the launcher does, "file#outfolder", with a file that failed to open.
        SetField(f, "OutFolder", "out")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "cb_save.ecb3j05")
        IO.File.Delete(file)
        Using New DialogAnswerer(file, f.SaveFileDialog)
            f.ExecuteCommand("SaveFile")
        End Using
        Assert.True(IO.File.Exists(file))
        Assert.Equal(file, Member(f, "CurrentFile"))
    End Sub

    ''' <summary>
    ''' Table 3.4, Fb = 126.72 k1 ab as above, with e1 = 60 and e1' = 40. Vy negative: every row's -y end
    ''' anchor has ab = e1'/3d0 = 40/66, its other anchor ab = min((300 - 60 - 40)/66 - 1/4, fub/fu, 1) = 1;
    ''' web rows a = 60 + 19 + 30 and 25 + 19 + 30, all k1 = 2.5. Four rows of 2.5 x 126.72 x (40/66 + 1)
    ''' = 508.8: 2035.2 kN.
    ''' </summary>
    <Fact>
    Public Sub WebAnchorsBearByTheirOwnEdgeAndPitch()
        Dim f As Form1 = NewForm(New LoadCase_biaxial("lc1", 300, -100, 0, 0, 0))
        SetPlate(f, "e1", "60")
        f.ExecuteCommand("Calculate")
        Assert.Equal(2035.2, CType(f.Connection.Outputs(0), EvlaVo.ColumnBasePlateOutputs).BearingStrength_yy, 3)
    End Sub

End Class
