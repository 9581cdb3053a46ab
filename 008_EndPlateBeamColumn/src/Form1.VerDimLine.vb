' Writes a vertical dimension into a DXF export: a line between two points that share one X value,
' an outlined circle and three short ticks at each end, and a text label left of the midpoint. The
' outline, ticks and label are written between BeginBlock and EndBlock on the DXFExport object
' passed in. A single DXFData record is cleared and refilled for each entity. After the block is
' closed, each end circle is filled with a fan of yellow triangular hatches whose corners are
' fixed offsets from the end point. If the two X values differ at all, nothing is written.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a vertical dimension between (x1, y1) and (x2, y2). It adds a line, a circle of radius
    ''' endRadius at each end, horizontal and vertical ticks at each end, and a label left of the line's
    ''' midpoint. Each end circle is then filled in yellow.
    ''' </summary>
    Private Sub VerDimLine(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' The comparison is an exact Double equality, so an X difference as small as rounding
        ' noise ends the method silently, with no block, line or hatch written and no error
        ' raised.
        If x1 <> x2 Then Exit Sub
        ' One DXFData record is reused for every entity in this method. Each entity starts with
        ' Clear and then sets its color and geometry again, so the record must not be filled in
        ' any other order.
        Dim data As DXF.DXFData
        ' Declared As Object, so every point.X and point.Y assignment below is late-bound and
        ' resolved at run time against the DXFPoint it currently holds.
        Dim point As Object
        ' endRadius is the radius of both end circles and of the filled discs inside them. tickLength is the
        ' length of the tick lines drawn from each end. With tickLength = 10.2 and endRadius = 6.1, every tick
        ' reaches 4.1 beyond its circle.
        Dim endRadius As Double = 6.1
        Dim tickLength As Double = 10.2
        ' BeginBlock must be matched by the EndBlock after the label. Only the entities added
        ' between the two calls belong to the block.
        vDXF.BeginBlock("")
        data = New DXF.DXFData
        ' Every outline entity (line, circles, ticks) uses color index 2, and it is set again
        ' after each Clear.
        data.color = 2
        data.point.X = x1
        data.point.Y = y1
        data.point1.X = x2
        data.point1.Y = y2
        vDXF.AddLine(data)
        data.Clear()
        data.color = 2
        data.point.X = x1
        data.point.Y = y1
        data.radius = endRadius
        ' Outline circle around the first end point, drawn with the same radius that the yellow
        ' fill later approximates.
        vDXF.AddCircle(data)
        data.Clear()
        data.color = 2
        data.point.X = x2
        data.point.Y = y2
        data.radius = endRadius
        ' Outline circle around the second end point, identical to the first apart from its
        ' centre.
        vDXF.AddCircle(data)
        data.Clear()
        data.color = 2
        data.point.X = x1
        data.point.Y = y1
        ' Horizontal ticks run both ways from each end, for a total span of 2 * tickLength = 20.4 across
        ' the point.
        data.point1.X = x1 - tickLength
        data.point1.Y = y1

        ' Left tick at the first end. With x1 = 100 it runs from 100 to 89.8.
        vDXF.AddLine(data)
        data.Clear()
        data.color = 2
        data.point.X = x1
        data.point.Y = y1
        data.point1.X = x1 + tickLength
        data.point1.Y = y1

        ' Right tick at the first end. With x1 = 100 it runs from 100 to 110.2, completing the
        ' 20.4-wide horizontal bar.
        vDXF.AddLine(data)
        data.Clear()
        data.color = 2
        data.point.X = x1
        data.point.Y = y1
        data.point1.X = x1
        ' The vertical tick at the first end always points toward lower Y. With y1 = 0 it runs to
        ' -10.2.
        data.point1.Y = y1 - tickLength
        vDXF.AddLine(data)


        data.Clear()
        data.color = 2
        data.point.X = x2
        data.point.Y = y2
        data.point1.X = x2
        ' The vertical tick at the second end always points toward higher Y. When y1 < y2 both
        ' vertical ticks point away from the line, e.g. y1 = 0, y2 = 300 gives ticks to -10.2 and
        ' 310.2. When y1 > y2 both lie on top of the dimension line instead.
        data.point1.Y = y2 + tickLength
        vDXF.AddLine(data)

        data.Clear()
        data.color = 2
        data.point.X = x2
        data.point.Y = y2
        data.point1.X = x2 - tickLength
        data.point1.Y = y2
        ' Left tick at the second end, mirroring the one at the first end.
        vDXF.AddLine(data)

        data.Clear()
        data.color = 2
        data.point.X = x2
        data.point.Y = y2
        data.point1.X = x2 + tickLength
        data.point1.Y = y2
        ' Right tick at the second end. Each end now carries two horizontal ticks and one vertical
        ' tick.
        vDXF.AddLine(data)

        data.Clear()
        data.color = 2
        ' The label is shifted left of the midpoint by 10 plus 10 per character. For x1 = x2 =
        ' 100, y1 = 0, y2 = 300 and text "300", it is placed at (60, 150). Empty text gives an X
        ' of midpoint - 10. A Nothing text throws a NullReferenceException here, after the block
        ' has already been opened.
        data.point.X = (x1 + x2) / 2 - 10 - (text.Length * 10)
        ' The label's Y is the plain average of the two end Y values, so its position does not
        ' depend on which end is higher.
        data.point.Y = (y1 + y2) / 2
        data.text = text
        ' The label height of 12 is in drawing units, the same units as endRadius and tickLength.
        data.height = 12
        vDXF.AddText(data)
        ' Closes the block that holds the outline, ticks and label. It must come after the last
        ' entity meant for the block.
        vDXF.EndBlock()

        ' Everything below fills the two end circles. Each end gets 16 yellow triangles fanning
        ' out from its centre: four per quarter, each spanning two neighbouring rim points.
        ' Together they make a 16-sided polygon close to the circle of radius endRadius. With 16
        ' triangles at each of two ends, 32 hatches are added, all after EndBlock, so they are not
        ' part of the block.
        point = New DXF.DXFPoint
        data.Clear()
        ' ColorToDXF turns the System.Drawing yellow into the color value the exporter expects,
        ' and it is set again after every Clear because the record is reused.
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        ' count is 1 and exactly one inner vertex list is added below.
        data.count = 1
        data.points = New ArrayList
        ' points holds a list of vertex lists. Only index 0 is created and filled, and each
        ' triangle gets fresh lists rather than reusing the previous ones.
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        ' The first vertex of every triangle is the circle centre, the shared apex of the fan.
        point.X = x1
        point.Y = y1
        ' The ArrayList elements are typed as Object, so CType is used to reach the inner list
        ' before a vertex is added to it.
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1
        ' Only the rim vertices written with endRadius follow the radius. The fixed offsets (2 and 0.3, 4
        ' and 1.6, 5.5 and 2.5) are tuned for endRadius = 6.1. For example, (-4, 4.5) from the centre is
        ' about 6.02 away and (-2, 5.8) about 6.13. If endRadius changes, these numbers must be rescaled
        ' in all 32 triangles, or the fill will no longer match the circle.
        point.Y = y1 + endRadius
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 2
        point.Y = y1 + endRadius - 0.3
        CType(data.points(0), ArrayList).Add(point)
        ' style is set to 0 for every triangle, always just before AddHatch.
        data.style = 0
        ' The first triangle of the upper-left quarter has corners at the centre, the top point
        ' (x1, y1 + 6.1) and (x1 - 2, y1 + 5.8).
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 2
        point.Y = y1 + endRadius - 0.3
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 4
        point.Y = y1 + endRadius - 1.6
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' It begins at the rim point where the previous triangle ended, (x1 - 2, y1 + 5.8).
        ' Neighbouring triangles share that edge, so the fan leaves no gap between them.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 4
        point.Y = y1 + endRadius - 1.6
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 5.5
        ' (x1 - 5.5, y1 + 2.5) lies about 6.04 from the centre, one of the fixed points near the
        ' rim.
        point.Y = y1 + 2.5
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 5.5
        point.Y = y1 + 2.5
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - endRadius
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' It ends at the leftmost point (x1 - 6.1, y1), closing the upper-left quarter after four
        ' triangles that turn from straight up to straight left.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1 + endRadius
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 2
        point.Y = y1 + endRadius - 0.3
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' The upper-right quarter starts again from the top point and uses the same offsets with X
        ' negated, so its four triangles turn from straight up to straight right.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 2
        point.Y = y1 + endRadius - 0.3
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 4
        point.Y = y1 + endRadius - 1.6
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' Middle triangle of the upper-right quarter, from (x1 + 2, y1 + 5.8) to (x1 + 4, y1 +
        ' 4.5).
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 4
        point.Y = y1 + endRadius - 1.6
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 5.5
        point.Y = y1 + 2.5
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 5.5
        point.Y = y1 + 2.5
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + endRadius
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' It ends at the rightmost point (x1 + 6.1, y1), so the upper half of the first end's fill
        ' is complete.
        vDXF.AddHatch(data)

        ' The lower half mirrors the upper half with the Y offsets negated. The 0.3 and 1.6 are
        ' therefore added to -endRadius instead of subtracted from +endRadius.
        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1 - endRadius
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 2
        point.Y = y1 - endRadius + 0.3
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' The lower-left quarter starts at the bottom point (x1, y1 - 6.1) and moves to (x1 - 2,
        ' y1 - 5.8).
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 2
        point.Y = y1 - endRadius + 0.3
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 4
        point.Y = y1 - endRadius + 1.6
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 4
        point.Y = y1 - endRadius + 1.6
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 5.5
        point.Y = y1 - 2.5
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' (x1 - 5.5, y1 - 2.5) mirrors the upper-left point below the centre, again about 6.04
        ' away.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - 5.5
        point.Y = y1 - 2.5
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 - endRadius
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' The lower-left quarter ends at the same leftmost point as the upper-left quarter, so the
        ' two halves meet along the horizontal through the centre.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1 - endRadius
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 2
        point.Y = y1 - endRadius + 0.3
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' The lower-right quarter starts at the bottom point and runs with positive X offsets.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 2
        point.Y = y1 - endRadius + 0.3
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 4
        point.Y = y1 - endRadius + 1.6
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 4
        point.Y = y1 - endRadius + 1.6
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 5.5
        point.Y = y1 - 2.5
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' Third triangle of the lower-right quarter, from (x1 + 4, y1 - 4.5) to (x1 + 5.5, y1 -
        ' 2.5).
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x1
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + 5.5
        point.Y = y1 - 2.5
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x1 + endRadius
        point.Y = y1
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' It ends at the rightmost point, the sixteenth and last triangle at the first end.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        ' The second end repeats the same sixteen triangles around (x2, y2), in the same quarter
        ' order. Because x1 = x2 is required, only the Y values differ from the first end's fill.
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2 + endRadius
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 2
        point.Y = y2 + endRadius - 0.3
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' First upper-left triangle at the second end: centre, (x2, y2 + 6.1) and (x2 - 2, y2 +
        ' 5.8).
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 2
        point.Y = y2 + endRadius - 0.3
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 4
        point.Y = y2 + endRadius - 1.6
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 4
        point.Y = y2 + endRadius - 1.6
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 5.5
        point.Y = y2 + 2.5
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 5.5
        point.Y = y2 + 2.5
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - endRadius
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' It ends at (x2 - 6.1, y2), closing the upper-left quarter at the second end.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2 + endRadius
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 2
        point.Y = y2 + endRadius - 0.3
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' The upper-right quarter at the second end mirrors its upper-left quarter in X.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 2
        point.Y = y2 + endRadius - 0.3
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 4
        point.Y = y2 + endRadius - 1.6
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 4
        point.Y = y2 + endRadius - 1.6
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 5.5
        point.Y = y2 + 2.5
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 5.5
        point.Y = y2 + 2.5
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + endRadius
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' It ends at (x2 + 6.1, y2), completing the upper half at the second end.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2 - endRadius
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 2
        point.Y = y2 - endRadius + 0.3
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' The lower-left quarter at the second end starts at its bottom point (x2, y2 - 6.1).
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 2
        point.Y = y2 - endRadius + 0.3
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 4
        point.Y = y2 - endRadius + 1.6
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 4
        point.Y = y2 - endRadius + 1.6
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 5.5
        point.Y = y2 - 2.5
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - 5.5
        point.Y = y2 - 2.5
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 - endRadius
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' It ends at the leftmost point, sharing that corner with the upper-left quarter.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2 - endRadius
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 2
        point.Y = y2 - endRadius + 0.3
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' The lower-right quarter at the second end starts again from its bottom point.
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 2
        point.Y = y2 - endRadius + 0.3
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 4
        point.Y = y2 - endRadius + 1.6
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 4
        point.Y = y2 - endRadius + 1.6
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 5.5
        point.Y = y2 - 2.5
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        vDXF.AddHatch(data)

        data.Clear()
        data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)
        point = New DXF.DXFPoint
        point.X = x2
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + 5.5
        point.Y = y2 - 2.5
        CType(data.points(0), ArrayList).Add(point)
        point = New DXF.DXFPoint
        point.X = x2 + endRadius
        point.Y = y2
        CType(data.points(0), ArrayList).Add(point)
        data.style = 0
        ' It ends at (x2 + 6.1, y2), the thirty-second hatch this method writes.
        vDXF.AddHatch(data)
    End Sub
End Class
