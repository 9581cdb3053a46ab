Imports System.Reflection
Imports EvlaVo
Imports UILibrary

''' <summary>
''' Program 004 Bracing, driven through its Form1 without showing it (showing it would show the 3D
''' view, whose Load never returns). Message boxes and file dialogs are answered by Answers.
''' </summary>
Public Class BracingTests

    ''' <summary>
    ''' Answers the modal dialogs that open while it lives: each gets the first of the remaining
    ''' button texts it has (earlier texts it lacks are dropped). Shown lists "caption: message".
    ''' </summary>
    Private Class Answers
        Implements IDisposable
        Public Shown As New List(Of String)
        Private ReadOnly buttons As List(Of String)
        Private WithEvents tick As New Timer With {.Interval = 100}

        Public Sub New(ParamArray buttonTexts() As String)
            buttons = New List(Of String)(buttonTexts)
            tick.Start()
        End Sub

        Private Sub OnTick(sender As Object, e As EventArgs) Handles tick.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If Not f.Modal Then Continue For
                Dim all = AllControls(f).OfType(Of Button)().ToList()
                Dim k As Integer = buttons.FindIndex(Function(t) all.Exists(Function(b) b.Text = t))
                If k < 0 Then Continue For
                Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(f.Text & ": " & If(msg Is Nothing, f.GetType().Name, CStr(msg.GetValue(f))))
                Dim text As String = buttons(k)
                buttons.RemoveRange(0, k + 1)
                all.First(Function(b) b.Text = text).PerformClick()
            Next
        End Sub

        Private Shared Function AllControls(c As Control) As List(Of Control)
            Dim l As New List(Of Control)
            For Each k As Control In c.Controls
                l.Add(k)
                l.AddRange(AllControls(k))
            Next
            Return l
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            tick.Stop()
        End Sub
    End Class

    Private Shared Function Radio(f As Bracing.Form1, type As String) As RadioButton
        Return CType(Member(f, "RadioButton" & type), RadioButton)
    End Function

    ''' <summary>Types into a box and leaves it, as a user does.</summary>
    Private Shared Sub Enter(box As TextBox, text As String)
        Dim handle As IntPtr = box.Handle
        box.Text = text
        box.Modified = True
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    Private Shared Sub Pump(milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' A form with the start-up sections (beam IPE300, column HE300B, as Form1_Load sets them) and
    ''' the given load cases (N1 = N2 = N in kN).
    ''' </summary>
    Private Shared Function NewForm(ParamArray loads() As Double) As Bracing.Form1
        Dim f As New Bracing.Form1
        f.CreateControl()
        ' Bindings write back to the data only from controls that have a window.
        Dim handle As IntPtr = f.Handle
        f.Connection.Data.Beam.SectionName = "IPE300"
        f.MemberControl1.LoadValues(f.Connection.Data.Beam)
        f.Connection.Data.Column.SectionName = "HE300B"
        f.MemberControl2.LoadValues(f.Connection.Data.Column)
        Dim al As New ArrayList
        For i As Integer = 0 To loads.Length - 1
            al.Add(New LoadCaseN("lc" & (i + 1), loads(i), loads(i)))
        Next
        f.LoadCasesGrid1.LoadValues(al)
        f.Connection.LoadCases = al
        Return f
    End Function

    <Theory>
    <InlineData("1", 7, 115, 99)>
    <InlineData("1b", 7, 115, 99)>
    <InlineData("2", 8, 120, 83)>
    <InlineData("3", 9, 169, 50)>
    Public Sub TypeButtonSetsTypeMovesSketchBoxesAndRedraws(type As String, model As Integer, ax As Integer, ay As Integer)
        Dim f = NewForm()
        Radio(f, type).Checked = True
        With f.Connection.Data
            Assert.Equal({type = "1", type = "1b", type = "2", type = "3"}, {.Type1, .Type1b, .Type2, .Type3})
        End With
        Assert.Equal(New Point(ax, ay), f.aTextBox.Location)
        ' The column tab is only for the types that weld the plate to a column.
        Assert.Equal(type.StartsWith("1"), f.TabPage7.Enabled)
        Assert.Equal(model, Member(Member(f, "DrawForm"), "connection"))
    End Sub

    <Theory>
    <InlineData("RHS200X100X8", True, "184")>
    <InlineData("CHS114.3X5", True, "114.3")>
    <InlineData("L100X10", False, "90")>
    Public Sub HollowBraceForcesWeldedConnection(section As String, welded As Boolean, plateHeight As String)
        Dim f = NewForm()
        f.SectionsControl1.LoadValues(New Sectionsvalues With {.SectionName = section,
            .L = section.StartsWith("L"), .RHS = section.StartsWith("RHS"), .CHS = section.StartsWith("CHS")})
        Assert.Equal(welded, f.Connection.Data.WeldedConnection)
        Assert.Equal(welded, f.WeldedConnectionCheckBox.Checked)
        Assert.Equal(Not welded, f.TabPage3.Enabled)
        ' Plate height: RHS h - 2 tf = 200 - 16, CHS d, angle d - t = 100 - 10.
        Assert.Equal(plateHeight, f.hTextBox.Text)
    End Sub

    ''' <summary>
    ''' Type 3, welded L100x10 in S235 (plate S235, column HE300B in S235), a = 10, s1 = 400, brace
    ''' weld aMember = 3 along the plate width 130, 45 degrees, no ductility design.
    ''' </summary>
    Private Shared Function WeldedType3(ParamArray loads() As Double) As Bracing.Form1
        Dim f = NewForm(loads)
        Radio(f, "3").Checked = True
        f.SectionsControl1.LoadValues(New Sectionsvalues With {.L = True, .SectionName = "L100X10"})
        f.WeldedConnectionCheckBox.Checked = True
        f.DuctilityDesignCheckBox.Checked = False
        Enter(f.aTextBox, "10")
        Enter(f.s1TextBox, "400")
        Return f
    End Function

    <Fact>
    Public Sub CalculateShowsEachLoadCaseAndListsFailures()
        Dim f = WeldedType3(100, 200, 300)
        Using a As New Answers("Yes")
            f.ExecuteCommand("Calculate")
        End Using
        ' Brace to plate weld: fu / (beta_w gamma_M2) = 360 / (0.8 * 1.25) = 360 N/mm2 = 36 kN/cm2;
        ' tau = (N/2) sin45 / (3 * 130), ratio sqrt(3) tau / 0.36: 0.436 N = 100, 0.872, 1.308.
        Assert.Equal({"lc3"}, f.FailComboBox.Items.Cast(Of String)().ToArray())
        Assert.Equal("lc3", f.SelectedLoadCaseLabel.Text)
        Assert.Equal("36", f.TextBox11.Text)
        Assert.Equal("1.308", f.TextBox10.Text)
        Assert.Equal(Color.Red, f.TextBox10.ForeColor)
        ' Its normal stress against 0.9 fu / gamma_M2 = 0.9 * 0.36 / 1.25 = 0.2592 kN/mm2 (not 0.288)
        Assert.Equal("25.92", f.TextBox12.Text)
        ClickOn(f.Button4)
        Assert.Equal("lc2", f.SelectedLoadCaseLabel.Text)
        Assert.Equal("0.872", f.TextBox10.Text)
        For i As Integer = 1 To 18
            Assert.NotEqual("", CType(GetType(Bracing.Form1).GetProperty("TextBox" & i, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), TextBox).Text)
        Next
    End Sub

    <Fact>
    Public Sub CalculateWithInputErrorsAsksFirst()
        Dim f = WeldedType3(100)
        Enter(f.aTextBox, "20")
        Using a As New Answers("No")
            f.ExecuteCommand("Calculate")
            Assert.Equal({"Warnings: There are input errors! Do you want to continue anyway?"}, a.Shown)
        End Using
        Assert.Null(f.Connection.Outputs)
    End Sub

    <Fact>
    Public Sub EditingSlidesTheErrorPanelInAndOut()
        Dim f = NewForm()
        Radio(f, "1").Checked = True
        ' Bolt holes d0 = 22: the edge distance 20 across the force is below 1.2 d0 = 26.4.
        Assert.Equal({"Edge bolt distance normal to force direction exceeds lower bound, minimum = 26.4"}, f.InputErrors1.Lines.Cast(Of String)())
        Pump(1500)
        Assert.Equal(340, f.TabControl2.Width)
        Dim plate As New PlateBoltsValues
        f.Connection.Data.Plate.CopyTo(plate)
        plate.e2tonos = 30
        f.PlateBolts1.LoadValues(plate)
        Assert.Empty(f.InputErrors1.Lines)
        Pump(1500)
        Assert.Equal(30, f.TabControl2.Width)
        ' Plate 6 mm thick: a weld throat above 0.7 * 6 = 4.2 is too thick.
        Enter(f.aTextBox, "5")
        Assert.Equal(5.0, f.Connection.Data.a)
        Assert.Equal({"Weld thickness exceeds upper bound, maximum = 4.2[between steel plate and column]"}, f.InputErrors1.Lines.Cast(Of String)())
        Pump(1500)
        Assert.Equal(340, f.TabControl2.Width)
    End Sub

    <Fact>
    Public Sub ResultsBeforeCalculatingGiveTheProgramsMessage()
        Dim f = NewForm(100)
        Using a As New Answers("OK")
            f.ExecuteCommand("ShowResults")
            Assert.Equal({"Calculate: Please calculate the connection first"}, a.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub ReportAsksForLoadCasesAndShowsTheExportError()
        Dim f = WeldedType3(100)
        Using a As New Answers("Yes")
            f.ExecuteCommand("Calculate")
        End Using
        ' No MDB template here: the exporter stops before any database is opened, the program
        ' shows the exporter's own message and opens no report window.
        Using a As New Answers("OK", "OK")
            f.ExecuteCommand("ShowResults")
            Assert.Equal(2, a.Shown.Count)
            Assert.Equal("Load cases: LoadCases", a.Shown(0))
            Assert.EndsWith("Bracing.mdb template file was not found in application directory.", a.Shown(1))
        End Using
        Assert.Empty(Application.OpenForms.OfType(Of Common.PrintForm)())
    End Sub

    <Fact>
    Public Sub SaveAsThenSaveWriteTheConnection()
        Dim f = WeldedType3()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bracing_saveas.brc")
        IO.File.Delete(path)
        f.SaveFileDialog.FileName = path
        Using a As New Answers("Save")
            f.ExecuteCommand("SaveFileAs")
        End Using
        Assert.EndsWith("    " & path, f.Text)
        Enter(f.AngleTextBox, "30")
        f.ExecuteCommand("SaveFile")
        Dim c As New BracingConnection
        Call New BracingFileLoader().Open(path, c)
        Assert.True(c.Data.Type3)
        Assert.Equal(30.0, c.Data.Angle)
    End Sub

    <Fact>
    Public Sub SaveWithAnOutFolderAndNoFileAsksForAName()
        Dim f = NewForm()
        SetField(f, "OutFolder", "out")
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bracing_outfolder.brc")
        IO.File.Delete(path)
        f.SaveFileDialog.FileName = path
        Using a As New Answers("Save")
            f.ExecuteCommand("SaveFile")
        End Using
        Assert.True(IO.File.Exists(path))
    End Sub

    <Fact>
    Public Sub OpenFileLoadsTheConnectionIntoTheControls()
        Dim c As New BracingConnection
        c.Data.Type1b = False : c.Data.Type2 = True : c.Data.Angle = 60 : c.ConnectionName = "K2"
        c.LoadCases.Add(New LoadCaseN("A", 10, 20))
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bracing_open.brc")
        Call New BracingFileExporter().Save(path, c)
        Dim f = NewForm()
        f.OpenFileDialog.FileName = path
        Using a As New Answers("No", "Open")
            f.ExecuteCommand("OpenFile")
        End Using
        Assert.True(f.RadioButton2.Checked)
        Assert.Equal("60", f.AngleTextBox.Text)
        Assert.Equal("K2", f.ConnectionTextBox.Text)
        Assert.Equal("A", CType(f.LoadCasesGrid1.al(0), LoadCaseN).ID)
        Assert.EndsWith("    " & path, f.Text)
        f.MenuItem15.PerformClick() : Assert.EndsWith("    " & path, f.Text)   ' a language switch keeps it
        ' New leaves the opened file alone and draws the new connection.
        f.ExecuteCommand("NewFile")
        Assert.Equal("", Member(f, "CurrentFile"))
        Assert.Same(f.Connection, Common.knot.connection)
    End Sub

    ' Started with a plain file path (no "-p ", no "#"), as a file association does.
    <Fact>
    Public Sub StartWithAPlainFilePathOpensIt()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "bracing plain.brc")
        Call New BracingFileExporter().Save(file, New BracingConnection)
        Dim p = BeamOnBeamTests.StartProgram("Bracing.exe", file)
        Try
            Dim main As String = BeamOnBeamTests.MainWindowShowing(file)
            Assert.NotNull(main)                  ' the title shows the opened file
        Finally
            If Not p.HasExited Then p.Kill()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub PlateThicknessShowsOverThePlateControlAndIsSavedAndReopened()
        Dim f = NewForm()
        f.PlateSteelQualityCombobox.SelectedItem = "S275"
        Assert.Equal(430.0, f.Connection.Data.Plate.fu)             ' EN 1993-1-1 Table 3.1
        Enter(f.ThicknessTextBox, "8")
        Assert.Equal(8.0, f.Connection.Data.Thickness)
        Assert.Equal(8.0, f.Connection.Data.Plate.thickness)
        Assert.Equal("8", f.tPlateTextBox.Text)
        ' The program's read-only thickness and height boxes lie on top of the plate control's own.
        For Each pair In {Tuple.Create(f.tPlateTextBox, "thicknessTextBox"), Tuple.Create(f.hTextBox, "heightTextBox")}
            Dim own As Control = f.PlateBolts1.Controls.Find(pair.Item2, True).Single()
            Assert.Equal(pair.Item1.Bounds, New Rectangle(f.PlateBolts1.Location + CType(own.Location, Size), own.Size))
            Assert.True(f.TabPage4.Controls.GetChildIndex(pair.Item1) < f.TabPage4.Controls.GetChildIndex(f.PlateBolts1))
        Next
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bracing_thickness.brc")
        IO.File.Delete(path)
        f.SaveFileDialog.FileName = path
        Using a As New Answers("Save")
            f.ExecuteCommand("SaveFileAs")
        End Using
        Dim g = NewForm()
        g.OpenFileDialog.FileName = path
        Using a As New Answers("No", "Open")
            g.ExecuteCommand("OpenFile")
        End Using
        Assert.Equal(8.0, g.Connection.Data.Thickness)
        Assert.Equal("8", g.tPlateTextBox.Text)
        Assert.Equal(430.0, g.PlateBolts1.values.fu)
    End Sub

    <Theory>
    <InlineData("1", 1, 1)>
    <InlineData("2", 0, 1)>
    <InlineData("3", 0, 0)>
    Public Sub DxfExportDrawsBracePlateBoltsAndMembers(type As String, columns As Integer, beams As Integer)
        Dim f = NewForm()
        Radio(f, type).Checked = True
        f.SectionsControl1.LoadValues(New Sectionsvalues With {.L = True, .SectionName = "L100X10"})
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bracing_" & type & ".dxf")
        IO.File.Delete(path)
        f.SaveDXFFile.FileName = path
        Using a As New Answers("Save")
            f.Export_to_DXF()
        End Using
        Dim dxf As String = IO.File.ReadAllText(path)
        Dim count = Function(word As String) (dxf.Length - dxf.Replace(word, "").Length) \ word.Length
        Assert.Contains("Brace L100X10", dxf)
        Assert.Equal(columns, count("Column HE300B"))
        Assert.Equal(beams, count("Beam IPE300"))
        ' 2 x 2 bolts on the plate, each a red shank and washer circle.
        Dim l = IO.File.ReadAllLines(path)
        Assert.Equal(8, Enumerable.Range(0, l.Length - 4).Count(Function(i) l(i) = "CIRCLE" AndAlso l(i + 3).Trim() = "62" AndAlso l(i + 4) = "1"))
    End Sub

    <Fact>
    Public Sub DemoRefusesDxfAndKeepsItsLoadCases()
        Dim f = NewForm(500)
        Using a As New Answers("OK")
            f.ExecuteCommand("DXF")
            Assert.Equal({"Demo version: You can not create .dxf files in the demo version"}, a.Shown)
        End Using
        Run(f, "Timer2_Tick", f, EventArgs.Empty)
        Assert.Equal({"lc1", "lc2"}, f.Connection.LoadCases.Cast(Of LoadCaseN)().Select(Function(l) l.ID).ToArray())
        Assert.Equal(100.0, CType(f.Connection.LoadCases(1), LoadCaseN).Ned1)
        Assert.False(f.LoadCasesGrid1.Enabled)
    End Sub

    <Fact>
    Public Sub LanguageMenusRelabelTheForm()
        Dim f = NewForm()
        f.MenuItem15.PerformClick()
        Assert.Equal({"Αρχείο", "Υπολογισμός κατά ΕΚ3"}, {f.MenuItem1.Text, f.Button1.Text})
        f.MenuItem16.PerformClick()
        Assert.Equal({"File", "Calculate (EC3)"}, {f.MenuItem1.Text, f.Button1.Text})
    End Sub

    <Fact>
    Public Sub AboutMenuShowsAboutForm()
        Dim f = NewForm()
        Using a As New Answers("OK")
            f.MenuItem13.PerformClick()
            Assert.Equal({"About: AboutForm"}, a.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingAChangedConnectionOffersToSave()
        Dim f = NewForm()
        Enter(f.AngleTextBox, "30")
        Dim e As New ComponentModel.CancelEventArgs
        Using a As New Answers("Cancel")
            Run(f, "Form1_Closing", f, e)
            Assert.Equal({"Save: Do you want to save your project to a new file?"}, a.Shown)
        End Using
        Assert.True(e.Cancel)
    End Sub

    ''' <summary>
    ''' A plate weld throat must lie between 3 mm and 0.7 times the thinner part it joins (plate
    ''' 6 mm, HE300B flange 19 mm). Type 2 has no column and, without a beam, nothing but the plate
    ''' limits the weld.
    ''' </summary>
    <Theory>
    <InlineData("1", 300, 5, "Weld thickness exceeds upper bound, maximum = 4.2[between steel plate and column]")>
    <InlineData("2", 0, 4, Nothing)>
    <InlineData("2", 300, 2, "Weld thickness exceeds lower bound, minimum = 3[between steel plate and column]")>
    Public Sub PlateWeldThroatLimits(type As String, beamDepth As Double, a As Double, expected As String)
        Dim f = NewForm()
        f.Connection.Data.Beam.h = beamDepth
        Radio(f, type).Checked = True
        Enter(f.aTextBox, CStr(a))
        Dim weldLines = f.InputErrors1.Lines.Cast(Of String)().Where(Function(l) l.Contains("between steel plate and")).ToArray()
        If expected Is Nothing Then Assert.Empty(weldLines) Else Assert.Equal({expected}, weldLines)
    End Sub

End Class
