Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Imports DXF


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a vertical dimension into vDXF. It adds a line from (x1,y1) to (x2,y2), an outlined
    ''' circle with crosshair arms at each end, a solid yellow disc at each end, and the label left
    ''' of the midpoint. Only the x1 = x2 case is handled; for any other pair the method returns
    ''' without adding anything, not even an empty block.
    ''' </summary>
    Private Sub VerDimLine(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' Both sizes are local and reset on every call, so every dimension gets the same end
        ' markers however far apart its points are. For example, two points only 10 units apart
        ' get circles of radius 6.1 each, which overlap.
        Dim tickLength, endRadius As Double
        ' data stays Nothing until the x1 = x2 branch creates it, and every entity below is built
        ' through it, so any new drawing step must sit inside that branch or create its own
        ' DXFData.
        Dim data As DXFData
        ' spdata is declared As Object, so with Option Strict Off its X and Y assignments are
        ' late-bound on each DXFPoint.
        Dim spdata As Object

        ' tickLength is the crosshair arm length and endRadius is both the circle radius and the fan radius.
        ' With 10.2 and 6.1, each arm reaches 4.1 beyond the circle.
        tickLength = 10.2
        ' The worked numbers in the comments below use x1 = x2 = 100, y1 = 0 and y2 = 200, an
        ' upward dimension. With these sizes the first circle meets the horizontal axis at (93.9,
        ' 0), and the left arm ends at (89.8, 0).
        endRadius = 6.1
        ' This is an exact Double comparison. Two x values computed by different arithmetic can
        ' differ in the last bit, and then the whole dimension is silently skipped.
        If x1 = x2 Then
            ' The block holds the dimension line, both circles, all six crosshair arms and the
            ' label, in that order.
            vDXF.BeginBlock("")
            ' vDXF is declared ByRef, yet the method only calls members on it and never assigns
            ' it. Every Add call therefore goes to the same object the caller passed, and the
            ' caller's reference is left as it was.
            data = New DXFData
            ' Block entities use the literal colour number 2, while the hatches further down
            ' convert Color.Yellow through DXFExport.ColorToDXF. Changing one of these does not
            ' change the other.
            data.color = 2
            data.point.X = x1
            data.point.Y = y1
            data.point1.X = x2
            data.point1.Y = y2
            ' The endpoints come straight from the arguments, so the line runs in argument order,
            ' from (100, 0) to (100, 200) in the example. When y1 = y2 the line has zero length,
            ' but the circles, arms, label and hatches are still all added.
            vDXF.AddLine(data)

            ' The same DXFData instance is reused for every entity. Each one starts from Clear()
            ' and then sets every field it uses.
            data.Clear()
            ' The colour is set again after each Clear, so no entity relies on whatever Clear
            ' leaves in color.
            data.color = 2
            data.point.X = x1
            data.point.Y = y1
            ' Both circles use endRadius, the same radius as the yellow fan, so each outline surrounds
            ' its filled disc.
            data.radius = endRadius
            ' In the example this circle is centred at (100, 0) and spans y from -6.1 to 6.1, so
            ' the first 6.1 units of the dimension line lie inside it.
            vDXF.AddCircle(data)
            data.Clear()
            data.color = 2
            data.point.X = x2
            data.point.Y = y2
            data.radius = endRadius
            ' This circle is centred on the given second point whichever way the line runs; in the
            ' example it spans y from 193.9 to 206.1 around (100, 200).
            vDXF.AddCircle(data)

            ' Crosshair arms at the first point go left, right and down only. No separate up arm
            ' is drawn; the dimension line covers that direction only when y2 lies above y1.
            data.Clear()
            data.color = 2
            data.point.X = x1
            data.point.Y = y1
            data.point1.X = x1 - tickLength
            data.point1.Y = y1
            ' Every arm starts at the centre point, not at the circle, so its first 6.1 units run
            ' across the yellow disc. Example: from (100, 0) to (89.8, 0).
            vDXF.AddLine(data)

            data.Clear()
            data.color = 2
            data.point.X = x1
            data.point.Y = y1
            data.point1.X = x1 + tickLength
            data.point1.Y = y1
            ' Together with the left arm this forms a horizontal bar 20.4 units long, centred on
            ' the end point; in the example it ends at (110.2, 0).
            vDXF.AddLine(data)

            data.Clear()
            data.color = 2
            data.point.X = x1
            data.point.Y = y1
            data.point1.X = x1
            data.point1.Y = y1 - tickLength
            ' In the example this arm runs to (100, -10.2), away from the line past the bottom
            ' end. For a downward dimension (y2 below y1) it instead runs back along the line.
            vDXF.AddLine(data)

            ' At the second point the arms go up, left and right, mirroring the first point. The
            ' dimension line covers the down direction only when y2 lies above y1.
            data.Clear()
            data.color = 2
            data.point.X = x2
            data.point.Y = y2
            data.point1.X = x2
            data.point1.Y = y2 + tickLength
            ' In the example this goes from (100, 200) to (100, 210.2), beyond the top end. If y2
            ' is below y1, it points back along the line toward the first point and overlaps it.
            vDXF.AddLine(data)

            data.Clear()
            data.color = 2
            data.point.X = x2
            data.point.Y = y2
            data.point1.X = x2 - tickLength
            data.point1.Y = y2
            ' Example: from (100, 200) to (89.8, 200), the same length and direction as the first
            ' point's left arm.
            vDXF.AddLine(data)

            data.Clear()
            data.color = 2
            data.point.X = x2
            data.point.Y = y2
            data.point1.X = x2 + tickLength
            data.point1.Y = y2
            ' Example: ends at (110.2, 200). After this the block holds seven lines and two
            ' circles.
            vDXF.AddLine(data)

            data.Clear()
            data.color = 2
            ' The label's X is shifted left of the line by a 10-unit gap plus 10 units per
            ' character, so longer text ends near the line. For example, with x1 = x2 = 100 and
            ' text "250", X = 100 - 10 - 30 = 60. text must not be Nothing, because text.Length
            ' would throw.
            data.point.X = (x1 + x2) / 2 - 10 - text.Length * 10
            ' The label Y is the midpoint of the two end points, so it sits halfway along the line
            ' whichever end is higher.
            data.point.Y = (y1 + y2) / 2
            ' text is stored unchanged, with no trimming, so leading or trailing spaces count
            ' toward the 10-units-per-character X shift just like visible characters.
            data.text = text
            ' Height 12 matches the 10-units-per-character allowance used for the X shift above.
            data.height = 12
            ' With text "250" in the example, the label anchor is (60, 100), halfway up the
            ' 200-unit line. This is the tenth and last entity in the block: one dimension line,
            ' two circles, six arms and one label.
            vDXF.AddText(data)
            ' The yellow hatches below are added after EndBlock, outside the Begin/End pair that
            ' holds the line, circles, arms and label.
            vDXF.EndBlock()

            spdata = New DXFPoint

            ' Each end gets a filled disc built as a fan of 16 triangles, four per quadrant. Every
            ' triangle has its apex at the end point and takes the next two rim points in the
            ' order (0, 6.1), (2, 5.8), (4, 4.5), (5.5, 2.5), (6.1, 0), mirrored into each
            ' quadrant. Neighbouring triangles share an edge, so together they cover the whole
            ' disc inside the circle.
            data.Clear()
            ' Every hatch passes the same Color.Yellow to ColorToDXF, which is called on the
            ' DXFExport type rather than on vDXF.
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            ' count is kept equal to the number of point lists in points: one list holding three
            ' vertices per hatch.
            data.count = 1
            ' points is an ArrayList of vertex lists. Here it gets exactly one inner ArrayList,
            ' matching count = 1, and that inner list then receives three vertices.
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            ' ArrayList items come back as Object, so data.points(0) is cast to ArrayList before
            ' each Add. The first vertex of every triangle is the centre, (100, 0) in the example.
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1 + endRadius
            ' Example: (100, 6.1), the top of the circle, where the dimension line leaves the
            ' first disc.
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            ' Only the Y values that use endRadius follow it. The X offsets (2, 4, 5.5) and the fixed
            ' 2.5 are tuned for endRadius = 6.1, so the fan vertices sit within about 0.1 of that
            ' circle: (-2, 5.8) is at radius 6.13 and (-5.5, 2.5) at 6.04. Changing endRadius alone
            ' leaves the fan no longer matching the circle.
            spdata.X = x1 - 2
            spdata.Y = y1 + endRadius - 0.3
            ' Example: (98, 5.8).
            CType(data.points(0), ArrayList).Add(spdata)
            ' Each hatch sets style to 0 just before AddHatch, after its colour, count and points,
            ' so all 32 hatches differ only in their vertices.
            data.style = 0
            ' This is the first of the 16 triangles around the first end point.
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 2
            spdata.Y = y1 + endRadius - 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 4
            spdata.Y = y1 + endRadius - 1.6
            ' y1 + endRadius - 1.6 evaluates to y1 + 4.5 with endRadius 6.1; the example vertex is
            ' (96, 4.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 4
            spdata.Y = y1 + endRadius - 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 5.5
            spdata.Y = y1 + 2.5
            ' Example: (94.5, 2.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 5.5
            spdata.Y = y1 + 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - endRadius
            spdata.Y = y1
            ' Example: (93.9, 0), the leftmost point of the circle, which lies under the left
            ' crosshair arm.
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            ' After this fourth hatch the upper-left quadrant is filled, from the top of the
            ' circle round to its left side.
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            ' This is the upper-right quadrant of the first disc, mirroring the four upper-left
            ' triangles by flipping the sign of X.
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1 + endRadius
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 2
            spdata.Y = y1 + endRadius - 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            ' Mirroring changes the winding. In a y-up frame, centre, top, then (x1 + 2, ...) runs
            ' clockwise, while the matching upper-left triangle runs counter-clockwise.
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 2
            spdata.Y = y1 + endRadius - 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 4
            spdata.Y = y1 + endRadius - 1.6
            ' Example: (104, 4.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 4
            spdata.Y = y1 + endRadius - 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 5.5
            spdata.Y = y1 + 2.5
            ' Example: (105.5, 2.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 5.5
            spdata.Y = y1 + 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            ' Example: (106.1, 0), the rightmost point of the circle, under the right arm.
            spdata.X = x1 + endRadius
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            ' This completes the upper half of the first disc: eight triangles from (93.9, 0) over
            ' the top to (106.1, 0).
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            ' This is the lower-left quadrant, mirroring the upper-left triangles by flipping the
            ' sign of Y; here the rim runs from (0, -6.1) to (-6.1, 0).
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1
            ' Example: (100, -6.1), the bottom of the circle. In this half endRadius is
            ' subtracted, so the +0.3 and +1.6 below move the vertices back toward the centre.
            spdata.Y = y1 - endRadius
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 2
            ' y1 - endRadius + 0.3 evaluates to y1 - 5.8; the example vertex is (98, -5.8).
            spdata.Y = y1 - endRadius + 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 2
            spdata.Y = y1 - endRadius + 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 4
            ' Example: (96, -4.5).
            spdata.Y = y1 - endRadius + 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 4
            spdata.Y = y1 - endRadius + 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 5.5
            ' Example: (94.5, -2.5).
            spdata.Y = y1 - 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - 5.5
            spdata.Y = y1 - 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 - endRadius
            ' Example: (93.9, 0). This is the same vertex that closes the upper-left quadrant, so
            ' the two left quadrants meet on the horizontal axis without a gap.
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            ' This is the lower-right quadrant, with both signs flipped relative to upper-left.
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1
            ' Example: (100, -6.1), the vertex the first lower-left triangle also starts from.
            spdata.Y = y1 - endRadius
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 2
            spdata.Y = y1 - endRadius + 0.3
            ' Example: (102, -5.8). In a y-up frame this triangle runs counter-clockwise, the same
            ' winding as the upper-left triangles.
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 2
            spdata.Y = y1 - endRadius + 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 4
            ' Example: (104, -4.5).
            spdata.Y = y1 - endRadius + 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 4
            spdata.Y = y1 - endRadius + 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 5.5
            ' Example: (105.5, -2.5).
            spdata.Y = y1 - 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x1
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + 5.5
            spdata.Y = y1 - 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x1 + endRadius
            ' Example: (106.1, 0), shared with the last upper-right triangle.
            spdata.Y = y1
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            ' This is the sixteenth hatch for the first end, completing the disc around (x1, y1).
            vDXF.AddHatch(data)

            ' The second end point gets the same 16-triangle fan as the first, with x2 and y2 in
            ' place of x1 and y1 and identical offsets, so both discs are the same size.
            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2 + endRadius
            ' From here every vertex uses x2 and y2. In the example the centre is (100, 200) and
            ' this rim vertex is (100, 206.1).
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 2
            spdata.Y = y2 + endRadius - 0.3
            ' Example: (98, 205.8).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 2
            spdata.Y = y2 + endRadius - 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 4
            spdata.Y = y2 + endRadius - 1.6
            ' Example: (96, 204.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 4
            spdata.Y = y2 + endRadius - 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 5.5
            spdata.Y = y2 + 2.5
            ' Example: (94.5, 202.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 5.5
            spdata.Y = y2 + 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - endRadius
            spdata.Y = y2
            ' Example: (93.9, 200), under the second point's left arm.
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2 + endRadius
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 2
            spdata.Y = y2 + endRadius - 0.3
            ' Example: (102, 205.8).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 2
            spdata.Y = y2 + endRadius - 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 4
            spdata.Y = y2 + endRadius - 1.6
            ' Example: (104, 204.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 4
            spdata.Y = y2 + endRadius - 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 5.5
            spdata.Y = y2 + 2.5
            ' Example: (105.5, 202.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 5.5
            spdata.Y = y2 + 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + endRadius
            spdata.Y = y2
            ' Example: (106.1, 200), under the second point's right arm.
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2 - endRadius
            ' Example: (100, 193.9). For the upward example this rim point lies on the dimension
            ' line, where the line enters the second circle.
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 2
            spdata.Y = y2 - endRadius + 0.3
            ' Example: (98, 194.2).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 2
            spdata.Y = y2 - endRadius + 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 4
            spdata.Y = y2 - endRadius + 1.6
            ' Example: (96, 195.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 4
            spdata.Y = y2 - endRadius + 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 5.5
            spdata.Y = y2 - 2.5
            ' Example: (94.5, 197.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - 5.5
            spdata.Y = y2 - 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 - endRadius
            spdata.Y = y2
            ' Example: (93.9, 200), shared with the upper-left quadrant of the second disc.
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2 - endRadius
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 2
            spdata.Y = y2 - endRadius + 0.3
            ' Example: (102, 194.2).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 2
            spdata.Y = y2 - endRadius + 0.3
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 4
            spdata.Y = y2 - endRadius + 1.6
            ' Example: (104, 195.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 4
            spdata.Y = y2 - endRadius + 1.6
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 5.5
            spdata.Y = y2 - 2.5
            ' Example: (105.5, 197.5).
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            vDXF.AddHatch(data)

            data.Clear()
            data.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            spdata = New DXFPoint
            spdata.X = x2
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + 5.5
            spdata.Y = y2 - 2.5
            CType(data.points(0), ArrayList).Add(spdata)
            spdata = New DXFPoint
            spdata.X = x2 + endRadius
            spdata.Y = y2
            CType(data.points(0), ArrayList).Add(spdata)
            data.style = 0
            ' This is the last of the 32 hatches. With the ten block entities, each call that
            ' passes the x1 = x2 test makes 42 Add calls on vDXF.
            vDXF.AddHatch(data)
        End If
    End Sub

End Class
