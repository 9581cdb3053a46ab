Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports Tao.OpenGl
Imports BeamColumnPlate

''' <summary>
''' Program 001 (beam to column connection with a fin plate), driven through its Form1 without
''' showing it. The default connection: IPE300 beam (h 300, tw 7.1), HE300B column, plate
''' 130 x 160 x 20 S235 (fu 360) with 2 x 2 M20 8.8 bolts (d0 22), e1 = e1' = 30, e2 = e2' = 40.
''' </summary>
Public Class BeamColumnPlateTests

    ''' <summary>
    ''' Answers the modal windows a job opens, as a user would: types fileName into a file dialog
    ''' and presses its default button, presses OK elsewhere. Captions holds their titles.
    ''' </summary>
    Private Class Answers
        Implements IDisposable
        Public Captions As New List(Of String)
        Private ReadOnly fileName As String

        Public Sub New(Optional ByVal fileName As String = Nothing)
            Me.fileName = fileName
            AddHandler Application.Idle, AddressOf Answer
        End Sub

        Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                If Not f.Modal OrElse Not f.Visible Then Continue For
                Captions.Add(f.Text)
                Dim box As ComboBox = FindCombo(f)
                If fileName IsNot Nothing AndAlso box IsNot Nothing Then box.Text = fileName
                If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
            Next
        End Sub

        Private Shared Function FindCombo(ByVal c As Control) As ComboBox
            For Each child As Control In c.Controls
                If TypeOf child Is ComboBox AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return CType(child, ComboBox)
                Dim found As ComboBox = FindCombo(child)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            RemoveHandler Application.Idle, AddressOf Answer
        End Sub
    End Class

    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Types V into the grid's first row, as a user edits the load case.</summary>
    Private Shared Sub SetLoad(ByVal form As Form1, ByVal V As Double)
        Dim grid As UILibrary.LoadCasesGridV = Find(Of UILibrary.LoadCasesGridV)(form, "LoadCasesGrid1")
        Find(Of DataGridView)(grid, "DataGridView1").Rows(0).Cells("Ved").Value = V.ToString()
    End Sub

    <Fact>
    Public Sub Start_BuildsTheDefaultConnectionIn3D()
        Using form As New Form1
            Gl.glDeleteLists(1, 1)
            form.ExecuteCommand("Draw")
            Assert.True(Gl.glIsList(1))
            Assert.Equal("IPE300", form.Connection.Data.Beam.SectionName)
        End Using
    End Sub

    <Fact>
    Public Sub LoadCaseEditedInGrid_ReachesConnection()
        Using form As New Form1
            SetLoad(form, 150)
            Assert.Equal(1, form.Connection.LoadCases.Count)
            Assert.Equal(150.0, CType(form.Connection.LoadCases(0), UILibrary.LoadCaseV).Ved)
        End Using
    End Sub

    <Fact>
    Public Sub InputCheck_PlateHigherThanBeamAllows_OpensErrorPanel()
        Using form As New Form1
            ' IPE300: c = tf + r = 10.7 + 15 = 25.7, h - 2c = 300 - 51.4 = 248.6 < 320.
            form.Connection.Data.Plate.height = 320
            SetLoad(form, 100)
            Assert.Contains("Plate height > h-2c of beam", Find(Of UILibrary.InputErrors)(form, "InputErrors1").Lines.Cast(Of String)())
            Assert.Equal("X", Find(Of TabControl)(form, "TabControl2").TabPages(0).Text)
        End Using
    End Sub

    ''' <summary>
    ''' The plate's e1 runs across the shear: EN 1993-1-8 Table 3.3 asks e2 >= 1.2 d0 = 1.2 x 22 =
    ''' 26.4 there, so 20 typed into the plate control is too small and 30 is enough.
    ''' </summary>
    <Fact>
    Public Sub PlateEdgeDistanceTyped_ErrorPanelReportsItThenClears()
        Using form As New Form1
            Dim e1 As TextBox = Find(Of TextBox)(Find(Of UILibrary.PlateBolts)(form, "PlateBolts1"), "e1TextBox")
            Dim shown As TextBox = Find(Of TextBox)(Find(Of UILibrary.InputErrors)(form, "InputErrors1"), "TextBox1")
            Dim tab As TabPage = Find(Of TabControl)(form, "TabControl2").TabPages(0)
            e1.Text = "20"
            Assert.Equal({"Edge bolt distance normal to force direction exceeds lower bound, minimum = 26.4"}, shown.Lines)
            Assert.Equal("X", tab.Text)
            e1.Text = "30"
            Assert.Empty(shown.Lines)
            Assert.Equal("Input errors", tab.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A plate 260 high on the IPE300: h - 2c = 300 - 2 x (10.7 + 15) = 248.6 &lt; 260. After Greek
    ''' is chosen from the Language menu the error panel says so in Greek.
    ''' </summary>
    <Fact>
    Public Sub GreekChosen_ErrorPanelSpeaksGreek()
        Using form As New Form1
            Find(Of TextBox)(Find(Of UILibrary.PlateBolts)(form, "PlateBolts1"), "heightTextBox").Text = "260"
            CType(Member(form, "MenuItem15"), ToolStripMenuItem).PerformClick()
            Assert.Equal({"Ύψος ελάσματος > h-2c δοκού"}, Find(Of TextBox)(Find(Of UILibrary.InputErrors)(form, "InputErrors1"), "TextBox1").Lines)
        End Using
    End Sub

    ''' <summary>
    ''' Bearing, EN 1993-1-8 Table 3.4, on the thinner ply (web 7.1 x 360 &lt; plate 20 x 360):
    ''' k1 = min(2.8 x 30/22 - 1.7, 2.5) = 2.1182 for both columns; ab = min(ad, fub/fu, 1) with
    ''' ad = e1/(3 d0) = 40/66 = 0.6061 (end row) and p1/(3 d0) - 1/4 = 80/66 - 0.25 = 0.9621.
    ''' Fb,Rd = 2 x 2.1182 x (0.6061 + 0.9621) x 0.36 x 20 x 7.1 / 1.25 = 271.688 kN; 100/271.688 = 0.368.
    ''' </summary>
    <Fact>
    Public Sub Calculate_ShowsBearingOfTheLoadCase()
        Using form As New Form1
            SetLoad(form, 100)
            form.ExecuteCommand("Calculate")
            Dim o As EvlaVo.BeamColumnPlateOutputs = CType(form.Connection.Outputs(0), EvlaVo.BeamColumnPlateOutputs)
            Assert.Equal(271.688, o.BearingStrength, 2)
            Assert.Contains("Bearing capacity: 0.368", Find(Of TextBox)(form, "OutputsTextBox").Lines)
            ' Weld normal stress, 4.5.3.2(6): 0.9 fu / gamma_M2 = 0.9 x 0.36 / 1.25 = 0.259 (not 0.288)
            Assert.Contains("Weld direct strength: 0.259", Find(Of TextBox)(form, "OutputsTextBox").Lines)
        End Using
    End Sub

    <Fact>
    Public Sub SaveThenOpenInNewStart_RestoresTheLoadCases()
        Dim file As String = Path.Combine(Path.GetTempPath(), "bcp" & Guid.NewGuid().ToString("N") & ".ecp3j01")
        Try
            Using form As New Form1
                SetLoad(form, 120)
                Using New Answers(file)
                    form.ExecuteCommand("SaveFileAs")
                End Using
            End Using
            Using form As New Form1
                Using New Answers(file)
                    form.ExecuteCommand("OpenFile")
                End Using
                Assert.Equal(120.0, CType(form.Connection.LoadCases(0), UILibrary.LoadCaseV).Ved)
                Assert.Equal("120", CStr(Find(Of DataGridView)(form, "DataGridView1").Rows(0).Cells("Ved").Value))
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>A DXF file as a reader sees it: each entity's type with its numeric group codes.</summary>
    Private Shared Function ReadDxf(ByVal file As String) As List(Of KeyValuePair(Of String, Dictionary(Of Integer, Double)))
        Dim lines As String() = IO.File.ReadAllLines(file)
        Dim list As New List(Of KeyValuePair(Of String, Dictionary(Of Integer, Double)))
        For i As Integer = 0 To lines.Length - 2 Step 2
            Dim code As Integer = Integer.Parse(lines(i).Trim())
            Dim d As Double
            If code = 0 Then
                list.Add(New KeyValuePair(Of String, Dictionary(Of Integer, Double))(lines(i + 1).Trim(), New Dictionary(Of Integer, Double)))
            ElseIf list.Count > 0 AndAlso Double.TryParse(lines(i + 1), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
                list.Last().Value(code) = d
            End If
        Next
        Return list
    End Function

    <Fact>
    Public Sub ExportToDxf_DrawsEveryBoltEndOn()
        Dim file As String = Path.GetTempFileName()
        Try
            Using form As New Form1
                form.Export_to_DXF(file)
            End Using
            Dim dxf = ReadDxf(file)
            Assert.Equal("EOF", dxf.Last().Key)
            ' Bolt holes of d = 20 in the elevation: 2 rows x 2 columns.
            Assert.Equal(4, dxf.Where(Function(e) e.Key = "CIRCLE" AndAlso e.Value(40) = 10).Count())
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>
    ''' A tube column (200 x 200 x 10, r 10) is drawn in plan at its place right of the other views:
    ''' x2 = 130 + 300 + 300 + 100 = 830, x3 = 830 + 100 + 300 + 200 = 1430, corner (1230, 100), so
    ''' its top edge runs from 1240 to 1420 at y = 100.
    ''' </summary>
    <Fact>
    Public Sub ExportToDxf_TubeColumnDrawnAtItsPlace()
        Dim file As String = Path.GetTempFileName()
        Try
            Using form As New Form1
                With form.Connection.Data.Column
                    .isO = True
                    .h = 200 : .b = 200 : .tw = 10 : .tf = 10 : .r = 10
                End With
                form.Export_to_DXF(file)
            End Using
            Assert.True(ReadDxf(file).Any(Function(e) e.Key = "LINE" AndAlso e.Value(10) = 1240 AndAlso e.Value(20) = 100 AndAlso e.Value(11) = 1420 AndAlso e.Value(21) = 100))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub Report_WithoutTemplateSaysSoAndOpensNoReportForm()
        Using form As New Form1
            SetLoad(form, 100)
            form.ExecuteCommand("Calculate")
            Using answers As New Answers()
                form.ExecuteCommand("ShowResults")
                Assert.Contains("Error", answers.Captions)
            End Using
            Assert.Empty(Application.OpenForms.OfType(Of Common.PrintForm)())
        End Using
    End Sub

End Class
