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

End Class
