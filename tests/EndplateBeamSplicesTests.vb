Imports System.Linq
Imports System.Collections.Generic
Imports System.Reflection
Imports EvlaVo
Imports UILibrary

''' <summary>
''' 011 end-plate beam splice, driven through its Form1 (created, never shown, so no dialog and
''' no 3D window loop runs). Inputs: IPE300 in S235 (A = 5381 mm², h 300, b 150, tw 7.1, tf 10.7),
''' M20 8.8 bolts (d0 22), a 20 mm end plate 200 wide.
''' </summary>
Public Class EndplateBeamSplicesTests

    ''' <summary>
    ''' A splice with no input errors: one bolt row above the beam, two beside the web, one (or,
    ''' with a haunch, three) below; row pitches 50-200 mm, column pitch 100 mm.
    ''' </summary>
    Private Shared Function NewSplice(ByVal haunch As Boolean, ByVal ParamArray cases() As LoadCaseMNV) As EndplateBeamSplices.Form1
        Dim f As New EndplateBeamSplices.Form1
        Common.knot.connection = f.Connection
        Run(f, "SwitchToEnglish")
        With f.Connection.Data
            .Beam.SectionName = "IPE300" : .Beam.h = 300 : .Beam.b = 150 : .Beam.tw = 7.1 : .Beam.tf = 10.7 : .Beam.r = 15
            .Beam.Area = 5381 : .Beam.Iy = 83560000 : .Beam.Wply = 628400 : .Beam.Wely = 557100 : .Beam.isI = True
            .Beam.fy = 235 : .Beam.fu = 360 : .Beam.SteelQuality = "S235"
            With .EndPlate
                .fy = 235 : .fu = 360 : .thickness = 20 : .width = 200 : .e1 = 50 : .h_over = 120
                .RowsUp = 1 : .ColumnsUp = 2 : .e2up = 60 : .e2tonosup = 60
                .RowsBeside = 2 : .ColumnsBeside = 2 : .e2beside = 40 : .e2tonosbeside = 40
                .ColumnsBelow = 2
                If haunch Then
                    .height = 900 : .RowsBelow = 3 : .e2below = 60 : .e2tonosbelow = 60
                Else
                    .height = 600 : .RowsBelow = 1 : .e2below = 80 : .e2tonosbelow = 100
                End If
            End With
            .UseOfHaunch = haunch
            .Beam.CopyTo(.Haunch)
            .h_haunch = 289.3
            .Theta = 30
        End With
        f.Connection.LoadCases = New ArrayList(cases)
        ' As the program opens a file: bindings off and bOpening set while the controls are filled.
        SetField(f, "bOpening", True)
        Run(f, "RemoveDataBindings")
        Run(f, "LoadData")
        Run(f, "AddDataBindings")
        SetField(f, "bOpening", False)
        Run(f, "GetInputErrors")
        Return f
    End Function

    ''' <summary>
    ''' Calculate per N/V/M load case: N,Rd,pl = 5381 × 235 / 1.0 = 1264.5 kN, so 70 kN (5.5 %)
    ''' exceeds the 5 % bound (63.2 kN) and fails the case; 50 kN does not. With the beam square to
    ''' the plate the shear ratio shown is V / V,Rd of the shown strength.
    ''' </summary>
    <Fact>
    Public Sub CalculateListsFailingCasesAndShowsEachCase()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False, New LoadCaseMNV("axial", 70, 20, 10), New LoadCaseMNV("plain", 50, 20, 10))
        Assert.Empty(CType(Member(f, "InputErrors1"), InputErrors).Lines)
        f.Connection.Data.degrees = 0
        f.ExecuteCommand("Calculate")

        Dim fails As ComboBox = Member(f, "FailComboBox")
        Assert.Equal(New Object() {"axial"}, fails.Items.Cast(Of Object).ToArray())
        Assert.Equal("axial", Member(f, "SelectedLoadCaseLabel").Text)
        Assert.Equal("Axial force exceeds 5% of plastic beam resistance!", Member(f, "Label10").Text)

        ClickOn(Member(f, "Button3"))
        Assert.Equal("plain", Member(f, "SelectedLoadCaseLabel").Text)
        Assert.Equal("Axial force does not exceed 5% of plastic beam resistance", Member(f, "Label10").Text)
        Dim vrd As Double = CDbl(Member(f, "TextBox7").Text)
        Assert.True(vrd > 0)
        Assert.Equal(Math.Round(20 / vrd, 3), CDbl(Member(f, "TextBox6").Text), 3)
        Assert.True(CDbl(Member(f, "TextBox1").Text) > 0)
    End Sub

    ''' <summary>
    ''' A beam inclined at 5° to the plate's normal loads the plate in shear with
    ''' V cos 5° + N sin 5° = 20 × 0.99619 + 50 × 0.08716 = 24.282 kN.
    ''' </summary>
    <Fact>
    Public Sub InclinedBeamShearsPlateWithBothForces()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False, New LoadCaseMNV("1", 50, 20, 10))
        f.Connection.Data.degrees = 5
        f.ExecuteCommand("Calculate")
        Dim vrd As Double = CDbl(Member(f, "TextBox7").Text)
        Assert.Equal(Math.Round(24.282 / vrd, 3), CDbl(Member(f, "TextBox6").Text), 3)
    End Sub

    ''' <summary>
    ''' Table 3.4, the bolt bearing V,Rd rests on, summed over the plate's 8 bolts (no row given):
    ''' Fb,Rd = k1 αb fu d t / γM2 a bolt, in N with fu in N/mm², the beam flange (10.7 × 360) the
    ''' thinner ply. e2 = 50 at the sides: k1 = min(2.8 × 50 / 22 - 1.7, 2.5) = 2.5. Rows 60,
    ''' 170.7, 369.3 and 500 from the top are 110.7 or more apart, and the last is 100 above the
    ''' plate's lower edge, towards which positive shear bears: αb = min(110.7 / 66 - 0.25, 100 /
    ''' 66, 800 / 360, 1) = 1. A bolt gives 2.5 × 360 × 20 × 10.7 / 1.25 = 154 080 N, the eight
    ''' 1 232 640 N (1 848 960, twelve bolts' worth, when each row's running total was added after
    ''' every bolt: b1 + (b1 + b2) a row).
    ''' </summary>
    <Fact>
    Public Sub BoltBearingCountsEachBoltOnce()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False)
        Dim d = f.Connection.Data, p = d.EndPlate
        Dim dist() As Double = GeneralMethods.FindBoltsDistances_Endplate(p, d.Beam)
        Assert.Equal(New Double() {60, 170.7, 369.3, 500}, dist.Select(Function(x) Math.Round(x, 6)).ToArray())
        Assert.Equal(1232640.0, 8 * 2.5 * 360 * 20 * 10.7 / 1.25, 6)
        Assert.Equal(8 * 2.5 * 360 * 20 * 10.7 / 1.25, GeneralMethods.BearingStrengthBoltGroup(p, d.Bolts, 50, 1.25, p.thickness, d.Beam.tf, p.fu, d.Beam.fu, dist), 6)
    End Sub

    ''' <summary>
    ''' With a haunch the bolts below reach far deeper, so the splice's moment strength grows.
    ''' </summary>
    <Fact>
    Public Sub HaunchRaisesMomentStrength()
        Dim mrd(1) As Double
        For i As Integer = 0 To 1
            Dim f As EndplateBeamSplices.Form1 = NewSplice(i = 1, New LoadCaseMNV("1", 0, 20, 50))
            Assert.Empty(CType(Member(f, "InputErrors1"), InputErrors).Lines)
            f.ExecuteCommand("Calculate")
            mrd(i) = CDbl(Member(f, "TextBox1").Text)
        Next
        Assert.True(mrd(1) > mrd(0), mrd(1) & " > " & mrd(0))
    End Sub

    ''' <summary>
    ''' Save As writes the project file (asking for it also with an output folder set, as the project
    ''' has no file yet); Open in a new window fills the inputs again, the stiffener grade included
    ''' (S355 shown for fy 355), and both put the file in the title. New then lets the file go.
    ''' </summary>
    <Fact>
    Public Sub SaveAsThenOpenRestoresInputs()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False, New LoadCaseMNV("lc", 1, 2, 3))
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "splice011.ecp3j11")
        IO.File.Delete(file)
        f.Connection.Data.fy_stiff_beam = 355
        f.Connection.Data.degrees = 7.5
        SetField(f, "OutFolder", IO.Path.GetTempPath())
        Using New DialogAnswerer(file, Member(f, "SaveFileDialog"))
            f.ExecuteCommand("SaveFileAs")
        End Using
        Assert.EndsWith(file, f.Text)

        Dim g As EndplateBeamSplices.Form1 = NewSplice(False)
        Using a As New DialogAnswerer(file, Member(g, "OpenFileDialog"))
            a.Answer = DialogResult.No
            g.ExecuteCommand("OpenFile")
        End Using
        Assert.EndsWith(file, g.Text)
        Assert.Equal("7.5", Member(g, "degreesTextBox").Text)
        Assert.Equal("S355", Member(g, "fy_stiff_beamComboBox").Text)
        Assert.Equal(1, g.Connection.LoadCases.Count)
        NewLetsTheOpenedFileGo(g)
    End Sub

    ''' <summary>
    ''' The report asks for results first; after Calculate it offers the load-case choice and tries the
    ''' database export; no Jet template here, so the export's own error is shown and no report
    ''' window opens.
    ''' </summary>
    <Fact>
    Public Sub ReportNeedsResultsThenShowsTheExportError()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False, New LoadCaseMNV("1", 0, 20, 50))
        Using a As New DialogAnswerer("")
            f.ExecuteCommand("ShowResults")
            Assert.Equal({"Please calculate the connection first"}, a.Messages)
            f.ExecuteCommand("Calculate")
            f.ExecuteCommand("ShowResults")
            Assert.Equal({"LoadCases"}, a.Shown)
            Assert.EndsWith("template file was not found in application directory.", a.Messages.Last())
        End Using
        Assert.Empty(Application.OpenForms.OfType(Of Common.PrintForm))
    End Sub

    ''' <summary>
    ''' Closing an edited, never saved splice asks to save it to a new file; Cancel keeps it open.
    ''' </summary>
    <Fact>
    Public Sub ClosingAsksToSave()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False)
        SetField(f, "DataChanged", True)
        Dim e As New System.ComponentModel.CancelEventArgs
        Using a As New DialogAnswerer("")
            a.Answer = DialogResult.Cancel
            Run(f, "Form1_Closing", f, e)
            Assert.Equal({"Do you want to save your project to a new file?"}, a.Messages)
        End Using
        Assert.True(e.Cancel)
        ' Yes, then Cancel in the file dialog, leaves it unsaved: it stays open too.
        Assert.True(ClosingWithItsSaveCancelledIsStopped(f))
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutBox()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False)
        Using a As New DialogAnswerer("")
            CType(Member(f, "MenuItem18"), ToolStripMenuItem).PerformClick()
            Assert.Equal({"AboutForm"}, a.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' A 20 mm plate takes welds up to 0.7 × 20 = 14 mm: 15 mm opens the error panel, 5 mm closes
    ''' it again.
    ''' </summary>
    <Fact>
    Public Sub InputErrorPanelSlidesInAndOut()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False)
        f.Connection.Data.afl = 15
        Run(f, "GetInputErrors")
        Dim errs As InputErrors = Member(f, "InputErrors1")
        Assert.Contains("Weld thickness exceeds upper bound, maximum = 14[flange]", errs.Lines.Cast(Of String))
        Assert.True(CBool(Member(f, "ShowErrors")))
        For i As Integer = 1 To 9
            Run(f, "Timer1_Tick", f, EventArgs.Empty)
        Next
        Assert.Equal(340, CType(Member(f, "TabControl2"), TabControl).Width)

        f.Connection.Data.afl = 5
        Run(f, "GetInputErrors")
        Assert.Equal(0, errs.Lines.Count)
        Assert.False(CBool(Member(f, "ShowErrors")))
        Assert.Equal("Input errors", CType(Member(f, "TabControl2"), TabControl).TabPages(0).Text)
    End Sub

    ''' <summary>
    ''' Horizontal pitch limits 2.4 d0 = 52.8 and min(14 t, 200) = 200. One column (or none) above or
    ''' below has no pitch and must raise no pitch error; two columns on a 300 plate with e1 40 give
    ''' (300 − 80) / 1 = 220 > 200.
    ''' </summary>
    <Fact>
    Public Sub BoltPitchChecksOnlyGroupsWithSeveralColumns()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False)
        Dim errs As InputErrors = Member(f, "InputErrors1")
        f.Connection.Data.EndPlate.ColumnsUp = 1
        f.Connection.Data.EndPlate.ColumnsBelow = 1
        Run(f, "GetInputErrors")
        Assert.DoesNotContain(errs.Lines.Cast(Of String), Function(s) s.Contains("normal to force direction"))
        f.Connection.Data.EndPlate.ColumnsUp = 0              ' nor do groups with no column
        f.Connection.Data.EndPlate.ColumnsBelow = 0
        Run(f, "GetInputErrors")
        Assert.DoesNotContain(errs.Lines.Cast(Of String), Function(s) s.Contains("normal to force direction"))

        f.Connection.Data.EndPlate.ColumnsUp = 2
        f.Connection.Data.EndPlate.width = 300
        f.Connection.Data.EndPlate.e1 = 40
        Run(f, "GetInputErrors")
        Assert.Contains("Distance between bolts normal to force direction exceeds upper bound [above beam], maximum = 200", errs.Lines.Cast(Of String))
    End Sub

    ''' <summary>
    ''' DXF export (behind the licence check, called directly): the file holds both views, with the
    ''' plate width 200 and plate height 600 written on their dimension lines.
    ''' </summary>
    <Fact>
    Public Sub DxfExportWritesBothViews()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(True)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "splice011.dxf")
        Run(f, "WriteDXF", file)
        Dim text As String = IO.File.ReadAllText(file)
        Assert.Contains("CIRCLE", text)
        Assert.Contains(vbLf & "200" & vbLf, text.Replace(vbCr, ""))
        Assert.Contains(vbLf & "900" & vbLf, text.Replace(vbCr, ""))
        Assert.EndsWith("EOF", text.TrimEnd())
    End Sub

    ''' <summary>
    ''' The 3D model is built for the splice without, and with a haunch, stiffeners and load arrows.
    ''' </summary>
    <Fact>
    Public Sub DrawBuildsTheModel()
        For Each haunch As Boolean In {False, True}
            Dim f As EndplateBeamSplices.Form1 = NewSplice(haunch)
            f.Connection.Data.Stiffener_beam = haunch
            Common.knot.loads = haunch
            f.ExecuteCommand("Draw")
        Next
        Common.knot.loads = False
    End Sub

    <Fact>
    Public Sub LanguageMenusSwitchCaptions()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False)
        CType(Member(f, "MenuItem13"), ToolStripMenuItem).PerformClick()
        Assert.Equal("Υπολογισμός κατά ΕΚ3", Member(f, "Button1").Text)
        CType(Member(f, "MenuItem14"), ToolStripMenuItem).PerformClick()
        Assert.Equal("Calculate (EC3)", Member(f, "Button1").Text)
    End Sub

    ''' <summary>
    ''' The licence stand-in refuses, so the 5 s re-check puts the demo load cases in place and
    ''' locks the grid, and DXF export is refused.
    ''' </summary>
    <Fact>
    Public Sub LicenceRecheckKeepsDemoCases()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False)
        f.Connection.LoadCases.Add(New LoadCaseMNV("mine", 1, 1, 1))
        Run(f, "Timer2_Tick", f, EventArgs.Empty)
        Assert.True(CBool(Member(f, "DEMO")))
        Assert.Equal(New String() {"lc1", "lc2"}, f.Connection.LoadCases.Cast(Of LoadCaseMNV).Select(Function(c) c.ID).ToArray())
        Assert.False(CType(Member(f, "LoadCasesGrid1"), Control).Enabled)
        Using a As New DialogAnswerer("")
            f.ExecuteCommand("DXF")
            Assert.Equal({"You can not create .dxf files in the demo version"}, a.Messages)
        End Using
    End Sub

    ' --- resistances worked by hand (EN 1993-1-8 6.2.6, 6.2.7), through Calculate as 011 runs it ---
    ' The splice is solved as a beam on a column too strong to govern; the solver's units are kN,
    ' mm and kNm, fy = 0.235 kN/mm² (S235), γM0 = 1, γM2 = 1.25; M20 8.8: Ft,Rd = 141.12 kN.

    ''' <summary>
    ''' A beam stiffener 100 × 10 in S235 adds (bst - tw) tst fy = (100 - 7.1) × 10 × 0.235 =
    ''' 218.315 kN to the beam flange in compression, Mc,Rd / (h - tf) = 628400 × 0.235 / 289.3 =
    ''' 510.453: 728.768 kN. The rows above the last take their own resistances (166.85 and 282.24),
    ''' the last what is left of it, so the row forces add up to 728.768 (462.220 while the
    ''' stiffener's grade stayed 0 in the solver). The plate is 25 thick so that row 1, in the
    ''' extension (m = mx = 80 - 0.8√2 × 4 = 75.475, leff = bp/2 = 100), stays with the beam web's
    ''' 100 × 7.1 × 0.235 = 166.85 below the plate's 4 Mpl / mx = 100 × 25² × 0.235 / 75.475 =
    ''' 194.60 (20 thick: 124.545).
    ''' </summary>
    <Fact>
    Public Sub BeamStiffenerAddsToTheFlangeInCompression()
        Dim f As EndplateBeamSplices.Form1 = NewSplice(False, New LoadCaseMNV("1", 0, 20, 100))
        With f.Connection.Data
            .Stiffener_beam = True : .bst_beam = 100 : .tst_beam = 10 : .fy_stiff_beam = 235 : .degrees = 0 : .EndPlate.thickness = 25
        End With
        Run(f, "GetInputErrors")
        Assert.Empty(CType(Member(f, "InputErrors1"), InputErrors).Lines)
        f.ExecuteCommand("Calculate")
        Dim o As EndPlateBeamSplicesOutputs = f.Connection.Outputs(0)
        Dim fc As Double = 628400 * 0.235 / (300 - 10.7) + (100 - 7.1) * 10 * 0.235
        Assert.Equal(728.768, fc, 0.001)
        Assert.Equal(fc, o.Fbolts.Sum(), 0.000001)
    End Sub

    ''' <summary>
    ''' The example 011 opens on a plain start holds the plate round its own IPE300 (degrees 0), as
    ''' picking the beam sets it: hcolumn 300 and tfcolumn 10.7. Mirrored, the 120 mm overhang above
    ''' the beam becomes what is left below it on the 600 mm plate: 600 - 300 - 120 = 180.
    ''' </summary>
    <Fact>
    Public Sub ExamplePlateMirrorsRoundItsOwnBeam()
        Dim c As New EndPlateBeamSplicesConnection
        Dim loader As New EndPlateBeamSplicesFileLoader
        loader.Open(IO.Path.Combine(Application.StartupPath, "example.ecp3j11"), c)
        With c.Data.EndPlate
            Assert.Equal(10.7, .tfcolumn, 6)
            .ReverseDims()
            Assert.Equal(180, .h_over, 6)
        End With
    End Sub
End Class
