' Extends Form1 with a routine that writes a horizontal dimension into a DXF export object
' supplied by the caller. It first draws the measured segment, a circle at each end, an
' overhanging base line, vertical ticks at both ends and a text label, all between BeginBlock and
' EndBlock. It then fills each end circle with yellow hatches, built as a fan of sixteen triangles
' around the endpoint. Every entity is described by filling one shared DXFData object and passing
' it to an Add method of the exporter, with Clear called before the object is refilled. Nothing is
' written unless both endpoints have exactly the same y value.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Code "

    ''' <summary>
    ''' x1, y1 and x2, y2 are the two ends of the measured span, in the exporter's drawing units.
    ''' dimText is written exactly as passed, so the caller formats the number. Every entity goes to
    ''' vDXF and nothing is returned.
    ''' </summary>
    Private Sub HorDimLine(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal dimText As String)
        ' The Doubles are compared with <>, so only exactly equal values pass. For example, y1 =
        ' 100 and y2 = 100.0000001 make the routine return before BeginBlock, leaving the exporter
        ' untouched.
        If y1 <> y2 Then Exit Sub

        Dim vObj As DXF.DXFData
        ' vObj2 is declared As Object, so its X and Y are set through late binding on each new
        ' DXFPoint.
        Dim vObj2 As Object

        ' ext is both the overhang of the base line past each end and the half-length of each
        ' vertical tick. With x1 = 0 and x2 = 200, the base line runs from -10.2 to 210.2 and each
        ' tick spans y1 - 10.2 to y1 + 10.2.
        Dim ext As Double = 10.2
        Dim r As Double

        ' r is the radius of both end circles and the reach of the hatch fans. The fan vertices
        ' use r for only some coordinates and fixed offsets (2, 4, 5.5, 0.3, 1.6, 2.5) for the
        ' rest, so changing r alone makes the filled fan stop matching the drawn circle.
        r = 6.1

        ' The segment, circles, ticks and label below are all added before EndBlock is called. The
        ' hatches are added after it.
        vDXF.BeginBlock("")

        ' This one DXFData instance serves every entity in the routine. The fields set just before
        ' each Add call describe that entity, and Clear is called between entities so the instance
        ' can be refilled.
        vObj = New DXF.DXFData
        ' Lines, circles and text use the integer color value 2 directly, while the hatches
        ' convert System.Drawing.Color.Yellow through ColorToDXF.
        vObj.color = 2
        vObj.point.X = x1
        vObj.point.Y = y1
        vObj.point1.X = x2
        vObj.point1.Y = y2

        ' This segment lies entirely under the overhanging base line added further down, which
        ' covers it and reaches ext past each end.
        vDXF.AddLine(vObj)

        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x1
        vObj.point.Y = y1
        vObj.radius = r
        ' The circle is centred on the first endpoint, which is also the shared apex of the first
        ' sixteen hatch triangles.
        vDXF.AddCircle(vObj)

        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x2
        vObj.point.Y = y2
        vObj.radius = r
        ' This circle is centred on the second endpoint, the apex of the last sixteen hatch
        ' triangles.
        vDXF.AddCircle(vObj)

        vObj.Clear()
        vObj.color = 2
        ' The overhang assumes x1 < x2. With x1 = 100 and x2 = 0, this line would run from 89.8 to
        ' 10.2 and end inside the span rather than beyond it.
        vObj.point.X = x1 - ext
        vObj.point.Y = y1
        vObj.point1.X = x2 + ext
        vObj.point1.Y = y2
        vDXF.AddLine(vObj)

        ' Four vertical ticks follow, one up and one down from each endpoint, each ext long.
        ' Together with the base line, each end shows a cross.
        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x1
        vObj.point.Y = y1
        vObj.point1.X = x1
        vObj.point1.Y = y1 + ext
        vDXF.AddLine(vObj)

        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x1
        vObj.point.Y = y1
        vObj.point1.X = x1
        vObj.point1.Y = y1 - ext
        vDXF.AddLine(vObj)

        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x2
        vObj.point.Y = y2
        vObj.point1.X = x2
        vObj.point1.Y = y2 + ext
        vDXF.AddLine(vObj)

        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x2
        vObj.point.Y = y2
        vObj.point1.X = x2
        vObj.point1.Y = y2 - ext
        vDXF.AddLine(vObj)

        vObj.Clear()
        vObj.color = 2
        ' The label's left edge is estimated by subtracting half the character count times 14 from
        ' the midpoint. For dimText "200" between x = 0 and x = 200, the text starts at 100 - 1.5
        ' * 14 = 79. dimText must not be Nothing, because its Length is read here.
        vObj.point.X = (x1 + x2) / 2 - (dimText.Length / 2) * 14
        ' The label sits 30 units below the line. Since y1 = y2 here, the midpoint is just y1; for
        ' example, y1 = 50 puts the text at y = 20.
        vObj.point.Y = (y1 + y2) / 2 - 30
        vObj.text = dimText
        ' The 14-unit allowance per character in the x offset above is a fixed number that does
        ' not follow this height. A different height therefore needs that factor changed to keep
        ' the label centred.
        vObj.height = 12
        vDXF.AddText(vObj)

        ' This closes the block opened by BeginBlock at the start. All thirty-two hatch calls
        ' below come after it.
        vDXF.EndBlock()

        vObj2 = New DXF.DXFPoint

        'hatching
        vObj.Clear()
        ' Sixteen triangles fill the first circle, four per quadrant, each fanning out from the
        ' centre (x1, y1). In the upper-left quadrant the outline points are (0, r), (-2, r -
        ' 0.3), (-4, r - 1.6), (-5.5, 2.5) and (-r, 0) relative to the centre. With r = 6.1, those
        ' points lie between about 6.02 and 6.14 from the centre, so the fan approximates the
        ' disc.
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        ' count is 1 to match the single inner list added to points, which holds the three
        ' vertices of this triangle.
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        ' Vertices are listed in order around the triangle: the centre first, then two
        ' neighbouring outline points of this slice.
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        ' vObj.points is an ArrayList of ArrayLists, so the inner list is cast back from Object
        ' before each vertex is appended.
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1 + r
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 2
        vObj2.Y = y1 + r - 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)

        ' Every hatch in the routine uses this same style value 0, so changing the fill look means
        ' editing all thirty-two places.
        vObj.style = 0

        ' Each AddHatch call writes one triangle. The next group gives vObj a fresh points list
        ' rather than emptying this one.
        vDXF.AddHatch(vObj)

        ' This slice starts at the outline point (-2, r - 0.3) where the previous triangle ended,
        ' so neighbouring triangles share an edge and leave no gap.
        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 2
        vObj2.Y = y1 + r - 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 4
        vObj2.Y = y1 + r - 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 4
        vObj2.Y = y1 + r - 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 5.5
        ' This vertex uses a fixed y offset of 2.5 instead of one built from r, which is why it
        ' does not move when r changes.
        vObj2.Y = y1 + 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 5.5
        vObj2.Y = y1 + 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        ' The last slice of the quadrant ends on the horizontal diameter at (x1 - r, y1). The
        ' lower-left quadrant later meets the same point.
        vObj2.X = x1 - r
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        ' Upper-right quadrant of the first circle: the upper-left fan mirrored in x, starting
        ' again from the top point (x1, y1 + r).
        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1 + r
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 2
        vObj2.Y = y1 + r - 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 2
        vObj2.Y = y1 + r - 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 4
        vObj2.Y = y1 + r - 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 4
        vObj2.Y = y1 + r - 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 5.5
        vObj2.Y = y1 + 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 5.5
        vObj2.Y = y1 + 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + r
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        ' Lower-left quadrant: the upper-left offsets mirrored in y, so r - 0.3 becomes -r + 0.3
        ' and 2.5 becomes -2.5. With r = 6.1, the first point after the bottom is (x1 - 2, y1 -
        ' 5.8).
        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1 - r
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 2
        vObj2.Y = y1 - r + 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 2
        vObj2.Y = y1 - r + 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 4
        vObj2.Y = y1 - r + 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 4
        vObj2.Y = y1 - r + 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 5.5
        vObj2.Y = y1 - 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - 5.5
        vObj2.Y = y1 - 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 - r
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        ' Lower-right quadrant of the first circle, mirrored in both x and y. This completes the
        ' sixteen triangles around (x1, y1).
        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1 - r
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 2
        vObj2.Y = y1 - r + 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 2
        vObj2.Y = y1 - r + 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 4
        vObj2.Y = y1 - r + 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 4
        vObj2.Y = y1 - r + 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 5.5
        vObj2.Y = y1 - 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + 5.5
        vObj2.Y = y1 - 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x1 + r
        vObj2.Y = y1
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        ' The second circle gets the same sixteen triangles with (x2, y2) as centre, in the same
        ' quadrant order: upper-left, upper-right, lower-left, lower-right. Any change to the
        ' vertex offsets must be made in both halves to keep the two ends identical.
        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2 + r
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 2
        vObj2.Y = y2 + r - 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 2
        vObj2.Y = y2 + r - 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 4
        vObj2.Y = y2 + r - 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 4
        vObj2.Y = y2 + r - 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 5.5
        vObj2.Y = y2 + 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 5.5
        vObj2.Y = y2 + 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - r
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        ' Upper-right quadrant around (x2, y2), mirroring the upper-left fan in x.
        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2 + r
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 2
        vObj2.Y = y2 + r - 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 2
        vObj2.Y = y2 + r - 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 4
        vObj2.Y = y2 + r - 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 4
        vObj2.Y = y2 + r - 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 5.5
        vObj2.Y = y2 + 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 5.5
        vObj2.Y = y2 + 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + r
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        ' Lower-left quadrant around (x2, y2); with r = 6.1, the second vertex is (x2, y2 - 6.1).
        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2 - r
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 2
        vObj2.Y = y2 - r + 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 2
        vObj2.Y = y2 - r + 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 4
        vObj2.Y = y2 - r + 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 4
        vObj2.Y = y2 - r + 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 5.5
        vObj2.Y = y2 - 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - 5.5
        vObj2.Y = y2 - 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 - r
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        ' Lower-right quadrant around (x2, y2), the last four hatches of the routine. The final
        ' outline point is (x2 + r, y2), which closes the fan back onto the horizontal diameter.
        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2 - r
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 2
        vObj2.Y = y2 - r + 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 2
        vObj2.Y = y2 - r + 0.3
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 4
        vObj2.Y = y2 - r + 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 4
        vObj2.Y = y2 - r + 1.6
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 5.5
        vObj2.Y = y2 - 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)

        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + 5.5
        vObj2.Y = y2 - 2.5
        CType(vObj.points(0), ArrayList).Add(vObj2)
        vObj2 = New DXF.DXFPoint()
        vObj2.X = x2 + r
        vObj2.Y = y2
        CType(vObj.points(0), ArrayList).Add(vObj2)

        vObj.style = 0

        vDXF.AddHatch(vObj)
    End Sub

#End Region

End Class
