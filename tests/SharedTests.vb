Imports System.Collections
Imports System.Reflection
Imports Common
Imports Tao.OpenGl

''' <summary>
''' Exercises shared parts of the program from the test side. A DXF export is written to a temp file
''' and read back as code/value pairs, and a licence validator is given a plain text file. The
''' OpenGL form is driven through its private ResizeScene and DrawScene by reflection, so a frame
''' can be measured as a count of non-black pixels. The drawing tests set the shared knot.connection
''' and knot.loads before calling Draw, so they depend on that global state. The window tests pump
''' messages with Application.DoEvents or a timer so that layout and modal dialogs can run.
''' </summary>
Public Class SharedTests

    ''' <summary>The (code, value) pairs of an ASCII DXF file.</summary>
    Private Shared Function DxfPairs(ByVal path As String) As List(Of KeyValuePair(Of Integer, String))
        ' ASCII DXF alternates a group-code line with a value line, so the lines are taken two at
        ' a time; with 5 lines i runs 0 and 2, giving 2 pairs, and a trailing lone line is
        ' dropped.
        Dim lines() As String = IO.File.ReadAllLines(path)
        Dim pairs As New List(Of KeyValuePair(Of Integer, String))
        For i As Integer = 0 To lines.Length - 2 Step 2
            ' Only the code line is trimmed, and CInt throws on a non-numeric code; values stay
            ' raw, which is why later lookups trim or parse them.
            pairs.Add(New KeyValuePair(Of Integer, String)(CInt(lines(i).Trim()), lines(i + 1)))
        Next
        Return pairs
    End Function

    <Fact>
    Public Sub DxfFileReadsBackWithEachEntity()
        Dim vDXF As New DXF.DXFExport
        Dim data As New DXF.DXFData
        data.color = 2
        data.point.X = 0 : data.point.Y = 0 : data.point1.X = 100 : data.point1.Y = 50
        vDXF.AddLine(data)
        ' Every entity reuses the one DXFData, so it is cleared before the next entity is filled
        ' in.
        data.Clear()
        data.point.X = 10 : data.point.Y = 10 : data.radius = 6.1
        vDXF.AddCircle(data)
        data.Clear()
        ' The arc runs from 270 to 0, so it crosses the zero angle.
        data.point.X = 20 : data.point.Y = 20 : data.radius = 8 : data.startAngle = 270 : data.endAngle = 0
        vDXF.AddArc(data)
        data.Clear()
        data.point.X = 0 : data.point.Y = 0 : data.point1.X = 30 : data.point1.Y = 40
        vDXF.AddRectangle(data)
        ' The text added between BeginBlock and EndBlock is expected in the BLOCKS section, with
        ' an INSERT in ENTITIES.
        vDXF.BeginBlock("")
        data.Clear()
        data.point.X = 5 : data.point.Y = 60 : data.text = "120" : data.height = 12
        vDXF.AddText(data)
        vDXF.EndBlock()
        data.Clear()
        ' Later the SOLID's group 62 is expected to read 2, so this conversion must give ACI 2 for
        ' yellow.
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        ' points holds one ring per count; here a single ring of the four corners of a 40 by 20
        ' box.
        data.points.Add(New ArrayList)
        For Each xy As Double() In New Double()() {New Double() {0, 0}, New Double() {40, 0}, New Double() {40, 20}, New Double() {0, 20}}
            Dim p As Object = New DXF.DXFPoint
            p.X = xy(0)
            p.Y = xy(1)
            CType(data.points(0), ArrayList).Add(p)
        Next
        ' With the solid style the hatch is expected to come out as a SOLID entity.
        data.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(data)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "shared_test.dxf")
        vDXF.SaveToFile(file)

        Dim pairs = DxfPairs(file)
        Dim section As String = ""
        Dim entities As New List(Of String), blockEntities As New List(Of String)
        For i As Integer = 0 To pairs.Count - 1
            ' A code-2 pair directly after a SECTION record names the section; for example, 0
            ' SECTION, 2 ENTITIES, 0 LINE sets ENTITIES at the second pair and records LINE at the
            ' third.
            If pairs(i).Key = 2 AndAlso i > 0 AndAlso pairs(i - 1).Value = "SECTION" Then section = pairs(i).Value
            ' Only code-0 records are entity kinds; SECTION itself is skipped.
            If pairs(i).Key <> 0 OrElse pairs(i).Value = "SECTION" Then Continue For
            ' ENDSEC clears the section before the checks below, so it is never recorded.
            If pairs(i).Value = "ENDSEC" Then section = ""
            If section = "ENTITIES" Then entities.Add(pairs(i).Value)
            If section = "BLOCKS" Then blockEntities.Add(pairs(i).Value)
        Next
        Assert.Equal("EOF", pairs(pairs.Count - 1).Value)
        ' Only membership is checked, so extra entities or a different order still pass.
        For Each kind As String In {"LINE", "CIRCLE", "ARC", "POLYLINE", "SOLID", "INSERT"}
            Assert.Contains(kind, entities)
        Next
        ' The block must hold exactly BLOCK, TEXT and ENDBLK, in that order.
        Assert.Equal({"BLOCK", "TEXT", "ENDBLK"}, blockEntities.ToArray())
        ' The line's end point and the yellow colour (ACI 2) of the hatch.
        Dim lineAt As Integer = pairs.FindIndex(Function(p) p.Value = "LINE")
        ' The end point codes 11 and 21 must fall within the first 9 pairs of the LINE; if one is
        ' missing, Find returns a pair with a Nothing value and Double.Parse throws.
        Dim line = pairs.GetRange(lineAt, 9)
        ' The invariant culture keeps '.' as the decimal separator on any machine locale.
        Assert.Equal(100.0, Double.Parse(line.Find(Function(p) p.Key = 11).Value, Globalization.CultureInfo.InvariantCulture))
        Assert.Equal(50.0, Double.Parse(line.Find(Function(p) p.Key = 21).Value, Globalization.CultureInfo.InvariantCulture))
        Dim solidAt As Integer = pairs.FindIndex(Function(p) p.Value = "SOLID")
        ' Group 62 is the colour code and must appear within the first 4 pairs of the SOLID.
        Assert.Equal("2", pairs.GetRange(solidAt, 4).Find(Function(p) p.Key = 62).Value.Trim())
    End Sub

    <Fact>
    Public Sub ValidatorRefusesLicenceFile()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "data.lic")
        IO.File.WriteAllText(file, "licence")
        Dim validator As New LicenseValidator.Validator()
        Assert.False(validator.Validate(file))
        ' After the refusal this flag must also stay False.
        Assert.False(validator.RennoNix3JSTD)
    End Sub

    ''' <summary>Runs one frame of TaoForm's render path and counts the lit pixels of the GL buffer.</summary>
    Private Shared Function LitPixels(ByVal form As TaoForm) As Integer
        ' ResizeScene runs before DrawScene so the viewport is set before drawing; a renamed
        ' method makes GetMethod return Nothing and Invoke throw.
        For Each name As String In {"ResizeScene", "DrawScene"}
            GetType(TaoForm).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
        Next
        Dim viewport(3) As Integer
        Gl.glGetIntegerv(Gl.GL_VIEWPORT, viewport)
        ' Four bytes per RGBA pixel, indexed from 0; a 376 by 300 viewport gives 451200 bytes.
        Dim pixels(viewport(2) * viewport(3) * 4 - 1) As Byte
        Gl.glReadBuffer(Gl.GL_BACK)
        Gl.glReadPixels(0, 0, viewport(2), viewport(3), Gl.GL_RGBA, Gl.GL_UNSIGNED_BYTE, pixels)
        Dim lit As Integer = 0
        For i As Integer = 0 To pixels.Length - 1 Step 4
            ' Alpha is ignored; CInt widens the sum first, because adding two Bytes in VB
            ' overflows past 255, as 200 + 100 would.
            If CInt(pixels(i)) + pixels(i + 1) + pixels(i + 2) > 0 Then lit += 1
        Next
        Return lit
    End Function

    <Fact>
    Public Sub TaoFormDrawsBeamOnBeamConnection()
        Dim c As New EvlaVo.BeamOnBeamConnection
        With c.Data
            .SecBeam.h = 300 : .SecBeam.b = 150 : .SecBeam.tf = 10.7 : .SecBeam.tw = 7.1
            .MainBeam.h = 300 : .MainBeam.b = 300 : .MainBeam.tf = 19 : .MainBeam.tw = 11
            .Legchannel.b = 90 : .Legchannel.d = 90 : .Legchannel.t = 10 : .Legchannel.L = 160
            .Bolts.d = 12
        End With
        Dim form As New TaoForm
        Try
            knot.connection = c
            ' Before any Draw call the frame must be entirely black.
            Assert.Equal(0, LitPixels(form))
            ' Drawing model 3 must light well over 5000 pixels.
            form.Draw(3, False)
            Assert.True(LitPixels(form) > 5000)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TaoFormDispatchesBracingModel()
        Dim form As New TaoForm
        Try
            knot.connection = New EvlaVo.BracingConnection
            ' Model 7 must reach the bracing drawing and light something.
            form.Draw(7, False)
            Assert.True(LitPixels(form) > 0)
        Finally
            form.Dispose()
        End Try
    End Sub

    ' The 2nd and 3rd views turn a bracing model (7 to 9) as they turn the others: each gives another picture.
    <Fact>
    Public Sub TaoFormTurnsBracingModelForSecondAndThirdView()
        Dim form As New TaoForm
        Try
            knot.connection = New EvlaVo.BracingConnection
            ' With the load arrows the model is no longer symmetric about the brace, so the second
            ' and third views light different counts.
            knot.loads = True
            form.Draw(9, False)
            Dim lit As New List(Of Integer)
            For Each v As String In {"view1", "view2", "view3"}
                ' Each view command changes the picture before it is measured.
                Run(form, "Execute", v)
                lit.Add(LitPixels(form))
            Next
            ' All three counts must differ, so the views cannot repeat a picture.
            Assert.Equal(3, lit.Distinct().Count())
        Finally
            ' Reset in Finally so later tests start without load arrows.
            knot.loads = False
            form.Dispose()
        End Try
    End Sub

    ' With one bolt column a splice plate has its bolts at e1 only; a second column adds a bolt at
    ' the plate's far end, which changes the picture.
    <Fact>
    Public Sub TaoFormDrawsOneBoltColumnForASingleColumnSplice()
        Dim c As New EvlaVo.FlangeWebPlatesBeamsConnection
        With c.Data
            .Beam.h = 300 : .Beam.b = 150 : .Beam.tw = 7.1 : .Beam.tf = 10.7
            .aplate_web = 300 : .bplate_web = 200 : .tplate_web = 20
            .aplate_flange = 300 : .bplate_flange = 150 : .tplate_flange = 20
            For Each p As UILibrary.PlateBoltsValues In {.WebPlate, .FlangePlate}
                ' Both plates get the same single-column layout.
                p.Rows = 2 : p.Columns = 1 : p.e1 = 40 : p.e1tonos = 40 : p.e2 = 40 : p.e2tonos = 40
            Next
        End With
        Dim form As New TaoForm
        Try
            knot.connection = c
            form.Draw(6, False)
            Dim one As Integer = LitPixels(form)
            ' The same connection data is changed and drawn again, so Draw must pick up the
            ' current column count.
            c.Data.WebPlate.Columns = 2 : c.Data.FlangePlate.Columns = 2
            form.Draw(6, False)
            Assert.NotEqual(one, LitPixels(form))
        Finally
            form.Dispose()
        End Try
    End Sub

    ' The GL view fills the client area right of the 24 px toolbar panel, not the outer window.
    <Fact>
    Public Sub TaoFormViewFillsTheClientAreaBesideTheToolbar()
        Dim form As New TaoForm
        Try
            form.ClientSize = New Size(400, 300)
            ' DoEvents lets layout run before the control's size is read; 400 minus the 24 px
            ' panel leaves 376.
            Application.DoEvents()
            ' Single throws unless exactly one such control exists.
            Dim view As Control = form.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "SimpleOpenGlControl")
            Assert.Equal(New Size(376, 300), view.Size)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AboutFormOpensAndCloses()
        Dim about As New AboutForm
        about.LanguageIsGreek = False
        Dim t As New Timer With {.Interval = 200}
        ' The tick runs on the UI thread inside ShowDialog's modal loop; stopping first keeps it
        ' from clicking twice.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               about.AcceptButton.PerformClick()
                           End Sub
        t.Start()
        ' The dialog must report OK when its accept button is clicked.
        Assert.Equal(DialogResult.OK, about.ShowDialog())
        Assert.Equal("About", about.Text)
        about.Dispose()
    End Sub

    <Fact>
    Public Sub PrintFormSaysDatabaseIsMissing()
        ' The folder does not exist, so the database cannot be found.
        Dim missing As String = IO.Path.Combine(IO.Path.GetTempPath(), "no_such_dir", "Connection 1.mdb")
        Dim report As New PrintForm(IO.Path.GetTempPath(), False, missing)
        report.Show()
        Application.DoEvents()
        ' The first label on the form is expected to carry the message.
        Dim message As String = report.Controls.OfType(Of Label)().First().Text
        Assert.Equal("The report database was not found: " & missing, message)
        ' When the file is not found, MdbFile stays empty.
        Assert.Equal("", report.MdbFile)
        report.Close()
        ' Closing a form opened with Show disposes it.
        Assert.True(report.IsDisposed)
    End Sub

End Class
