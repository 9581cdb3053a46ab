' Writes a horizontal dimension to a DXFExport: a line between two points at the same height, an
' overshooting copy of that line, short vertical ticks, a circle at each end and a centred text
' label, all grouped inside one block opened with BeginBlock and closed with EndBlock. After the
' block is closed, each endpoint is covered by a solid disc made of sixteen filled triangles added
' with AddHatch, four per quadrant, fanning out from the endpoint. A single DXFData instance
' carries the fields for every entity, and each entity starts with Clear before its own fields are
' set. HorDimLine only adds entities to the DXFExport it is given and does not create or save it.
Imports System.Globalization.CultureInfo
Imports System.Threading.Thread
Imports EngineeringDrawingCtrl
Imports System.Drawing
Imports DXF
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " HorDimLine "

    ''' <summary>
    ''' Draws nothing unless both points share a y value. x1 is treated as the left end: with x1
    ''' &gt; x2, the overshoot line from x1 - a to x2 + a lies inside the span rather than beyond
    ''' it. The label goes below the midpoint of the line.
    ''' </summary>
    Private Sub HorDimLine(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, _
                       ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' The test is exact Double equality, so y values that differ only by rounding (such as
        ' 100.0 and 100.00000001) make the call return silently with nothing written; vertical
        ' dimensions are not handled.
        If y1 <> y2 Then Exit Sub

        ' a sets how far the overshoot line runs past each endpoint and also the length of each
        ' tick above and below an endpoint, so each end gets a vertical mark 2a = 20.4 tall.
        Dim a As Double = 10.2
        ' r is the radius of the end circles and of the filled discs added after the block. Only
        ' disc vertices written in terms of r follow it; offsets such as (±5.5, ±2.5) are fixed,
        ' so changing r alone distorts the discs.
        Dim r As Double = 6.1

        ' The two lines, two circles, four ticks and the label are grouped in this block; the
        ' hatches further down are added after EndBlock and are not part of it.
        vDXF.BeginBlock("")

        ' One DXFData is reused for every entity in the method, and each entity begins with Clear
        ' before its fields are filled in; keep that order when adding entities.
        Dim data As New DXFData

        'horizontal line
        data.color = 2
        ' Main dimension line, passed to AddLine as point (start) and point1 (end).
        data.point.X = x1 : data.point.Y = y1
        data.point1.X = x2 : data.point1.Y = y2
        vDXF.AddLine(data)

        ' Circle of radius r centred on the left endpoint; the matching circle on the right
        ' endpoint follows.
        data.Clear()
        data.color = 2
        data.point.X = x1 : data.point.Y = y1
        data.radius = r
        vDXF.AddCircle(data)

        data.Clear()
        data.color = 2
        data.point.X = x2 : data.point.Y = y2
        data.radius = r
        vDXF.AddCircle(data)

        'shifted horizontal line
        data.Clear()
        data.color = 2
        ' This line has the same y as the main line but runs a past each end: for x1 = 0 and x2 =
        ' 500 it spans -10.2 to 510.2, covering the main line and sticking out 10.2 on both sides.
        data.point.X = x1 - a : data.point.Y = y1
        data.point1.X = x2 + a : data.point1.Y = y2
        vDXF.AddLine(data)

        'left extension line
        data.Clear()
        ' Each tick is written as two separate lines, from the endpoint up to y1 + a and from the
        ' endpoint down to y1 - a, giving one vertical mark centred on the endpoint.
        data.color = 2
        data.point.X = x1 : data.point.Y = y1
        data.point1.X = x1 : data.point1.Y = y1 + a
        vDXF.AddLine(data)

        data.Clear()
        data.color = 2
        data.point.X = x1 : data.point.Y = y1
        data.point1.X = x1 : data.point1.Y = y1 - a
        vDXF.AddLine(data)

        'right extension line
        data.Clear()
        ' The same pair of ticks on the right endpoint; y2 equals y1 because of the guard at the
        ' top.
        data.color = 2
        data.point.X = x2 : data.point.Y = y2
        data.point1.X = x2 : data.point1.Y = y2 + a
        vDXF.AddLine(data)

        data.Clear()
        data.color = 2
        data.point.X = x2 : data.point.Y = y2
        data.point1.X = x2 : data.point1.Y = y2 - a
        vDXF.AddLine(data)

        'text
        data.Clear()
        data.color = 2
        ' Centring is an estimate of 14 units per character, not a measured width. For x1 = 0, x2
        ' = 500 and text "250" (3 characters), x = 250 - 3 / 2 * 14 = 229. Because "/" is
        ' floating-point division, odd lengths give half-character offsets.
        data.point.X = (x1 + x2) / 2 - text.Length / 2 * 14
        ' The text sits 30 units below the line; since y1 = y2 the average is just y1, so y1 = 100
        ' puts the text at y = 70.
        data.point.Y = (y1 + y2) / 2 - 30
        data.text = text
        ' Text height is fixed at 12 for every call, whatever the length of the dimension.
        data.height = 12
        vDXF.AddText(data)

        ' Closing the block here means the 32 hatches below are added as separate entities outside
        ' it.
        vDXF.EndBlock()

        ' p is declared As Object, so p.X and p.Y are resolved by late binding at run time, which
        ' compiles only with Option Strict Off. A fresh DXFPoint is created for each vertex before
        ' it is added to a boundary list.
        Dim p As Object = New DXFPoint

        '1 ********************************************************

        data.Clear()
        ' Hatches get their colour through ColorToDXF(Color.Yellow), while the block entities
        ' above set the raw index 2 directly.
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        ' count = 1 matches points holding exactly one inner ArrayList, so each hatch has a single
        ' boundary, here a three-vertex triangle.
        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        ' Every triangle starts at the endpoint itself, so the sixteen triangles fan out around it
        ' like slices: 1-4 fill the upper-left quarter from (x1, y1 + r) round to (x1 - r, y1),
        ' 5-8 fill the upper-right, 9-12 the lower-left and 13-16 the lower-right.
        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 : p.Y = y1 + r
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' Each slice shares its outer edge with the next. This vertex (x1 - 2, y1 + r - 0.3) is
        ' reused as the second vertex of triangle 2, so the quarter fills without gaps between
        ' slices.
        p.X = x1 - 2 : p.Y = y1 + r - 0.3
        CType(data.points(0), ArrayList).Add(p)

        ' style is set to 0 in the same way for all 32 hatches.
        data.style = 0
        ' AddHatch reads the boundary from data.points; the next triangle starts with Clear and a
        ' brand-new points list instead of adding to this one.
        vDXF.AddHatch(data)

        '2 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 2 : p.Y = y1 + r - 0.3
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 4 : p.Y = y1 + r - 1.6
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '3 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 4 : p.Y = y1 + r - 1.6
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' The outer vertices sit close to the radius-6.1 circle: (-2, 5.8) is about 6.13 from the
        ' centre, (-4, 4.5) about 6.02 and (-5.5, 2.5) about 6.04 (the square root of 36.5), so
        ' the disc edge runs slightly inside and outside the circle.
        p.X = x1 - 5.5 : p.Y = y1 + 2.5
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '4 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 5.5 : p.Y = y1 + 2.5
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' Triangle 4 ends on the horizontal through the centre at (x1 - r, y1), which closes the
        ' upper-left quarter.
        p.X = x1 - r : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '5 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' Triangles 5-8 mirror 1-4 across the vertical through x1: they use the same y values with
        ' the sign of each x offset flipped.
        p.X = x1 : p.Y = y1 + r
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 2 : p.Y = y1 + r - 0.3
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '6 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 2 : p.Y = y1 + r - 0.3
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 4 : p.Y = y1 + r - 1.6
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '7 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 4 : p.Y = y1 + r - 1.6
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 5.5 : p.Y = y1 + 2.5
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '8 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 5.5 : p.Y = y1 + 2.5
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + r : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '9 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' Triangles 9-16 mirror 1-8 across the horizontal through y1: each y offset takes the
        ' opposite sign, so y1 + r - 0.3 becomes y1 - r + 0.3.
        p.X = x1 : p.Y = y1 - r
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 2 : p.Y = y1 - r + 0.3
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '10 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 2 : p.Y = y1 - r + 0.3
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 4 : p.Y = y1 - r + 1.6
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '11 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 4 : p.Y = y1 - r + 1.6
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 5.5 : p.Y = y1 - 2.5
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '12 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 - 5.5 : p.Y = y1 - 2.5
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' Triangle 12 closes the lower-left quarter at (x1 - r, y1), the same point where triangle
        ' 4 ended, so the left half of the disc is complete.
        p.X = x1 - r : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '13 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 : p.Y = y1 - r
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 2 : p.Y = y1 - r + 0.3
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '14 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 2 : p.Y = y1 - r + 0.3
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 4 : p.Y = y1 - r + 1.6
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '15 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 4 : p.Y = y1 - r + 1.6
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 5.5 : p.Y = y1 - 2.5
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '16 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x1 : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x1 + 5.5 : p.Y = y1 - 2.5
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' Triangle 16 ends at (x1 + r, y1), the point where triangle 8 also ends, which completes
        ' the left endpoint's disc with no open wedge.
        p.X = x1 + r : p.Y = y1
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '1 ********************************************************

        data.Clear()
        ' The second set of sixteen triangles applies the same vertex offsets as the set above to
        ' (x2, y2), filling a disc at the right endpoint. An edit to one set's offsets has to be
        ' repeated in the other, or the two end markers will differ.
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 : p.Y = y2 + r
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 2 : p.Y = y2 + r - 0.3
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '2 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 2 : p.Y = y2 + r - 0.3
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 4 : p.Y = y2 + r - 1.6
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '3 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 4 : p.Y = y2 + r - 1.6
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 5.5 : p.Y = y2 + 2.5
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '4 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 5.5 : p.Y = y2 + 2.5
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' The upper-left quarter of the right disc ends at (x2 - r, y2), which lies on both
        ' dimension lines drawn inside the block.
        p.X = x2 - r : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '5 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 : p.Y = y2 + r
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 2 : p.Y = y2 + r - 0.3
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '6 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 2 : p.Y = y2 + r - 0.3
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 4 : p.Y = y2 + r - 1.6
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '7 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 4 : p.Y = y2 + r - 1.6
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 5.5 : p.Y = y2 + 2.5
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '8 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 5.5 : p.Y = y2 + 2.5
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + r : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '9 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 : p.Y = y2 - r
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 2 : p.Y = y2 - r + 0.3
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '10 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 2 : p.Y = y2 - r + 0.3
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 4 : p.Y = y2 - r + 1.6
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '11 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 4 : p.Y = y2 - r + 1.6
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 5.5 : p.Y = y2 - 2.5
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '12 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 - 5.5 : p.Y = y2 - 2.5
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        ' The discs and the end circles share the radius r, so each filled disc roughly covers the
        ' circle drawn at the same endpoint inside the block.
        p.X = x2 - r : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '13 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 : p.Y = y2 - r
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 2 : p.Y = y2 - r + 0.3
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '14 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 2 : p.Y = y2 - r + 0.3
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 4 : p.Y = y2 - r + 1.6
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '15 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 4 : p.Y = y2 - r + 1.6
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 5.5 : p.Y = y2 - 2.5
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        vDXF.AddHatch(data)

        '16 ********************************************************

        data.Clear()
        data.color = DXFExport.ColorToDXF(Color.Yellow)

        data.count = 1
        data.points = New ArrayList
        data.points.Add(New ArrayList)

        p = New DXFPoint
        p.X = x2 : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + 5.5 : p.Y = y2 - 2.5
        CType(data.points(0), ArrayList).Add(p)

        p = New DXFPoint
        p.X = x2 + r : p.Y = y2
        CType(data.points(0), ArrayList).Add(p)

        data.style = 0
        ' This is the last of 32 AddHatch calls. The method returns nothing; its only effect is
        ' the entities added to vDXF.
        vDXF.AddHatch(data)

    End Sub

#End Region

End Class
