Imports System.IO
Imports System.Reflection
Imports EvlaVo
Imports UILibrary
Imports EndPlateBeamColumn

' End-plate beam-to-column program (008), driven through its Form1 as the program joins it. The form
' is never shown (its Load would show the 3D view); controls and private members are reached by
' reflection. Sections: HEB300 column, IPE300 beams, as in LibrariesTests; bolts M20 (d0 = 22).
Public Class EndPlateBeamColumnTests

    ''' <summary>A click as the user makes it; PerformClick needs a shown form.</summary>
    Shared Sub Click(f As Form1, name As String)
        ClickOn(Member(f, name))
    End Sub
    Shared Function Text(f As Form1, name As String) As String
        Return CType(Member(f, name), Control).Text
    End Function
    Shared Function Errors(f As Form1) As ArrayList
        Run(f, "GetInputErrors")
        Return CType(Member(f, "InputErrors1"), InputErrors).Lines
    End Function

    ''' <summary>
    ''' A joint as a user sets it up: sections and grades in the data, the left connection and the
    ''' haunches switched on or off with their check boxes. LC1 (M = 20 kNm) passes, LC2 (600 kNm)
    ''' fails.
    ''' </summary>
    Shared Function NewForm() As Form1
        Dim f As New Form1
        CType(Member(f, "MenuItem16"), ToolStripMenuItem).PerformClick()      ' English, as Load sets it
        Return f
    End Function

    Shared Function NewJoint(twoSided As Boolean) As Form1
        Dim f = NewForm()
        With f.Connection.Data
            .Column = LibrariesTests.HEB300() : .BeamRight = LibrariesTests.IPE300() : .BeamLeft = LibrariesTests.IPE300()
            .HaunchRight = LibrariesTests.IPE300() : .HaunchLeft = LibrariesTests.IPE300()
            .BoltsRight.Quality = "8.8" : .BoltsLeft.Quality = "8.8"
            .fy_stiff = 235 : .fy_stiff_beam_right = 235 : .fy_stiff_beam_left = 235
            For Each p In {.EndPlateRight, .EndPlateLeft}
                EndPlate(p)
            Next
        End With
        CType(Member(f, "RightHaunchCheckBox"), CheckBox).Checked = False
        CType(Member(f, "LeftHaunchCheckBox"), CheckBox).Checked = False
        CType(Member(f, "Left_ConnectionCheckBox"), CheckBox).Checked = twoSided
        f.Connection.LoadCases.Clear()
        f.Connection.LoadCases.Add(New LoadCase_10("LC1", 0, 0, 0, 0, 50, If(twoSided, 20, 0), 0, 50, 20))
        f.Connection.LoadCases.Add(New LoadCase_10("LC2", 0, 0, 0, 0, 300, If(twoSided, 600, 0), 0, 300, 600))
        Return f
    End Function

    ''' <summary>
    ''' End plate 200 x 500 x 20 on an IPE300, 100 above and below the beam; bolt rows 50, 160.7,
    ''' 339.3 and 450 from the top, two bolts each 100 apart: p >= 2.2 d0 = 48.4, p2 >= 2.4 d0 =
    ''' 52.8 and p <= min(14 t, 200) = 200 all hold.
    ''' </summary>
    Shared Sub EndPlate(p As EndplateBoltsvalues)
        p.fy = 235 : p.fu = 360 : p.width = 200 : p.height = 500 : p.thickness = 20 : p.h_over = 100 : p.e1 = 50
        p.RowsUp = 1 : p.ColumnsUp = 2 : p.e2up = 50 : p.e2tonosup = 50
        p.RowsBeside = 2 : p.ColumnsBeside = 2 : p.e2beside = 50 : p.e2tonosbeside = 50
        p.RowsBelow = 1 : p.ColumnsBelow = 2 : p.e2below = 50 : p.e2tonosbelow = 50
    End Sub

    ''' <summary>Runs Calculate once the input has no errors (Calculate would ask first).</summary>
    Shared Sub Calculate(f As Form1)
        Dim e = Errors(f)
        Assert.True(e.Count = 0, String.Join("; ", e.ToArray()))
        f.ExecuteCommand("Calculate")
    End Sub

    <Fact>
    Public Sub CalculateShowsEachLoadCaseOneSided()
        Dim f = NewJoint(False)
        Calculate(f)
        Dim o1 As EndPlateBeamColumnOutputs = f.Connection.Outputs(0)
        ' LC2 fails and is listed; choosing it shows it first.
        Dim fails = CType(Member(f, "FailComboBox"), ComboBox)
        Assert.Equal(New Object() {"LC2"}, fails.Items.Cast(Of Object).ToArray())
        Assert.Equal("LC2", Text(f, "SelectedLoadCaseLabel"))
        ' Previous case: LC1, moment ratio M / MRd = 20 / MRd.
        Click(f, "Button4")
        Assert.Equal("LC1", Text(f, "SelectedLoadCaseLabel"))
        Assert.Equal(CStr(Math.Round(o1.MRd_right, 3)), Text(f, "TextBox22"))
        Assert.Equal(CStr(Math.Round(20 / o1.MRd_right, 3)), Text(f, "TextBox21"))
        Assert.Equal(CStr(Math.Round(50 / o1.VRd_right, 3)), Text(f, "TextBox19"))
        Assert.False(CType(Member(f, "TabPage2"), TabPage).Enabled)
    End Sub

    <Fact>
    Public Sub CalculateShowsBothSidesOfASymmetricJoint()
        Dim f = NewJoint(True)
        Click(f, "Button8")      ' left connection = right one
        Calculate(f)
        CType(Member(f, "FailComboBox"), ComboBox).SelectedIndex = -1
        Click(f, "Button4")
        ' Mirror images with mirror loads: the left side shows what the right one does.
        Assert.Equal(Text(f, "TextBox22"), Text(f, "TextBox1"))
        Assert.Equal(Text(f, "TextBox21"), Text(f, "TextBox12"))
        Assert.Equal(Text(f, "TextBox3"), Text(f, "TextBox6"))
    End Sub

    ''' <summary>
    ''' EN 1993-1-8 5.2.2.5: rigid when Sj,ini >= 8 E Ib / Lb (braced frame), nominally pinned when
    ''' Sj,ini <= 0.5 E Ib / Lb. Sj,ini does not depend on Lb, so a beam of 1000 km makes any joint
    ''' rigid and one of 1 mm makes it pinned.
    ''' </summary>
    <Fact>
    Public Sub StiffnessClassFollowsBeamLength()
        Dim f = NewJoint(False)
        f.Connection.Data.Lb_right = 1000000.0
        Calculate(f)
        Assert.Equal("Rigid", Text(f, "TextBox3"))
        f.Connection.Data.Lb_right = 0.000001
        Calculate(f)
        Assert.Equal("Nominally pinned", Text(f, "TextBox3"))
    End Sub

    <Fact>
    Public Sub CriticalMechanismsDialogListsTensionRows()
        Dim f = NewJoint(False)
        Calculate(f)
        Dim o As EndPlateBeamColumnOutputs = f.Connection.Outputs(CInt(Member(f, "SelectedLoadCaseRow")) - 1)
        Dim rows As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each w As Form In Application.OpenForms
                                   If TypeOf w Is CriticalMechanisms Then
                                       t.Stop()
                                       For Each m As Mechanism In CType(CType(w.Controls("DataGrid1"), DataGrid).DataSource, ArrayList)
                                           rows.Add(m.row & " " & m.mech & " " & m.force)
                                       Next
                                       w.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Click(f, "Button7")
        Assert.Equal(o.V_F_final_right.Length, rows.Count)
        Assert.NotEmpty(rows)
        Assert.StartsWith("1 ", rows(0))
        Assert.EndsWith(" " & Math.Round(o.V_F_final_right(0), 3), rows(0))
    End Sub

    <Fact>
    Public Sub SaveAndOpenKeepBothSides()
        For Each twoSided In {False, True}
            Dim f = NewJoint(twoSided)
            CType(Member(f, "fy_stiff_beam_rightComboBox"), ComboBox).SelectedIndex = 2     ' S355
            CType(Member(f, "Stiffener_overCheckBox"), CheckBox).Checked = False      ' commits every binding, the grade's too
            Dim file As String = Path.GetTempFileName()
            SetField(f, "CurrentFile", file) : SetField(f, "bModelOpened", True)
            f.ExecuteCommand("SaveFile")
            Dim g = NewForm()
            Assert.True(CBool(Run(g, "OpenProject", file)))
            Assert.Equal(twoSided, CType(Member(g, "Left_ConnectionCheckBox"), CheckBox).Checked)
            Assert.Equal(twoSided, CType(Member(g, "TabPage2"), TabPage).Enabled)
            Assert.False(CType(Member(g, "Stiffener_overCheckBox"), CheckBox).Checked)
            Assert.Equal(355.0, g.Connection.Data.fy_stiff_beam_right)
            Assert.Equal("S355", Text(g, "fy_stiff_beam_rightComboBox"))
            Assert.Equal(300.0, g.Connection.Data.Column.h)
            Assert.Equal(2, g.Connection.LoadCases.Count)
            Assert.False(CBool(Member(g, "DataChanged")))
            CType(Member(g, "MenuItem15"), ToolStripMenuItem).PerformClick() : Assert.EndsWith("    " & file, g.Text)
            IO.File.Delete(file)
        Next
    End Sub

    <Fact>
    Public Sub DxfDrawsEachConnectedSide()
        For Each twoSided In {False, True}
            Dim f = NewJoint(twoSided)
            Dim file As String = Path.GetTempFileName()
            Run(f, "WriteDXF", file)
            Dim dxf As String = IO.File.ReadAllText(file)
            ' The end plate height is dimensioned once per side (default plate 500 high).
            Dim n As Integer = (dxf.Length - dxf.Replace("hp = 500", "").Length) / "hp = 500".Length
            Assert.Equal(If(twoSided, 2, 1), n)
            Assert.Contains("LINE", dxf)
            IO.File.Delete(file)
        Next
    End Sub

    <Fact>
    Public Sub LanguageSwitchesTextsAndMessages()
        Dim f = NewJoint(False)
        f.Connection.Data.EndPlateRight.thickness = 5       ' p > 14 t = 70 gives an error line
        CType(Member(f, "MenuItem15"), ToolStripMenuItem).PerformClick()
        Assert.Equal("Υπολογισμός κατά ΕΚ3", Text(f, "Button1"))
        Assert.Contains(Errors(f).Cast(Of String), Function(s) s.Contains("[δεξιά]"))
        CType(Member(f, "MenuItem16"), ToolStripMenuItem).PerformClick()
        Assert.Equal("Calculate (EC3)", Text(f, "Button1"))
        Assert.Contains(Errors(f).Cast(Of String), Function(s) s.Contains("[right]"))
    End Sub

    <Fact>
    Public Sub ThreeDModelBuildsForOneAndTwoSides()
        For Each twoSided In {False, True}
            Dim f = NewJoint(twoSided)
            Common.knot.connection = f.Connection
            Common.knot.loads = twoSided
            Common.knot.CreateKnot2(16, 64, 2.0F, 4.0F, 1.0F)
        Next
    End Sub

    ' --- rules the input checks rest on (EN 1993-1-8 Table 3.3) ---

    ''' <summary>
    ''' Spacing across the force p2 >= 2.4 d0 = 52.8: a plate 100 wide with e1 = 40 puts two
    ''' columns 20 apart, an error; one column has no such spacing and gives none.
    ''' </summary>
    <Fact>
    Public Sub SpacingAcrossForceCheckedOnlyBetweenColumns()
        Dim f = NewJoint(False)
        With f.Connection.Data.EndPlateRight
            .width = 100 : .e1 = 40 : .ColumnsUp = 2 : .ColumnsBelow = 2 : .ColumnsBeside = 2
        End With
        Assert.Contains(Errors(f).Cast(Of String), Function(s) s.StartsWith("Distance between bolts normal to force direction exceeds lower bound [above beam, right], minimum = 52.8"))
        f.Connection.Data.EndPlateRight.ColumnsUp = 1
        f.Connection.Data.EndPlateRight.ColumnsBelow = 1
        Assert.DoesNotContain(Errors(f).Cast(Of String), Function(s) s.Contains("normal to force direction"))
    End Sub

    ''' <summary>
    ''' Edge distance of a bolt row to a backing plate's lower edge >= 2 d = 40: a plate ending
    ''' above the first row holds no row and raises nothing; one ending 10 below the last row does.
    ''' </summary>
    <Fact>
    Public Sub BackingPlateEdgeDistanceUsesRowsOnThePlate()
        Dim f = NewJoint(False)
        CType(Member(f, "BackingPlateUp_rightCheckBox"), CheckBox).Checked = True
        Dim a3() As Double = GeneralMethods.FindBoltsDistances_Endplate(f.Connection.Data.EndPlateRight, f.Connection.Data.BeamRight)
        f.Connection.Data.ebp = 0 : f.Connection.Data.hbp = a3(0) / 2
        Assert.DoesNotContain(Errors(f).Cast(Of String), Function(s) s.StartsWith("Below edge bolt row distance on upper right"))
        f.Connection.Data.hbp = a3(a3.Length - 1) + 10
        Assert.Contains(Errors(f).Cast(Of String), Function(s) s.StartsWith("Below edge bolt row distance on upper right"))
    End Sub

    <Fact>
    Public Sub ChecksLeaveLeftBeamAloneWithoutLeftConnection()
        Dim f = NewJoint(False)
        f.Connection.Data.degrees_left = 30
        Errors(f) : Errors(f)
        Assert.Equal(10.7, f.Connection.Data.BeamLeft.tf, 9)
    End Sub

    <Fact>
    Public Sub InputErrorPanelSlidesOpenAndShut()
        Dim f = NewJoint(False)
        f.Connection.Data.EndPlateRight.thickness = 5
        Errors(f)
        Assert.True(CBool(Member(f, "ShowErrors")))
        Assert.Equal("X", CType(Member(f, "TabControl2"), TabControl).TabPages(0).Text)
        f.Connection.Data.EndPlateRight.thickness = 20
        Errors(f)
        Assert.False(CBool(Member(f, "ShowErrors")))
        Assert.True(CType(Member(f, "Timer1"), Timer).Enabled)
    End Sub

    ' --- resistances worked by hand (EN 1993-1-8 6.2.6, 6.2.7), through Calculate as 008 runs it ---
    ' The solver's units: kN, mm and kNm, fy = 0.235 kN/mm² (S235), γM0 = 1, γM2 = 1.25. Bolt rows
    ' count from the top of the plate. M20 8.8: Ft,Rd = 0.9 × 0.8 × 245 / 1.25 = 141.12 kN.

    Const fy As Double = 0.235

    Shared Function Results(f As Form1, ParamArray cases() As LoadCase_10) As EndPlateBeamColumnOutputs()
        f.Connection.LoadCases.Clear()
        f.Connection.LoadCases.AddRange(cases)
        Calculate(f)
        Return f.Connection.Outputs.Cast(Of EndPlateBeamColumnOutputs)().ToArray()
    End Function

    ''' <summary>Equal moments on both sides: β = 0, so ω = 1 and the web panel takes no shear.</summary>
    Shared Function Balanced() As LoadCase_10
        Return New LoadCase_10("LC1", 0, 0, 0, 0, 50, 20, 0, 50, 20)
    End Function

    ''' <summary>HE 240 A as the section table has it: tw 7.5, tf 12, r 21 (k = 33).</summary>
    Shared Function HEA240() As Membervalues
        Dim m As New Membervalues
        m.isH = True : m.h = 230 : m.b = 240 : m.tw = 7.5 : m.tf = 12 : m.r = 21 : m.Area = 7683
        m.Iy = 77620000 : m.Iz = 27680000 : m.Wply = 744600 : m.Wplz = 351600 : m.Wely = 675100 : m.Welz = 230700
        m.Iradiusy = 100.5 : m.Iradiusz = 60 : m.fy = 235 : m.fu = 360
        Return m
    End Function

    ''' <summary>
    ''' Flush end plate 300 high on the IPE300 (tf 10.7): four bolt rows beside the web, the first
    ''' e2 below the top flange, the last e2' above the bottom one, p = (278.6 - e2 - e2') / 3.
    ''' </summary>
    Shared Sub FlushPlate(p As EndplateBoltsvalues, width As Double, e1 As Double, t As Double, e2 As Double, e2tonos As Double)
        p.width = width : p.e1 = e1 : p.thickness = t : p.h_over = 0 : p.height = 300
        p.RowsUp = 0 : p.ColumnsUp = 0 : p.RowsBelow = 0 : p.ColumnsBelow = 0
        p.RowsBeside = 4 : p.ColumnsBeside = 2 : p.e2beside = e2 : p.e2tonosbeside = e2tonos
    End Sub

    ''' <summary>
    ''' Table 6.3: for 1 &lt; β &lt; 2, ω = ω1 + (β - 1)(ω2 - ω1). Right moment 40 and left 100 give
    ''' β = |1 - 100/40| = 1.5 on the right; the swapped case gives 1.5 on the left. beff,c,wc =
    ''' 10.7 + 2√2 × 4 + 5 × (19 + 27) + 40 = 292.014, Avc = 14910 - 2 × 300 × 19 + (11 + 54) × 19
    ''' = 4745, so ω1 = 0.79162, ω2 = 0.54369 and ω = 0.66765. λp = 0.699 ≤ 0.72 gives ρ = 1, and
    ''' kwc = 1: Fc,wc,Rd = 0.66765 × 292.014 × 11 × 0.235 = 503.983 kN (ω2 alone gave 410.406).
    ''' </summary>
    <Fact>
    Public Sub WebPanelFactorLiesBetweenOmega1AndOmega2()
        Dim f = NewJoint(True)
        Dim o = Results(f, New LoadCase_10("b1", 0, 0, 0, 0, 50, 100, 0, 50, 40), New LoadCase_10("b2", 0, 0, 0, 0, 50, 40, 0, 50, 100))
        Dim beff As Double = 10.7 + 2 * Math.Sqrt(2) * 4 + 5 * (19 + 27) + 40
        Dim r As Double = beff * 11 / 4745
        Dim omega1 As Double = 1 / Math.Sqrt(1 + 1.3 * r ^ 2), omega2 As Double = 1 / Math.Sqrt(1 + 5.2 * r ^ 2)
        Dim fc As Double = (omega1 + (1.5 - 1) * (omega2 - omega1)) * beff * 11 * fy
        Assert.Equal(503.983, fc, 0.001)
        Assert.Equal(fc, o(0).Fcwc_right, 0.000001)
        Assert.Equal(fc, o(1).Fcwc_left, 0.000001)
    End Sub

    ''' <summary>
    ''' Table 6.6, the end plate (tp 12, 260 wide, e = 80) as a group: m = 50 - 7.1/2 - 0.8√2 × 3 =
    ''' 43.056, p = 62.867. Row 1, the first below the flange: λ1 = 0.350 and λ2 = (30 - 0.8√2 × 4)
    ''' / 123.056 = 0.207 give α = 8 (Figure 6.11), so αm &gt; 2πm, leff = 2πm and Ft,1 = 2π tp² fy
    ''' = 212.623 kN (mode 2: 216.96). Rows 1-2: the circular πm + p of each, 396.3 together, is
    ''' below αm + p = 407.3, so Ft,1 = (2πm + 2p) tp² fy / m = 311.444 (mode 2: 384.74, bolts
    ''' 564.48), and row 2 gets the rest: 2p tp² fy / m = 98.821 kN. The column's group in its place
    ''' left row 2 at its own 204.346.
    ''' </summary>
    <Fact>
    Public Sub EndPlateRowsBendAsAGroup()
        Dim f = NewJoint(True)
        f.Connection.Data.Stiffener_over = False
        FlushPlate(f.Connection.Data.EndPlateRight, 260, 80, 12, 30, 60)
        FlushPlate(f.Connection.Data.EndPlateLeft, 260, 80, 12, 30, 60)
        Dim o = Results(f, Balanced())(0)
        Dim m As Double = 50 - 7.1 / 2 - 0.8 * Math.Sqrt(2) * 3, p As Double = (278.6 - 30 - 60) / 3
        Assert.Equal(8.0, GeneralMethods.Calculate_aCoefficient(m / (m + 80), (30 - 0.8 * Math.Sqrt(2) * 4) / (m + 80)))
        Assert.Equal(2 * Math.PI * 144 * fy, o.V_F_final_right(0), 0.000001)
        Assert.Equal(98.821, 2 * p * 144 * fy / m, 0.001)
        Assert.Equal(2 * p * 144 * fy / m, o.V_F_final_right(1), 0.000001)
        Assert.Equal(2 * p * 144 * fy / m, o.V_F_final_left(1), 0.000001)
    End Sub

    ''' <summary>
    ''' A block with rows but no columns holds no bolts: the flush plates above with one row up and
    ''' no column there keep the same bolt rows, row 1 at 2π tp² fy = 212.623 kN, 40.7 below the
    ''' plate top, and row 2 at 2p tp² fy / m = 98.821 kN, p = 62.867 lower, both in tension
    ''' about the centre of the lower flange (300 - 10.7/2 = 294.65 down): MRd = (212.623 ×
    ''' 253.95 + 98.821 × 191.083) / 1000 = 72.879 kNm (0, with no row left, when the boltless row
    ''' counted). The splice (011) hands its plate to this solver as it is.
    ''' </summary>
    <Fact>
    Public Sub RowsWithoutColumnsHoldNoBolts()
        Dim f = NewJoint(True)
        f.Connection.Data.Stiffener_over = False
        For Each pl In {f.Connection.Data.EndPlateRight, f.Connection.Data.EndPlateLeft}
            FlushPlate(pl, 260, 80, 12, 30, 60)
            pl.RowsUp = 1
        Next
        f.Connection.LoadCases.Clear()
        f.Connection.LoadCases.Add(Balanced())
        f.Connection.Calculate()
        Dim o As EndPlateBeamColumnOutputs = f.Connection.Outputs(0)
        Dim m As Double = 50 - 7.1 / 2 - 0.8 * Math.Sqrt(2) * 3, p As Double = (278.6 - 30 - 60) / 3
        Dim ft1 As Double = 2 * Math.PI * 144 * fy, ft2 As Double = 2 * p * 144 * fy / m
        Dim mrd As Double = (ft1 * (294.65 - 40.7) + ft2 * (294.65 - 40.7 - p)) / 1000
        Assert.Equal(72.879, mrd, 0.001)
        Assert.Equal(2, o.V_F_final_right.Length)
        Assert.Equal(ft1, o.V_F_final_right(0), 0.000001)
        Assert.Equal(ft2, o.V_F_final_right(1), 0.000001)
        Assert.Equal(mrd, o.MRd_right, 0.000001)
        Assert.Equal(mrd, o.MRd_left, 0.000001)
    End Sub

    ''' <summary>
    ''' Rows 1 (extension) and 2 lie either side of the column stiffener at the top flange, so the
    ''' column flange gives them no group pattern, only their four right bolts, 4 × 141.12; the left
    ''' M12 bolts (Ft,Rd 48.56) must not count. Right 50, left 200: β = 2 (the cap), Vwp,Rd = 0.9 ×
    ''' 0.235 × 4745 / √3 = 579.410, Fcws = 289.705. Row 1 is held by the beam web over the
    ''' extension's leff = bp/2 = 100: 100 × 7.1 × 0.235 = 166.85, and row 2 gets 289.705 - 166.85
    ''' = 122.855 kN (the left bolts' 4 × 48.56 - 166.85 gave 27.377). On the left each row is held
    ''' by its two M12 bolts, 97.114 kN, row 2 as well: the end plate across the beam flange, like
    ''' the column flange across the stiffener, leaves the group only its bolts.
    ''' </summary>
    <Fact>
    Public Sub GroupAcrossAColumnStiffenerCountsItsOwnBolts()
        Dim f = NewJoint(True)
        f.Connection.Data.BoltsLeft.Type = "M12"
        Dim o = Results(f, New LoadCase_10("b2", 0, 0, 0, 0, 50, 200, 0, 50, 50))(0)
        Assert.Equal(0.9 * fy * 4745 / Math.Sqrt(3) / 2, o.Fcws_right, 0.000001)
        Assert.Equal(100 * 7.1 * fy, o.V_F_final_right(0), 0.000001)
        Assert.Equal(122.855, o.V_F_final_right(1), 0.001)
        Assert.Equal(2 * 0.9 * 0.8 * 84.3 / 1.25, o.V_F_final_left(1), 0.000001)
    End Sub

    ''' <summary>
    ''' The welds of an IPE300 (a = 4 on the flanges, 3 on the web, r = 15): outer flange 150 × 4 =
    ''' 600, inner flange on both sides of the web (150 - 7.1 - 30) × 4 = 451.6, web (300 - 21.4 -
    ''' 30) × 3 = 745.8 mm². Iw = 2 (150² × 600 + 139.3² × 451.6) + 745.8 × 248.6² / 6 = 52.208e6,
    ''' Ww = Iw / 150. M = 20, V = 50: σ = 20000 / Ww = 0.057462, τ = 50 / (2 × 745.8) = 0.033521;
    ''' fvw,d = 0.36 / √3 / (0.8 × 1.25) = 0.207846, and √(σ² + τ²) / fvw,d = 0.320069 (0.199359
    ''' with the old inner area).
    ''' </summary>
    <Fact>
    Public Sub InnerFlangeWeldsRunBesideTheWeb()
        Dim f = NewJoint(True)
        Dim o = Results(f, Balanced())(0)
        Dim aInner As Double = (150 - 7.1 - 2 * 15) * 4, lWeb As Double = 300 - 2 * 10.7 - 2 * 15
        Dim iw As Double = 2 * (150 ^ 2 * 600 + (150 - 10.7) ^ 2 * aInner) + lWeb * 3 * lWeb ^ 2 / 6
        Dim sigma As Double = 1000 * 20 / (iw / 150), tau As Double = 50 / (2 * lWeb * 3)
        Dim ratio As Double = Math.Sqrt(sigma ^ 2 + tau ^ 2) / (0.36 / Math.Sqrt(3) / (0.8 * 1.25))
        Assert.Equal(0.320069, ratio, 0.000001)
        Assert.Equal(ratio, o.Weld_Capacity_right, 0.000000001)
        Assert.Equal(ratio, o.Weld_Capacity_left, 0.000000001)
    End Sub

    ''' <summary>
    ''' Table 6.4, a column flange group at the top of the column (No_Upper_Floor): HE 240 A, m = 50
    ''' - 7.5/2 - 0.8 × 21 = 29.45, flush plates 220 wide (e = 60), rows 66.2 apart, the first 50.7
    ''' below the beam top and so e1 = 42 + 50.7 = 92.7 below the column's. Row 1 alone: min(2πm,
    ''' πm + 2e1) = 185.04 against min(4m + 1.25e, 2m + 0.625e + e1) = 189.10, so Ft,1 = 185.04 ×
    ''' tf² fy / m = 212.623 kN. Rows 1-2, both end rows: row 1 min(πm + p, 2e1 + p) = 158.72 and
    ''' min(2m + 0.625e + 0.5p, e1 + 0.5p) = 125.80, row 2 158.72 and 129.50. The non-circular
    ''' 255.30 governs (mode 1 293.357, mode 2 457.19), and row 2 gets (255.30 - 185.04) × 144 ×
    ''' 0.235 / 29.45 = 80.734 kN (84.985 without the column-end pattern, 76.068 with πm for πm + p).
    ''' That share is the group's, so row 2's critical mechanism is column flange bending (the
    ''' column web in compression, which leaves row 2 more, was shown).
    ''' </summary>
    <Fact>
    Public Sub ColumnFlangeGroupAtTheColumnTop()
        Dim f = NewJoint(True)
        With f.Connection.Data
            .Column = HEA240() : .Stiffener_over = False : .Stiffener_below = False
            .No_Upper_Floor = True : .Extend_col_over_fbeam = 42
            .BoltsRight.Quality = "10.9" : .BoltsLeft.Quality = "10.9"
            FlushPlate(.EndPlateRight, 220, 60, 25, 40, 40) : FlushPlate(.EndPlateLeft, 220, 60, 25, 40, 40)
        End With
        Dim o = Results(f, Balanced())(0)
        Dim m As Double = 50 - 7.5 / 2 - 0.8 * 21, e As Double = 60, p As Double = (278.6 - 80) / 3, e1 As Double = 42 + 10.7 + 40
        Dim row1 As Double = Math.Min(Math.Min(2 * Math.PI * m, Math.PI * m + 2 * e1), Math.Min(4 * m + 1.25 * e, 2 * m + 0.625 * e + e1))
        Dim cp As Double = Math.Min(Math.PI * m + p, 2 * e1 + p) + Math.PI * m + p
        Dim nc As Double = Math.Min(2 * m + 0.625 * e + 0.5 * p, e1 + 0.5 * p) + 2 * m + 0.625 * e + 0.5 * p
        Assert.Equal(255.3, Math.Min(cp, nc), 0.000001)
        Assert.Equal(row1 * 144 * fy / m, o.V_F_final_right(0), 0.000001)
        Assert.Equal(80.734, (nc - row1) * 144 * fy / m, 0.001)
        Assert.Equal((nc - row1) * 144 * fy / m, o.V_F_final_right(1), 0.000001)
        Assert.Equal((nc - row1) * 144 * fy / m, o.V_F_final_left(1), 0.000001)
        Assert.Equal(CriticalMechanism.ColumnFlangeBending, o.CriticalMechanisms_right(1))
        Assert.Equal(CriticalMechanism.ColumnFlangeBending, o.CriticalMechanisms_left(1))
    End Sub

    ''' <summary>
    ''' Table 6.4, a column flange group beside a stiffener: HE 240 A (m = 29.45, e = 50), flush
    ''' plates 200 wide, rows 66.2 apart, the top stiffener on the line of the beam's top flange
    ''' (5.35 below the plate top), so row 1 is the row below it. Row 1 alone: λ1 = m / (m + e) =
    ''' 0.3707 and λ2 = (50.7 - 5.35) / 79.45 = 0.5708 give α = 6.49 &gt; 2π, leff = 2πm and Ft,1 =
    ''' 212.623 kN. Rows 1-2: row 1 πm + p = 158.72 and 0.5p + αm - (2m + 0.625e), with α = 6.67 at
    ''' λ2 = (40 - 0.8√2 × 3) / 79.45 = 0.4607; row 2 158.72 and 2m + 0.625e + 0.5p. The
    ''' non-circular αm + p = 262.61 governs (mode 2 459.06), and row 2 gets (αm + p - 2πm) × 144 ×
    ''' 0.235 / 29.45 = 89.131 kN (70.622 with row 1 taken as a plain end row).
    ''' </summary>
    <Fact>
    Public Sub ColumnFlangeGroupBesideAStiffener()
        Dim f = NewJoint(True)
        With f.Connection.Data
            .Column = HEA240() : .Stiffener_over = True : .Stiffener_below = False : .dist_st_fbeam = 0
            .BoltsRight.Quality = "10.9" : .BoltsLeft.Quality = "10.9"
            FlushPlate(.EndPlateRight, 200, 50, 25, 40, 40) : FlushPlate(.EndPlateLeft, 200, 50, 25, 40, 40)
        End With
        Dim o = Results(f, Balanced())(0)
        Dim m As Double = 50 - 7.5 / 2 - 0.8 * 21, e As Double = 50, p As Double = (278.6 - 80) / 3
        Dim alpha1 As Double = GeneralMethods.Calculate_aCoefficient(m / (m + e), (50.7 - 5.35) / (m + e))
        Dim alpha2 As Double = GeneralMethods.Calculate_aCoefficient(m / (m + e), (40 - 0.8 * Math.Sqrt(2) * 3) / (m + e))
        Assert.Equal(6.49, alpha1, 0.01)
        Assert.Equal(6.67, alpha2, 0.01)
        Dim cp As Double = 2 * (Math.PI * m + p)
        Dim nc As Double = 0.5 * p + alpha2 * m - (2 * m + 0.625 * e) + 2 * m + 0.625 * e + 0.5 * p
        Assert.True(nc < cp)
        Assert.Equal(2 * Math.PI * 144 * fy, o.V_F_final_right(0), 0.000001)
        Assert.Equal(89.131, (nc - 2 * Math.PI * m) * 144 * fy / m, 0.001)
        Assert.Equal((nc - 2 * Math.PI * m) * 144 * fy / m, o.V_F_final_right(1), 0.000001)
        Assert.Equal((nc - 2 * Math.PI * m) * 144 * fy / m, o.V_F_final_left(1), 0.000001)
    End Sub

    ''' <summary>
    ''' 6.2.6.3: the column flange's m runs from the column web. HE 300 B on IPE300 beams, gauge
    ''' 100: m = 50 - 11/2 - 0.8 × 27 = 22.9 (the beam's 50 - 7.1/2 - 0.8 × 15 = 34.45 gave 517.78).
    ''' Row 3, beside no stiffener: leff = min(2πm, 4m + 1.25e) = 143.885, and with ω = 1 Ft,wc,Rd =
    ''' 143.885 × 11 × 0.235 = 371.943 kN. A welded column (r_weld 5): m = 44.5 - 0.8√2 × 5 =
    ''' 38.843, leff = min(244.06, 217.87), 563.201 kN.
    ''' </summary>
    <Fact>
    Public Sub ColumnFlangeLeverArmRunsFromTheColumnWeb()
        Dim f = NewJoint(True)
        f.Connection.Data.Stiffener_over = False
        Dim o = Results(f, Balanced())(0)
        Assert.Equal(371.943, 2 * Math.PI * 22.9 * 11 * fy, 0.001)
        Assert.Equal(2 * Math.PI * 22.9 * 11 * fy, o.V_Fcwt_right(2), 0.000001)
        Assert.Equal(2 * Math.PI * 22.9 * 11 * fy, o.V_Fcwt_left(2), 0.000001)
        f.Connection.Data.Column.Welded = True
        f.Connection.Data.Column.r_weld = 5
        o = Results(f, Balanced())(0)
        Dim m As Double = 44.5 - 0.8 * Math.Sqrt(2) * 5
        Assert.Equal(563.201, (4 * m + 1.25 * 50) * 11 * fy, 0.001)
        Assert.Equal((4 * m + 1.25 * 50) * 11 * fy, o.V_Fcwt_right(2), 0.000001)
        Assert.Equal((4 * m + 1.25 * 50) * 11 * fy, o.V_Fcwt_left(2), 0.000001)
    End Sub

    ''' <summary>
    ''' 6.2.6.2(2): kwc = 1.7 - σcom,Ed / fy above 0.7 fy, σ at the root of the web. Column N = 1500
    ''' kN and M = 250 kNm on the HE 300 B: σ = 1500/14910 + 250e3 / 251.7e6 × (150 - 19 - 27) =
    ''' 0.100604 + 0.103298 = 0.203901 kN/mm² = 0.868 fy, so kwc = 0.832335; with balanced beams (ω
    ''' = 1) Fc,wc,Rd = 0.832335 × 292.014 × 11 × 0.235 = 628.293 kN (754.855, kwc = 1, with the
    ''' kNm read as kNmm). A welded column (r_weld 5): beff = 10.7 + 2√2 × 4 + 5 × (19 + √2 × 5) +
    ''' 40 = 192.369, λp = 0.619, σ = 0.100604 + 250e3 / 251.7e6 × (150 - 19 - 2√2 × 5) = 0.216672,
    ''' kwc = 0.777991, 386.874 kN (497.274 with kwc = 1).
    ''' </summary>
    <Fact>
    Public Sub ColumnMomentReducesTheWebInCompression()
        Dim f = NewJoint(True)
        Dim o = Results(f, New LoadCase_10("N M", 1500, 0, 250, 0, 50, 20, 0, 50, 20))(0)
        Dim sigma As Double = 1500 / 14910 + 250 * 1000 / 251700000.0 * (150 - 19 - 27)
        Dim fc As Double = (1.7 - sigma / fy) * (10.7 + 2 * Math.Sqrt(2) * 4 + 5 * (19 + 27) + 40) * 11 * fy
        Assert.Equal(628.293, fc, 0.001)
        Assert.Equal(fc, o.Fcwc_right, 0.000001)
        Assert.Equal(fc, o.Fcwc_left, 0.000001)
        f.Connection.Data.Column.Welded = True
        f.Connection.Data.Column.r_weld = 5
        o = Results(f, New LoadCase_10("N M", 1500, 0, 250, 0, 50, 20, 0, 50, 20))(0)
        sigma = 1500 / 14910 + 250 * 1000 / 251700000.0 * (150 - 19 - 2 * Math.Sqrt(2) * 5)
        fc = (1.7 - sigma / fy) * (10.7 + 2 * Math.Sqrt(2) * 4 + 5 * (19 + Math.Sqrt(2) * 5) + 40) * 11 * fy
        Assert.Equal(386.874, fc, 0.001)
        Assert.Equal(fc, o.Fcwc_right, 0.000001)
        Assert.Equal(fc, o.Fcwc_left, 0.000001)
    End Sub

    ''' <summary>
    ''' The same rule for the beam web at a haunch under positive moment (haunch cut from an IPE300,
    ''' θ = 30°, no beam stiffener): beff = 10.7 / sin 30° + 5 × (10.7 + 15) = 149.9, Av = 2567.97,
    ''' ω = 1 / √(1 + 1.3 (149.9 × 7.1 / 2567.97)²) = 0.904136. M = 126 kNm: σ = 126e3 / 83.56e6 ×
    ''' (150 - 10.7 - 15) = 0.187432 = 0.798 fy, kwc = 0.902418, and Fc,wb,Rd = 0.904136 × 0.902418
    ''' × 149.9 × 7.1 × 0.235 = 204.065 kN (226.132 with kwc = 1), below the flange force McRd / z of
    ''' the haunched section. Welded beams (r_weld 5): beff = 21.4 + 5 × (10.7 + √2 × 5) = 110.255,
    ''' Av = h tw = 2130, ω = 0.922300, σ = 126e3 / 83.56e6 × (150 - 10.7 - 2√2 × 5) = 0.188725,
    ''' kwc = 0.896913, 152.177 kN (169.667 with kwc = 1).
    ''' </summary>
    <Fact>
    Public Sub BeamMomentReducesTheHaunchedBeamWeb()
        Dim f = NewJoint(True)
        CType(Member(f, "RightHaunchCheckBox"), CheckBox).Checked = True
        CType(Member(f, "LeftHaunchCheckBox"), CheckBox).Checked = True
        With f.Connection.Data
            .Stiffener_over = False : .Stiffener_beam_right = False : .Stiffener_beam_left = False
            .h_haunch_right = 200 : .h_haunch_left = 200 : .Theta_right = 30 : .Theta_left = 30
            For Each p In {.EndPlateRight, .EndPlateLeft}
                p.height = 650 : p.e2below = 130 : p.e2tonosbelow = 120
            Next
        End With
        Dim o = Results(f, New LoadCase_10("M", 0, 0, 0, 0, 50, 126, 0, 50, 126))(0)
        Dim beff As Double = 10.7 / Math.Sin(Math.PI / 6) + 5 * (10.7 + 15)
        Dim omega As Double = 1 / Math.Sqrt(1 + 1.3 * (beff * 7.1 / (5381 - 2 * 150 * 10.7 + (7.1 + 2 * 15) * 10.7)) ^ 2)
        Dim sigma As Double = 126 * 1000 / 83560000.0 * (150 - 10.7 - 15)
        Dim fc As Double = omega * (1.7 - sigma / fy) * beff * 7.1 * fy
        Assert.Equal(204.065, fc, 0.001)
        Assert.Equal(fc, o.Fbfc_right, 0.000001)
        Assert.Equal(fc, o.Fbfc_left, 0.000001)
        For Each b In {f.Connection.Data.BeamRight, f.Connection.Data.BeamLeft}
            b.Welded = True : b.r_weld = 5
        Next
        o = Results(f, New LoadCase_10("M", 0, 0, 0, 0, 50, 126, 0, 50, 126))(0)
        beff = 10.7 / Math.Sin(Math.PI / 6) + 5 * (10.7 + Math.Sqrt(2) * 5)
        omega = 1 / Math.Sqrt(1 + 1.3 * (beff * 7.1 / (300 * 7.1)) ^ 2)
        sigma = 126 * 1000 / 83560000.0 * (150 - 10.7 - 2 * Math.Sqrt(2) * 5)
        fc = omega * (1.7 - sigma / fy) * beff * 7.1 * fy
        Assert.Equal(152.177, fc, 0.001)
        Assert.Equal(fc, o.Fbfc_right, 0.000001)
        Assert.Equal(fc, o.Fbfc_left, 0.000001)
    End Sub

    ''' <summary>
    ''' 6.2.6.2(1): the dispersion through the end plate in beff,c,wc is the plate's own. A left
    ''' plate 15 thick (100 below the IPE300) adds min(tp + 100, 2 tp) = 30: beff,c,wc = 10.7 + 2√2
    ''' × 4 + 5 × (19 + 27) + 30 = 282.014, λp = 0.932 √(282.014 × 208 × 0.235 / (210 × 11²)) =
    ''' 0.686 ≤ 0.72, and with balanced beams (ω = 1) Fc,wc,Rd = 282.014 × 11 × 0.235 = 729.005 kN
    ''' (754.855 with the right plate's 40).
    ''' </summary>
    <Fact>
    Public Sub LeftWebInCompressionTakesTheLeftEndPlate()
        Dim f = NewJoint(True)
        f.Connection.Data.EndPlateLeft.thickness = 15
        Dim o = Results(f, Balanced())(0)
        Dim fc As Double = (10.7 + 2 * Math.Sqrt(2) * 4 + 5 * (19 + 27) + 30) * 11 * fy
        Assert.Equal(729.005, fc, 0.001)
        Assert.Equal(fc, o.Fcwc_left, 0.000001)
    End Sub

    ''' <summary>
    ''' Table 6.6, the end plate's row 1 in the extension takes m = mx = 50 - 0.8√2 × 4 = 45.475
    ''' (the web's m is 43.056), ex = 50, e = 50, bp = 200, tp 20: leff = min(πmx + 2e = 242.86,
    ''' bp/2 = 100) = 100, Mpl = 0.25 × 100 × 20² × 0.235 = 2350 kNmm, nEff = min(ex, 1.25 mx) = 50.
    ''' Mode 1 4 Mpl / mx = 206.709, mode 2 (2 Mpl + 50 × 2 × 141.12) / (mx + 50) = 197.037 kN,
    ''' bolts 282.24: Ft,ep,Rd = 197.037 kN (202.158 with the web's m).
    ''' </summary>
    <Fact>
    Public Sub EndPlateExtensionRowBendsAboutItsOwnM()
        Dim f = NewJoint(True)
        Dim o = Results(f, Balanced())(0)
        Dim mx As Double = 50 - 0.8 * Math.Sqrt(2) * 4
        Dim ft2 As Double = (2 * 0.25 * 100 * 400 * fy + 50 * 2 * 141.12) / (mx + 50)
        Assert.Equal(197.037, ft2, 0.001)
        Assert.Equal(ft2, o.V_Fpb_right(0), 0.000001)
        Assert.Equal(ft2, o.V_Fpb_left(0), 0.000001)
    End Sub

    ''' <summary>
    ''' Table 3.4, k1 of a flush plate's bolts (no rows above the beam, so no columns there either):
    ''' plate 150 wide, tp 10, two columns at e2 = 30 from the sides, rows 66.2 apart. Both bolts of
    ''' a row are outer ones, k1 = min(2.8 × 30 / 22 - 1.7, 2.5) = 2.118 (the inner bolts' 1.4 × 90
    ''' / 22 - 1.7 = 4.027, capped 2.5, belongs to none). Row 2: αb = 66.2 / 66 - 0.25 = 0.753, and
    ''' with the plate the thinner ply, in N with fu in N/mm², 2 × 2.118 × 0.753 × 360 × 20 × 10 /
    ''' 1.25 = 183 750.3 N (200 311.5 with the second bolt taken as an inner one).
    ''' </summary>
    <Fact>
    Public Sub BoltBearingTakesEachGroupsOwnOuterColumns()
        Dim f = NewJoint(False)
        Dim d = f.Connection.Data, p = d.EndPlateRight
        FlushPlate(p, 150, 30, 10, 40, 40)
        Dim dist() As Double = GeneralMethods.FindBoltsDistances_Endplate(p, d.BeamRight)
        Dim k1 As Double = 2.8 * 30 / 22 - 1.7, ab As Double = (278.6 - 80) / 3 / 66 - 0.25
        Assert.Equal(183750.347, 2 * k1 * ab * 360 * 20 * 10 / 1.25, 3)
        Assert.Equal(2 * k1 * ab * 360 * 20 * 10 / 1.25, GeneralMethods.BearingStrengthBoltGroup(p, d.BoltsRight, 50, 1.25, p.thickness, d.BeamRight.tf, p.fu, d.BeamRight.fu, dist, 2), 6)
    End Sub

End Class
