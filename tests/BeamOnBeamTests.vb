Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports EvlaVo
Imports UILibrary

' 002 BeamOnBeam through its Form1. The form is created and driven without being shown (showing
' it starts the 3D view's endless loop); its controls and state are Friend/Private and are reached
' by reflection. Modal boxes the code raises are answered by DialogAnswerer.
' Hand values (EN 1993-1-8, kN and mm): M12 grade 4.6 sheared through the thread,
'  Fv,Rd = 0.6 * 400 * 84.3 / 1.25 = 16.186 kN per bolt (Table 3.4);
'  cleat bolts on the main beam, two cleats of 2 x 2 bolts: 8 * 16.186 = 129.49 kN.
Public Class BeamOnBeamTests
    Const FvMain As Double = 8 * 0.6 * 400 * 84.3 / 1.25 / 1000

    Shared Function Ctl(f As Object, name As String) As Control
        Return DirectCast(Member(f, name), Control)
    End Function

    ' The input box of a UILibrary control for the value name (its Tag).
    Shared Function Field(control As Control, name As String) As TextBox
        For Each c As Control In control.Controls
            If TypeOf c Is TextBox AndAlso Equals(c.Tag, name) Then Return c
            Dim t = Field(c, name)
            If t IsNot Nothing Then Return t
        Next
        Return Nothing
    End Function
    Shared Function TempFile(ext As String) As String
        Return Path.Combine(Path.GetTempPath(), "bob" & Guid.NewGuid().ToString("N") & ext)
    End Function
    Shared Sub Click(f As Object, name As String)
        DirectCast(Member(f, name), Object).PerformClick()
    End Sub

    ' Form1 with the start's defaults pushed into its controls the way Form1_Load does it (Load
    ' itself ends by showing the 3D view, whose loop never returns).
    Shared Function NewForm() As BeamOnBeam.Form1
        Dim f As New BeamOnBeam.Form1
        Run(f, "SwitchToEnglish")
        SetField(f, "bLoading", True)
        Common.knot.connection = f.Connection
        f.Connection.LoadCases.Add(New LoadCaseV("1", 0))
        Member(f, "LoadCasesGrid1").LoadValues(f.Connection.LoadCases)
        Member(f, "BoltsOnSec").values.PlateDimsEnabled = False
        Member(f, "BoltsOnMain").values.PlateDimsEnabled = False
        With f.Connection.Data
            .SecBeam.SectionName = "IPE300" : Member(f, "MemberControl1").LoadValues(.SecBeam)
            .MainBeam.isI = False : .MainBeam.isH = True : .MainBeam.SectionName = "HE300B" : Member(f, "MemberControl2").LoadValues(.MainBeam)
            .Legchannel.SectionName = "L90X10" : .Legchannel.L = 160 : Member(f, "Legchannels1").LoadValues(.Legchannel)
            .BoltsOnSec.e2 = 60 : .BoltsOnSec.e2tonos = 60 : .BoltsOnSec.e1 = 20 : .BoltsOnSec.e1tonos = 20 : Member(f, "BoltsOnSec").LoadValues(.BoltsOnSec)
            .BoltsOnMain.e2 = 60 : .BoltsOnMain.e2tonos = 60 : .BoltsOnMain.e1 = 20 : .BoltsOnMain.e1tonos = 20 : Member(f, "BoltsOnMain").LoadValues(.BoltsOnMain)
            .Bolts.Type = "M12" : Member(f, "BoltsControl1").LoadValues(.Bolts)
        End With
        SetField(f, "DataChanged", False)
        SetField(f, "bLoading", False)
        Return f
    End Function

    ' ---- Start with a file on the command line, as a user would, in a process of its own.

    Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Declare Function XInternAtom Lib "libX11.so.6" (ByVal d As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Declare Function XSendEvent Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal e() As Long) As Integer
    Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal d As IntPtr) As Integer

    ' Top-level and child X windows by name, as xwininfo lists them.
    Shared Function Windows() As List(Of KeyValuePair(Of String, String))
        Dim p = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim list As New List(Of KeyValuePair(Of String, String))
        For Each m As Match In Regex.Matches(p.StandardOutput.ReadToEnd(), "(0x[0-9a-f]+) ""([^""]*)""")
            list.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value))
        Next
        p.WaitForExit()
        Return list
    End Function

    ' What the window manager's close button sends.
    Shared Sub CloseWindow(id As String)
        Dim d = XOpenDisplay(IntPtr.Zero)
        Dim e(23) As Long
        e(0) = 33 : e(2) = 1 : e(3) = d.ToInt64() : e(4) = Convert.ToInt64(id, 16)
        e(5) = XInternAtom(d, "WM_PROTOCOLS", False).ToInt64() : e(6) = 32 : e(7) = XInternAtom(d, "WM_DELETE_WINDOW", False).ToInt64()
        XSendEvent(d, New IntPtr(e(4)), False, IntPtr.Zero, e)
        XCloseDisplay(d)
    End Sub

    ' Starts a program of the suite (an exe beside the tests) under Mono with the given arguments.
    Shared Function StartProgram(exe As String, arguments As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, exe) & """ " & arguments) With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    ' Waits up to 60 s for the main window whose title ends with the file, closing the licence
    ' message on the way; its id, or Nothing when none shows.
    Shared Function MainWindowShowing(file As String) As String
        Dim until = DateTime.Now.AddSeconds(60)
        Do While DateTime.Now < until
            Threading.Thread.Sleep(500)
            For Each w In Windows()
                If w.Value = "Σφάλμα" Then CloseWindow(w.Key)   ' the licence message
                If w.Value.StartsWith("RennoNix3J") AndAlso w.Value.EndsWith("    " & file) Then Return w.Key
            Next
        Loop
        Return Nothing
    End Function

    <Theory, InlineData("-p "), InlineData("")> Sub StartWithFileOnCommandLineOpensItAndClosingEnds(prefix As String)
        Dim dir = Path.Combine(Path.GetTempPath(), "bob dir " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file = Path.Combine(dir, "cmd line.ecp3j02")
        Dim c As New BeamOnBeamConnection
        c.LoadCases.Add(New LoadCaseV("From the command line", 10))
        c.Outputs = New ArrayList From {New BeamOnBeamOutputs}
        Call New BeamOnBeamFileExporter().Save(file, c)

        Dim p = StartProgram("BeamOnBeam.exe", prefix & file)
        Try
            Dim opened As String = Nothing, boxes As New List(Of String)
            Dim until = DateTime.Now.AddSeconds(90)
            Do While opened Is Nothing AndAlso DateTime.Now < until
                Threading.Thread.Sleep(500)
                For Each w In Windows()
                    ' The licence box (and a rejected file's box) come first, titled "Error" in Greek.
                    If w.Value = "Σφάλμα" AndAlso Not boxes.Contains(w.Key) Then boxes.Add(w.Key) : CloseWindow(w.Key)
                    If w.Value = "From the command line" Then opened = w.Key
                Next
            Loop
            Assert.NotNull(opened)                ' the Results tab shows the file's load case
            Assert.Single(boxes)                  ' only the licence message, no "invalid file"
            Dim main = Windows().First(Function(w) w.Value.StartsWith("RennoNix3J")).Key
            Assert.EndsWith("    " & file, Windows().First(Function(w) w.Key = main).Value)   ' the title shows the file
            CloseWindow(main)                     ' nothing changed, so no save prompt
            Assert.True(p.WaitForExit(30000))
        Finally
            If Not p.HasExited Then p.Kill()
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' ---- Jobs, through Form1

    <Fact> Sub SaveAsSaveAndOpenKeepTheConnection()
        Dim file = TempFile(".ecp3j02")
        Using f = NewForm()
            Dim cBox As TextBox = Member(f, "cTextBox")
            Run(cBox, "CreateHandle")                                        ' the General tab shown
            cBox.Text = "55" : cBox.Modified = True
            Run(cBox, "OnValidating", New ComponentModel.CancelEventArgs())  ' leaving the box
            Run(f, "cTextBox_LostFocus", Nothing, EventArgs.Empty)
            Assert.Equal(55.0, f.Connection.c)
            Using New DialogAnswerer(file, Member(f, "SaveFileDialog"))
                f.ExecuteCommand("SaveFileAs")
            End Using
            Assert.True(IO.File.Exists(file))
            Assert.EndsWith("    " & file, f.Text)
            ' Save after another edit writes the same file with no dialog.
            Dim nameBox As ToolStripTextBox = Member(f, "ConnectionTextBox")
            nameBox.Text = "Saved twice" : nameBox.Modified = True
            Run(f, "ConnectionTextBox_LostFocus", Nothing, EventArgs.Empty)
            Assert.True(CBool(Member(f, "DataChanged")))
            f.ExecuteCommand("SaveFile")
            Assert.False(CBool(Member(f, "DataChanged")))
        End Using
        Using g = NewForm(), a As New DialogAnswerer(file, Member(g, "OpenFileDialog"))
            g.ExecuteCommand("OpenFile")
            Assert.Equal(55.0, g.Connection.c)
            Assert.Equal("55", Ctl(g, "cTextBox").Text)
            Assert.Equal("Saved twice", Member(g, "ConnectionTextBox").Text)
            Assert.EndsWith("    " & file, g.Text)
            Assert.Empty(a.Messages)
            ' New after an unchanged open: no prompt, the opened file is let go and the boxes
            ' show the new connection, so a later Save cannot overwrite the file.
            g.ExecuteCommand("NewFile")
            Assert.Equal("", Member(g, "CurrentFile"))
            Assert.False(CBool(Member(g, "bModelOpened")))
            Assert.NotEqual(55.0, g.Connection.c)
            Assert.Equal(CStr(g.Connection.c), Ctl(g, "cTextBox").Text)
        End Using
        IO.File.Delete(file)
    End Sub

    ' An edited, never saved connection: New, Open and closing each offer to save it to a new file;
    ' Yes, then Cancel in the file dialog, leaves it unsaved, so each stops and keeps it.
    <Fact> Sub ACancelledSaveKeepsTheChangedConnection()
        Dim file = TempFile(".ecp3j02")
        Call New BeamOnBeamFileExporter().Save(file, New BeamOnBeamConnection)
        Using f = NewForm()
            Dim kept = f.Connection
            kept.c = 55
            SetField(f, "DataChanged", True)
            Using a As New DialogAnswerer(Nothing, Member(f, "SaveFileDialog")), b As New DialogAnswerer(file, Member(f, "OpenFileDialog"))
                a.Answer = DialogResult.Yes : b.Answer = DialogResult.Yes
                f.ExecuteCommand("NewFile")
                Assert.Same(kept, f.Connection)
                f.ExecuteCommand("OpenFile")
                Assert.Equal(55.0, f.Connection.c)
                Dim closing As New ComponentModel.CancelEventArgs
                SetField(f, "DrawForm", Nothing)   ' a close that went ahead would end the process there
                Run(f, "Form1_Closing", f, closing)
                Assert.True(closing.Cancel)
                Assert.Equal({"Do you want to save your project to a new file?"}, a.Messages.Union(b.Messages))
            End Using
            Assert.True(CBool(Member(f, "DataChanged")))
            Assert.False(CBool(Member(f, "bModelOpened")))
        End Using
        IO.File.Delete(file)
    End Sub

    ' e2 of the bolts on the main beam below 1.2 d0 = 1.2 * 13 = 15.6 mm (EN 1993-1-8 Table 3.3, M12 in a 13 mm hole).
    <Fact> Sub AnInputErrorSlidesTheErrorPanelOpenAndItsFixClosesIt()
        Using f = NewForm()
            Dim panel = Ctl(f, "TabControl2")
            Assert.Equal(0, Member(f, "InputErrors1").Lines.Count)
            Field(Member(f, "BoltsOnMain"), "e2").Text = "12"
            Assert.Equal(12.0, f.Connection.Data.BoltsOnMain.e2)
            Assert.Contains("Edge bolt distance parallel to force direction exceeds lower bound, minimum = 15.6[on main beam]", DirectCast(Member(f, "InputErrors1").Lines, ArrayList).Cast(Of String))
            For i = 1 To 9 : Run(f, "Timer1_Tick", Nothing, EventArgs.Empty) : Next
            Assert.Equal(340, panel.Width)
            Field(Member(f, "BoltsOnMain"), "e2").Text = "16"
            Assert.Equal(0, Member(f, "InputErrors1").Lines.Count)
            For i = 1 To 9 : Run(f, "Timer1_Tick", Nothing, EventArgs.Empty) : Next
            Assert.Equal(30, panel.Width)
        End Using
    End Sub

    ' Load cases 50 and 200 kN, bolts grade 4.6: the main-beam bolt shear ratio is V / 129.485.
    ' The 10 x 160 S235 cleat leg has 2 rows of 13 mm holes (one in each half); EN 1993-1-1
    ' 6.2.5(5)/6.2.6(7) ignores them only while 0.9 * net / gross >= fy * gM2 / (fu * gM0)
    ' = 235 * 1.25 / 360 = 0.816. Here 0.9 * (800 - 130) / 800 = 0.754, so the net section counts:
    '  moment, less the hole of the tension half (6.2.5(4)), 80 - 60 = 20 from mid-length:
    '   Wpl = 10 * 160^2 / 4 - 13 * 10 * 20 = 64000 - 2600 = 61400 mm3,
    '   Mc,Rd = 61400 * 0.235 = 14429 kNmm = 14.429 kNm; LC 2 on a cleat, lever 45 + 11 / 2:
    '   50.5 * 200 / 2 = 5050 kNmm: 0.350;
    '  shear: Av = 1600 - 2 * 13 * 10 = 1340 mm2, Vpl,Rd = 1340 * 0.235 / sqrt(3) = 181.808 kN;
    '   200 / 2 = 100 kN on a cleat: 0.550.
    <Fact> Sub CalculateShowsEachLoadCaseAndListsTheFailingOnes()
        Using f = NewForm(), a As New DialogAnswerer("")
            Dim q As ComboBox = Member(Member(f, "BoltsControl1"), "QualityComboBox")
            q.SelectedItem = "4.6"
            Dim grid As DataGridView = Member(Member(f, "LoadCasesGrid1"), "DataGridView1")
            grid.Rows(0).Cells(1).Value = 50.0
            grid.Rows.Add("2", 0.0)
            grid.Rows(1).Cells(1).Value = 200.0
            Assert.Equal(2, f.Connection.LoadCases.Count)
            f.ExecuteCommand("Calculate")
            Assert.Empty(a.Messages)
            Assert.Equal({"2"}, DirectCast(Member(f, "FailComboBox"), ComboBox).Items.Cast(Of String).ToArray())
            Assert.Equal("2", Ctl(f, "SelectedLoadCaseLabel").Text)
            Assert.Equal(Math.Round(FvMain, 3).ToString(), Ctl(f, "TextBox1").Text)
            Assert.Equal(Math.Round(200 / FvMain, 3).ToString(), Ctl(f, "TextBox2").Text)
            Assert.Equal(Color.Red, Ctl(f, "TextBox2").ForeColor)
            Assert.Equal(14.429, CDbl(Ctl(f, "TextBox9").Text), 3)
            Assert.Equal(0.35, CDbl(Ctl(f, "TextBox12").Text), 3)
            Assert.Equal(181.808, CDbl(Ctl(f, "TextBox7").Text), 3)
            Assert.Equal(0.55, CDbl(Ctl(f, "TextBox10").Text), 3)
            Assert.False(Ctl(f, "FailureLabel").Visible)
            Run(Member(f, "Button4"), "OnClick", EventArgs.Empty)
            Assert.Equal("1", Ctl(f, "SelectedLoadCaseLabel").Text)
            Assert.Equal(Math.Round(50 / FvMain, 3).ToString(), Ctl(f, "TextBox2").Text)
            Assert.Equal(Color.Black, Ctl(f, "TextBox2").ForeColor)
            Run(Member(f, "Button3"), "OnClick", EventArgs.Empty)
            Assert.Equal("2", Ctl(f, "SelectedLoadCaseLabel").Text)
        End Using
    End Sub

    ' Block tearing of the secondary beam's web (EN 1993-1-8 3.10.2(3)), IPE300 S235 (tw 7.1), bolts
    ' 2 x 2 in 13 mm holes on a 90 x 160 cleat leg, e1 20, e2 60, c 90, u 40; 100 kN:
    '  Ant = (90 - 20 - 2 * 13) * 7.1 = 312.4, Anv = (160 - 60 - 2 * 13 + 90 - 40) * 7.1 = 880.4 mm2;
    '  Veff,2,Rd = 0.5 * 360 * 312.4 / 1.25 + 235 * 880.4 / sqrt(3) = 44.99 + 119.45 = 164.44 kN: 0.608.
    <Fact> Sub CalculateTearsTheSecondaryBeamWebBlockInItsOwnWeb()
        Using f = NewForm(), a As New DialogAnswerer("")
            DirectCast(Member(Member(f, "LoadCasesGrid1"), "DataGridView1"), DataGridView).Rows(0).Cells(1).Value = 100.0
            f.ExecuteCommand("Calculate")
            Assert.Equal(0.608, CDbl(Ctl(f, "TextBox13").Text), 3)
        End Using
    End Sub

    ' The report: before calculating the program says so; afterwards the LoadCases dialog, the MDB
    ' export and the report form. No BeamOnBeam.mdb template can be had here, so the exporter stops
    ' before Jet, the program shows the exporter's message and opens no report form.
    <Fact> Sub ShowResultsAsksToCalculateFirstThenShowsTheExportError()
        Using f = NewForm(), a As New DialogAnswerer("")
            f.ExecuteCommand("ShowResults")
            Assert.Equal({"Please calculate the connection first"}, a.Messages)
            f.ExecuteCommand("Calculate")
            a.Messages.Clear()
            f.ExecuteCommand("ShowResults")
            Assert.Equal({"LoadCases"}, a.Shown)
            Assert.EndsWith("BeamOnBeam.mdb template file was not found in application directory.", Assert.Single(a.Messages))
            Assert.Empty(Application.OpenForms.OfType(Of Common.PrintForm))
        End Using
    End Sub

    ' Cleat L90X10, 160 long; HE300B main beam (tf 19) with w = 30 and c = 90, so the cleat top lies
    ' 90 + 19 + 30 = 139 below the secondary beam's top.
    <Fact> Sub DxfExportWritesBothViewsWithTheirDimensions()
        Dim file = TempFile(".dxf")
        Using f = NewForm(), a As New DialogAnswerer(file, Member(f, "SaveDXFFile"))
            Run(f, "Export_to_DXF")
        End Using
        Dim lines = IO.File.ReadAllLines(file).Select(Function(l) l.Trim()).ToArray()
        IO.File.Delete(file)
        ' Group code / value pairs; texts are code 1, a circle's radius its code 40.
        Dim pairs = Enumerable.Range(0, lines.Length \ 2).Select(Function(i) Tuple.Create(lines(2 * i), lines(2 * i + 1))).ToList()
        Dim texts = pairs.Where(Function(p) p.Item1 = "1").Select(Function(p) p.Item2).ToList()
        Assert.Contains("160", texts)
        Assert.Contains("139", texts)
        Assert.Equal(2, texts.Where(Function(t) t = "90").Count())      ' leg on the secondary beam, leg on the main beam
        ' M12 shanks end-on (radius 6): 2 x 2 on the secondary web in view 1, 2 x (2 x 2) on the main web in view 2.
        Dim radii = Enumerable.Range(0, pairs.Count).Where(Function(i) pairs(i).Item2 = "CIRCLE").
            Select(Function(i) Double.Parse(pairs.Skip(i).First(Function(p) p.Item1 = "40").Item2, Globalization.CultureInfo.InvariantCulture))
        Assert.Equal(12, radii.Where(Function(r) r = 6).Count())
    End Sub

    <Fact> Sub DemoModeFixesTheLoadCasesAndRefusesDxf()
        Dim file = TempFile(".dxf")
        Using f = NewForm(), a As New DialogAnswerer(file, Member(f, "SaveDXFFile"))
            Run(f, "Timer2_Tick", Nothing, EventArgs.Empty)     ' the licence re-check: the stand-in refuses
            Assert.True(CBool(Member(f, "DEMO")))
            Assert.Equal({"lc1:300", "lc2:100"}, f.Connection.LoadCases.Cast(Of LoadCaseV).Select(Function(l) l.ID & ":" & l.Ved).ToArray())
            Assert.False(Ctl(f, "LoadCasesGrid1").Enabled)
            f.ExecuteCommand("DXF")
            Assert.Equal({"You can not create .dxf files in the demo version"}, a.Messages)
            Assert.False(IO.File.Exists(file))
        End Using
    End Sub

    <Fact> Sub GreekAndEnglishRewriteCaptionsAndErrors()
        Using f = NewForm()
            Field(Member(f, "BoltsOnMain"), "e2").Text = "12"
            Click(f, "MenuItem15")
            Assert.Equal("Υπολογισμός κατά ΕΚ3", Ctl(f, "Button1").Text)
            Assert.EndsWith("[επί κύριας δοκού]", CStr(Member(f, "InputErrors1").Lines(0)))
            Click(f, "MenuItem16")
            Assert.Equal("Calculate (EC3)", Ctl(f, "Button1").Text)
            Assert.EndsWith("[on main beam]", CStr(Member(f, "InputErrors1").Lines(0)))
        End Using
    End Sub

    <Fact> Sub AboutOpensTheAboutBox()
        Using f = NewForm(), a As New DialogAnswerer("")
            Click(f, "MenuItem13")
            Assert.Equal({"AboutForm"}, a.Shown)
        End Using
    End Sub

    ' ---- Rules the jobs rest on

    <Fact> Sub CalculateWithInputErrorsAsksAndGoesOnOnlyOnYes()
        Using f = NewForm(), a As New DialogAnswerer("")
            Field(Member(f, "BoltsOnMain"), "e2").Text = "12"
            a.Answer = DialogResult.No
            f.ExecuteCommand("Calculate")
            Assert.Equal({"There are input errors! Do you want to continue anyway?"}, a.Messages)
            Assert.Null(f.Connection.Outputs)
            a.Answer = DialogResult.Yes
            f.ExecuteCommand("Calculate")
            Assert.Equal(1, f.Connection.Outputs.Count)
        End Using
    End Sub

    <Fact> Sub ShowResultsWithoutLoadCasesAsksForThem()
        Using f = NewForm(), a As New DialogAnswerer("")
            f.Connection.LoadCases.Clear()
            f.ExecuteCommand("ShowResults")
            Assert.Equal({"Please insert Load cases"}, a.Messages)
        End Using
    End Sub

    ' A new angle section sizes both cleat legs' bolt plates: L100X10 gives 100 x 160 x 10 on each.
    <Fact> Sub ChangingTheAngleResizesBothBoltPlates()
        Using f = NewForm()
            With f.Connection.Data.Legchannel
                .SectionName = "L100X10" : .L = 160
                Member(f, "Legchannels1").LoadValues(f.Connection.Data.Legchannel)
            End With
            With f.Connection.Data
                Assert.Equal({100.0, 160.0, 10.0}, {.BoltsOnSec.width, .BoltsOnSec.height, .BoltsOnSec.thickness})
                Assert.Equal({100.0, 160.0, 10.0}, {.BoltsOnMain.width, .BoltsOnMain.height, .BoltsOnMain.thickness})
            End With
            Assert.True(CBool(Member(f, "DataChanged")))
        End Using
    End Sub

    ' The designer's empty Label17 lies over MemberControl1's h box; the control comes in front of it.
    <Fact> Sub TheSectionBoxesLieInFrontOfThePageLabels()
        Using f = NewForm()
            Dim m = Ctl(f, "MemberControl1"), c As Control = Field(m, "h")
            Dim p As New Point(c.Width \ 2, c.Height \ 2)
            Do Until c Is m.Parent
                p.Offset(c.Location) : c = c.Parent
            Loop
            Assert.Same(m, m.Parent.GetChildAtPoint(p))
        End Using
    End Sub

End Class
