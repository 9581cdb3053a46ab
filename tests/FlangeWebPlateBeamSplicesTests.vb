Imports System.Linq
Imports System.Reflection
Imports EvlaVo
Imports UILibrary

''' <summary>
''' 014 flange and web cover plate splice, driven through its Form1 (created, never shown). Inputs:
''' IPE300 in S235 (h 300, b 150, tw 7.1, tf 10.7, c 25.7), M20 bolts (d0 22) in 2 × 2 groups on
''' each side, 20 mm web plates 200 high and flange plates 150 wide, both 300 long, gap 10.
''' </summary>
Public Class FlangeWebPlateBeamSplicesTests

    Private Shared Function NewSplice(ByVal ParamArray cases() As LoadCaseMNV) As FlangeWebPlateBeamSplices.Form1
        Dim f As New FlangeWebPlateBeamSplices.Form1
        Common.knot.connection = f.Connection
        Run(f, "SwitchToEnglish")
        With f.Connection.Data
            .Beam.SectionName = "IPE300" : .Beam.h = 300 : .Beam.b = 150 : .Beam.tw = 7.1 : .Beam.tf = 10.7 : .Beam.r = 15 : .Beam.c = 25.7
            .Beam.Area = 5381 : .Beam.Iy = 83560000 : .Beam.Wply = 628400 : .Beam.Wely = 557100 : .Beam.isI = True
            .Beam.fy = 235 : .Beam.fu = 360 : .Beam.SteelQuality = "S235"
            .gap = 10
            .aplate_web = 300 : .bplate_web = 200 : .tplate_web = 20
            .aplate_flange = 300 : .bplate_flange = 150 : .tplate_flange = 20
            For Each p As PlateBoltsValues In New PlateBoltsValues() {.WebPlate, .FlangePlate}
                p.fy = 235 : p.fu = 360 : p.thickness = 20 : p.width = 145
                p.Rows = 2 : p.Columns = 2 : p.e1 = 40 : p.e1tonos = 40
            Next
            .WebPlate.height = 200 : .WebPlate.e2 = 50 : .WebPlate.e2tonos = 50
            .FlangePlate.height = 150 : .FlangePlate.e2 = 40 : .FlangePlate.e2tonos = 40
        End With
        f.Connection.LoadCases = New ArrayList(cases)
        SetField(f, "bOpening", True)
        Run(f, "RemoveDataBindings")
        Run(f, "LoadData")
        Run(f, "AddDataBindings")
        SetField(f, "bOpening", False)
        Run(f, "GetInputErrors")
        Return f
    End Function

    ''' <summary>
    ''' Beam shear strength at the splice (net web, as 0.9 A,v,net / A,v = 0.773 is below
    ''' fy/fu · γM2/γM0 = 0.816): A,v = 1.04 × 300 × 7.1 = 2215.2, less 2 holes 22 × 7.1 gives
    ''' 1902.8 mm², V,Rd = 1902.8 × 235 / √3 = 258.17 kN. V = 300 kN fails (1.162), 100 kN passes.
    ''' </summary>
    <Fact>
    Public Sub CalculateShowsStrengthsAndFailingCases()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice(New LoadCaseMNV("big", 0, 300, 0), New LoadCaseMNV("small", 0, 100, 0))
        Assert.Empty(CType(Member(f, "InputErrors1"), InputErrors).Lines)
        f.ExecuteCommand("Calculate")

        Dim fails As ComboBox = Member(f, "FailComboBox")
        Assert.Equal(New Object() {"big"}, fails.Items.Cast(Of Object).ToArray())
        Assert.Equal(258.17, CDbl(Member(f, "TextBox3").Text), 2)
        Assert.Equal(1.162, CDbl(Member(f, "TextBox4").Text), 3)
        Assert.Equal(Color.Red, CType(Member(f, "TextBox4"), TextBox).ForeColor)

        ClickOn(Member(f, "Button3"))
        Assert.Equal("small", Member(f, "SelectedLoadCaseLabel").Text)
        Assert.Equal(0.387, CDbl(Member(f, "TextBox4").Text), 3)
        Assert.Equal(Color.Black, CType(Member(f, "TextBox4"), TextBox).ForeColor)
    End Sub

    ''' <summary>
    ''' Flange plate in tension: N,pl = 150 × 20 × 235 = 705 kN, N,u = 0.9 × (150 − 2 × 22) × 20 ×
    ''' 360 / 1.25 = 549.50 kN, so 549.50 governs. Flange bolts, 4.6 (αv 0.6): 4 × 0.6 × 400 × 245 /
    ''' 1.25 = 188.16 kN.
    ''' </summary>
    <Fact>
    Public Sub FlangePlateAndBoltStrengths()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice(New LoadCaseMNV("1", 0, 10, 10))
        f.Connection.Data.FlangeBolts.Quality = "4.6"
        f.ExecuteCommand("Calculate")
        Assert.Equal(549.504, CDbl(Member(f, "TextBox11").Text), 3)
        Assert.Equal(188.16, CDbl(Member(f, "TextBox8").Text), 3)
    End Sub

    ''' <summary>
    ''' Web bolts' bearing with 3 mm S235 web plates beside S355 flange plates: 2 × 3 × 360 < 7.1 ×
    ''' 360, so the two web plates govern (t 6, fu 360). Turned group: k1 = min(2.8 × 50 / 22 − 1.7,
    ''' 2.5) = 2.5; αb 40 / 66 (end row), 65 / 66 − 0.25 (other row); 2 bolts a row: 2 × 2.5 × 360 ×
    ''' 20 × 6 / 1.25 × (40 / 66 + 65 / 66 − 0.25) = 231.709 kN.
    ''' </summary>
    <Fact>
    Public Sub WebBearingUsesTheWebPlatesGrade()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice(New LoadCaseMNV("1", 0, 100, 0))
        With f.Connection.Data
            .tplate_web = 3 : .WebPlate.thickness = 3
            .FlangePlate.fy = 355 : .FlangePlate.fu = 510
        End With
        f.ExecuteCommand("Calculate")
        Assert.Equal(231.709, CDbl(Member(f, "TextBox15").Text), 3)
    End Sub

    ''' <summary>
    ''' Axis in the flange (N −600 kN, M 100 kNm; fy 235): the tension area balances N, A,t = (A +
    ''' N / fy) / 2 = (5381 − 600000 / 235) / 2 = 1413.90 mm², i.e. a depth of 9.43 ≤ tf times b.
    ''' </summary>
    <Fact>
    Public Sub PlasticNeutralAxisInTheFlangeGivesItsTensionArea()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        Dim area As Double
        Assert.Equal(9.426, GeneralMethods.GetPlasticNeutralAxis(f.Connection.Data.Beam, 100000000.0, -600000.0, 1, area), 3)
        Assert.Equal(1413.9, area, 1)
    End Sub

    ''' <summary>
    ''' Web welds (aw 4, legs 145, 200, 145 a plate) under M 200 kNm and V 100 kN. Web plates take M ×
    ''' Ip / (Ip + Iflp) = 200000 × 26.667e6 / (26.667e6 + 2 × 150 × 20 × 160² = 153.6e6) = 29585.8
    ''' kNmm. Group: z = 290² / 4 / 490 = 42.908 from the vertical leg; Ix = 2 × 145 × 4 × 100² + 4 ×
    ''' 200³ / 12 = 14.267e6, Iz = 200 × 4 × z² + 2 × 4 × 145³ / 12 + 2 × 145 × 4 × (72.5 − z)² =
    ''' 4.521e6, J = 18.788e6. V at 145 − z = 102.092 adds 10209.2: T = 39795.0 kNmm, half per plate.
    ''' Far corner at 100 and 102.092: τx = 19897.5 × 100 / J = 0.10591; τy = 19897.5 × 102.092 / J
    ''' + V shared by both plates' welds, 100 / (2 × 490 × 4), = 0.10812 + 0.02551 = 0.13363; τ =
    ''' 0.17051 kN/mm²; fvw,d = 0.36 / (√3 × 0.8 × 1.25) = 0.20785, ratio 0.820.
    ''' </summary>
    <Fact>
    Public Sub WebWeldRatioUnderMomentAndShear()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice(New LoadCaseMNV("1", 0, 100, 200))
        f.Connection.Data.LeftWelds = True
        f.ExecuteCommand("Calculate")
        Assert.Equal(0.82, CDbl(Member(f, "TextBox20").Text), 3)
    End Sub

    ''' <summary>
    ''' A gap typed as 20 between the 300 mm plates leaves each side (300 − 20) / 2 = 140 mm of plate.
    ''' </summary>
    <Fact>
    Public Sub GapChangeResizesThePlateSides()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        Dim box As TextBox = Member(f, "gapTextBox")
        Run(box, "CreateHandle")
        box.Text = "20" : box.Modified = True
        Run(box, "OnValidating", New ComponentModel.CancelEventArgs())
        Run(f, "gapTextBox_LostFocus", f, EventArgs.Empty)
        Assert.Equal(140, f.Connection.Data.WebPlate.width, 6)
        Assert.Equal(140, f.Connection.Data.FlangePlate.width, 6)
    End Sub

    ''' <summary>
    ''' Save As writes the project file (asking for it also with an output folder set, as the project
    ''' has no file yet); Open in a new window fills the inputs again and puts the file in the title.
    ''' New then lets the file go.
    ''' </summary>
    <Fact>
    Public Sub SaveAsThenOpenRestoresInputs()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice(New LoadCaseMNV("lc", 1, 2, 3))
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "splice014.ecp3j14")
        IO.File.Delete(file)
        f.Connection.Data.gap = 12
        f.Connection.Data.LeftWelds = True
        SetField(f, "OutFolder", IO.Path.GetTempPath())
        Using New DialogAnswerer(file, Member(f, "SaveFileDialog"))
            f.ExecuteCommand("SaveFileAs")
        End Using
        Assert.EndsWith(file, f.Text)

        Dim g As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        Using a As New DialogAnswerer(file, Member(g, "OpenFileDialog"))
            a.Answer = DialogResult.No
            g.ExecuteCommand("OpenFile")
        End Using
        Assert.EndsWith(file, g.Text)
        Assert.Equal("12", Member(g, "gapTextBox").Text)
        Assert.True(CType(Member(g, "LeftWeldsCheckBox"), CheckBox).Checked)
        Assert.Equal(1, g.Connection.LoadCases.Count)
        NewLetsTheOpenedFileGo(g)
    End Sub

    ''' <summary>
    ''' A connection name typed key by key into the toolbar's box and left there is saved with the
    ''' project and shown in the box again when the file is opened.
    ''' </summary>
    <Fact>
    Public Sub TypedConnectionNameIsSavedAndOpened()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice(New LoadCaseMNV("lc", 1, 2, 3))
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "named014.ecp3j14")
        IO.File.Delete(file)
        Dim box As TextBox = CType(Member(f, "ConnectionTextBox"), ToolStripTextBox).TextBox
        box.SelectAll()
        For Each key As Char In "Splice S-3"
            GetType(Control).GetMethod("WndProc", Flags).Invoke(box, {Message.Create(box.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)})
        Next
        GetType(Control).GetMethod("OnLostFocus", Flags).Invoke(box, {EventArgs.Empty})
        Using New DialogAnswerer(file, Member(f, "SaveFileDialog"))
            f.ExecuteCommand("SaveFileAs")
        End Using

        Dim g As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        Using a As New DialogAnswerer(file, Member(g, "OpenFileDialog"))
            a.Answer = DialogResult.No
            g.ExecuteCommand("OpenFile")
        End Using
        Assert.Equal("Splice S-3", Member(g, "ConnectionTextBox").Text)
    End Sub

    ''' <summary>
    ''' The report asks for results first; after Calculate it offers the load-case choice and tries the
    ''' database export; no Jet template here, so the export's own error is shown and no report
    ''' window opens.
    ''' </summary>
    <Fact>
    Public Sub ReportNeedsResultsThenShowsTheExportError()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice(New LoadCaseMNV("1", 0, 20, 50))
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
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice()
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
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        Using a As New DialogAnswerer("")
            CType(Member(f, "MenuItem13"), ToolStripMenuItem).PerformClick()
            Assert.Equal({"AboutForm"}, a.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' The web plate must fit between the root radii, h − 2c = 300 − 51.4 = 248.6: 250 opens the
    ''' error panel, 200 closes it again.
    ''' </summary>
    <Fact>
    Public Sub InputErrorPanelSlidesInAndOut()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        Dim errs As InputErrors = Member(f, "InputErrors1")
        f.Connection.Data.bplate_web = 250
        Run(f, "GetInputErrors")
        Assert.Contains("Web plate height > h-2c of beam", errs.Lines.Cast(Of String))
        Assert.True(CBool(Member(f, "ShowErrors")))
        For i As Integer = 1 To 9
            Run(f, "Timer1_Tick", f, EventArgs.Empty)
        Next
        Assert.Equal(340, CType(Member(f, "TabControl2"), TabControl).Width)

        f.Connection.Data.bplate_web = 200
        Run(f, "GetInputErrors")
        Assert.Empty(errs.Lines)
        Assert.False(CBool(Member(f, "ShowErrors")))
    End Sub

    ''' <summary>
    ''' DXF export (behind the licence check, called directly): side view and section, with the
    ''' plate lengths 300 and the flange plate width 150 on their dimension lines; with LeftWelds
    ''' only the second side's web bolts are drawn end on, so fewer circles are written.
    ''' </summary>
    <Fact>
    Public Sub DxfExportWritesBothViews()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "splice014.dxf")
        Run(f, "WriteDXF", file)
        Dim text As String = IO.File.ReadAllText(file).Replace(vbCr, "")
        Assert.Contains(vbLf & "300" & vbLf, text)
        Assert.Contains(vbLf & "150" & vbLf, text)
        Assert.EndsWith("EOF", text.TrimEnd())
        Dim both As Integer = (text.Length - text.Replace("CIRCLE", "").Length) \ 6

        f.Connection.Data.LeftWelds = True
        Run(f, "WriteDXF", file)
        text = IO.File.ReadAllText(file)
        Dim one As Integer = (text.Length - text.Replace("CIRCLE", "").Length) \ 6
        ' Each end-on bolt is two circles; 4 web bolts fewer.
        Assert.Equal(both - 8, one)
    End Sub

    <Fact>
    Public Sub DrawBuildsTheModel()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        f.ExecuteCommand("Draw")
    End Sub

    <Fact>
    Public Sub LanguageMenusSwitchCaptions()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice()
        CType(Member(f, "MenuItem15"), ToolStripMenuItem).PerformClick()
        Assert.Equal("Υπολογισμός κατά ΕΚ3", Member(f, "Button1").Text)
        CType(Member(f, "MenuItem16"), ToolStripMenuItem).PerformClick()
        Assert.Equal("Calculate (EC3)", Member(f, "Button1").Text)
    End Sub

    <Fact>
    Public Sub LicenceRecheckKeepsDemoCases()
        Dim f As FlangeWebPlateBeamSplices.Form1 = NewSplice(New LoadCaseMNV("mine", 1, 1, 1))
        Run(f, "Timer2_Tick", f, EventArgs.Empty)
        Assert.True(CBool(Member(f, "DEMO")))
        Assert.Equal(New String() {"lc1", "lc2"}, f.Connection.LoadCases.Cast(Of LoadCaseMNV).Select(Function(c) c.ID).ToArray())
        Assert.False(CType(Member(f, "LoadCasesGrid1"), Control).Enabled)
        Using a As New DialogAnswerer("")
            f.ExecuteCommand("DXF")
            Assert.Equal({"You can not create .dxf files in the demo version"}, a.Messages)
        End Using
    End Sub
End Class
