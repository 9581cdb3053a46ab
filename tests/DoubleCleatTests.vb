Imports System.Reflection
Imports DoubleCleat
Imports UILibrary

''' <summary>
''' 006_DoubleCleat through its Form1, never shown (its Load shows the 3D view and the demo
''' message). The inputs are loaded into the controls as Form1_Load does.
''' </summary>
Public Class DoubleCleatTests

    ''' <summary>IPE300 on an HE300B flange, L90X10 cleats, M20 4.6 bolts, 2 x 2 on each leg.</summary>
    Private Shared Function NewForm(ByVal ParamArray cases() As LoadCaseV) As Form1
        Dim f As New Form1
        f.Text = "Double cleat    " ' the title as Form1_Load leaves it
        Common.knot.connection = f.Connection
        With f.Connection.Data
            .Beam.SectionName = "IPE300"
            f.MemberControl1.LoadValues(.Beam)
            .Column.isI = False : .Column.isH = True
            .Column.SectionName = "HE300B"
            f.MemberControl2.LoadValues(.Column)
            .LegChannel.SectionName = "L90X10"
            f.LegChannels1.LoadValues(.LegChannel)
            .Bolts.Type = "M20" : .Bolts.Quality = "4.6"
            f.BoltsControl1.LoadValues(.Bolts)
        End With
        f.Connection.LoadCases = New ArrayList(cases)
        f.LoadCasesGrid1.LoadValues(f.Connection.LoadCases)
        Return f
    End Function

    ' The 10 x 250 S235 cleat has 2 rows of 22 mm holes (one in each half); EN 1993-1-1
    ' 6.2.5(5)/6.2.6(7) ignores them only while 0.9 * net / gross >= fy * gM2 / (fu * gM0)
    ' = 235 * 1.25 / 360 = 0.816. Here 0.9 * (1250 - 220) / 1250 = 0.742, so the net section counts:
    '  moment, less the hole of the tension half (6.2.5(4)), 125 - 20 = 105 from mid-length:
    '   Wpl = 10 * 250^2 / 4 - 22 * 10 * 105 = 156250 - 23100 = 133150 mm3,
    '   Mc,Rd = 133150 * 0.235 = 31290 kNmm = 31.290 kNm;
    '  shear: Av = 2500 - 2 * 22 * 10 = 2060 mm2, Vpl,Rd = 2060 * 0.235 / sqrt(3) = 279.495 kN;
    '   lc2 puts 900 / 2 = 450 kN on a cleat: 1.610.
    <Fact>
    Public Sub CalculateFillsTheResultsAndListsTheFailingCase()
        Dim f As Form1 = NewForm(New LoadCaseV("lc1", 20), New LoadCaseV("lc2", 900))
        f.InputErrors1.Lines = New ArrayList
        f.ExecuteCommand("Calculate")
        Assert.Equal(New Object() {"lc2"}, f.FailComboBox.Items.Cast(Of Object).ToArray())
        ' Column bolts in shear, EN 1993-1-8 Table 3.4: 0.6 x 400 x 245 / 1.25 = 47.04 kN a plane,
        ' two cleats of 2 x 2 bolts: 8 x 47.04 = 376.32 kN; lc2 uses 900 / 376.32.
        Assert.Equal(376.32, CDbl(f.TextBox6.Text), 2)
        Assert.Equal(900 / 376.32, CDbl(f.TextBox5.Text), 2)
        Assert.Equal(31.29, CDbl(f.TextBox10.Text), 3)
        Assert.Equal(279.495, CDbl(f.TextBox13.Text), 3)
        Assert.Equal(1.61, CDbl(f.TextBox14.Text), 3)
        Dim boxes() As TextBox = {f.TextBox10, f.TextBox7, f.TextBox13, f.TextBox14, f.TextBox6, f.TextBox5, f.TextBox11, f.TextBox15,
                                  f.TextBox16, f.TextBox17, f.TextBox22, f.TextBox21, f.TextBox23, f.TextBox20, f.TextBox19,
                                  f.TextBox18, f.TextBox25, f.TextBox24, f.TextBox32, f.TextBox31}
        Assert.All(boxes, Sub(b) Assert.NotEqual("", b.Text))
        Run(f, "Button4_Click", Nothing, EventArgs.Empty)
        Assert.Equal("lc1", f.SelectedLoadCaseLabel.Text)
        Assert.Equal(20 / 376.32, CDbl(f.TextBox5.Text), 2)
    End Sub

    ' Cleats welded to the beam (the start's setting, a = 3), L90X10 x 250 on an IPE300 S235; 100 kN
    ' shared by the two welds, each of legs 90, 250, 90 (kN, mm):
    '  e = (90^2 + 250 * 90) / (2 * 90 + 250) = 71.163; I + I2 = 12343750 + 1000256 for one weld;
    '  tau_h = 100 * e * 125 / (2 * 13344006) = 0.03333; tau_v = 100 / (2 * 430 * 3) + 100 * e^2 / (2 * 13344006)
    '  = 0.03876 + 0.01898; sqrt(tau_h^2 + tau_v^2) = 0.06667 over 360 / (sqrt(3) * 0.8 * 1.25) / 1000 = 0.20785: 0.321.
    <Fact>
    Public Sub WeldedCleatsShareTheShearBetweenTheirTwoWelds()
        Dim f As Form1 = NewForm(New LoadCaseV("lc1", 100))
        f.InputErrors1.Lines = New ArrayList
        f.ExecuteCommand("Calculate")
        Assert.Equal(0.321, CDbl(f.TextBox31.Text), 3)
    End Sub

    <Fact>
    Public Sub BoltedCleatIsSavedAndOpenedAgain()
        Dim f As Form1 = NewForm(New LoadCaseV("lc1", 50))
        f.BoltedConnectionOnBeamCheckBox.Checked = True
        Assert.True(f.Connection.BoltedConnectionOnBeam)
        Assert.False(f.aTextBox.Visible)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "bolted.ecp3j03")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Using New DialogAnswerer(file, f.SaveFileDialog)
            SetField(f, "OutFolder", IO.Path.GetTempPath())   ' an output folder, no file open yet
            f.ExecuteCommand("SaveFileAs")
        End Using
        Assert.EndsWith(file, f.Text)

        Dim g As Form1 = NewForm()
        Using a As New DialogAnswerer(file, g.OpenFileDialog)
            a.Answer = DialogResult.No ' the save prompt for the unsaved defaults
            g.ExecuteCommand("OpenFile")
        End Using
        Assert.True(g.Connection.BoltedConnectionOnBeam)
        Assert.True(g.BoltedConnectionOnBeamCheckBox.Checked)
        Assert.False(CBool(Member(g, "DataChanged")))        ' the opened file counts as unchanged
        Assert.Equal("lc1", CType(g.Connection.LoadCases(0), LoadCaseV).ID)
        Assert.Equal(300.0, g.Connection.Data.Beam.h)
        Run(g, "SwitchToGreek") : Assert.EndsWith("    " & file, g.Text)   ' the title keeps the file
        g.ExecuteCommand("NewFile")                           ' unchanged, so no prompt
        Assert.Equal("", Member(g, "CurrentFile"))            ' a later Save asks for a name
        Assert.False(CBool(Member(g, "bModelOpened")))
        Assert.False(g.BoltedConnectionOnBeamCheckBox.Checked)  ' the boxes show the new connection
    End Sub

    ' Started with a plain file path, as a file association does, in a process of its own.
    <Fact>
    Public Sub StartWithAPlainFilePathOpensIt()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "plain.ecp3j03")
        Call New EvlaVo.BeamColumnDoubleCleatFileExporter().Save(file, NewForm(New LoadCaseV("lc1", 50)).Connection)
        Dim p = BeamOnBeamTests.StartProgram("DoubleCleat.exe", file)
        Try
            Dim main As String = BeamOnBeamTests.MainWindowShowing(file)
            Assert.NotNull(main)                  ' the title shows the opened file
            BeamOnBeamTests.CloseWindow(main)
            Assert.True(p.WaitForExit(30000))
        Finally
            If Not p.HasExited Then p.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub InputErrorsReportACleatTooLongForTheBeam()
        Dim f As Form1 = NewForm(New LoadCaseV("lc1", 50))
        f.Connection.Data.LegChannel.L = 280
        Run(f, "GetInputErrors")
        Assert.Contains(f.InputErrors1.Lines.Cast(Of String), Function(l) l.Contains("2c"))
        f.Connection.Data.LegChannel.L = 150
        Run(f, "GetInputErrors")
        Assert.DoesNotContain(f.InputErrors1.Lines.Cast(Of String), Function(l) l.Contains("2c"))
    End Sub

    <Fact>
    Public Sub ExportToDxfDrawsTheCleatsAndBolts()
        Dim f As Form1 = NewForm(New LoadCaseV("lc1", 50))
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "cleat.dxf")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        ' Export_to_DXF is the routine behind the licence check: called directly, as the check refuses.
        Using New DialogAnswerer(file, f.SaveDXFFile)
            Run(f, "Export_to_DXF")
        End Using
        Dim dxf As String = IO.File.ReadAllText(file)
        Dim circles As Integer = (dxf.Length - dxf.Replace(vbLf & "CIRCLE", "").Length) \ 7
        ' 8 column bolts and 4 beam bolts, each drawn as hole and washer circles.
        Assert.True(circles >= 24, circles.ToString())
        Assert.Contains("EOF", dxf)
    End Sub

    <Fact>
    Public Sub LanguageSwitchesCaptions()
        Dim f As Form1 = NewForm()
        Run(f, "SwitchToEnglish")
        Dim english As String = f.MenuItem11.Text
        Run(f, "SwitchToGreek")
        Assert.NotEqual(english, f.MenuItem11.Text)
    End Sub

    <Fact>
    Public Sub ReportNeedsResultsThenShowsTheExportError()
        Dim f As Form1 = NewForm(New LoadCaseV("lc1", 20))
        f.InputErrors1.Lines = New ArrayList
        Dim reports As Integer = Application.OpenForms.OfType(Of Common.PrintForm)().Count()
        Using a As New DialogAnswerer("")
            f.ExecuteCommand("ShowResults")
            Assert.Equal({"Please calculate the connection first"}, a.Messages)
            f.ExecuteCommand("Calculate")
            ' No Jet template here: the exporter stops at its own check, the program shows that
            ' message and opens no report.
            a.Messages.Clear()
            f.ExecuteCommand("ShowResults")
            Assert.EndsWith("template file was not found in application directory.", a.Messages.Single())
        End Using
        Assert.Equal(reports, Application.OpenForms.OfType(Of Common.PrintForm)().Count())
    End Sub

    <Fact>
    Public Sub DemoRefusesDxfAndClosingAChangedConnectionOffersToSave()
        Dim f As Form1 = NewForm(New LoadCaseV("lc1", 20))
        Using a As New DialogAnswerer("")
            f.ExecuteCommand("DXF")
            Assert.Equal({"You can not create .dxf files in the demo version"}, a.Messages)
        End Using
        f.LegChannels1.LoadValues(f.Connection.Data.LegChannel)
        Dim closing As New ComponentModel.CancelEventArgs
        Using a As New DialogAnswerer("")
            a.Answer = DialogResult.Cancel
            Run(f, "Form1_Closing", f, closing)
            Assert.Equal({"Do you want to save your project to a new file?"}, a.Messages)
        End Using
        Assert.True(closing.Cancel)
        ' Yes, then Cancel in the file dialog, leaves it unsaved: it stays open too.
        Assert.True(ClosingWithItsSaveCancelledIsStopped(f))
    End Sub
End Class
