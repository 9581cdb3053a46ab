' Partial form class whose method writes a vertical dimension marker into a DXF.DXFExport supplied
' by the caller. When both points share one X coordinate, the method first opens a block with
' BeginBlock. Inside the block it adds a connecting line, a circle and three short tick lines at
' each end, and a text label beside the midpoint, then closes the block with EndBlock. After the
' block is closed it adds 32 yellow triangular hatches that fill each end circle as a 16-sided
' fan. Every entity passes through one reused DXFData record that is cleared between entities, and
' the export object is the only state the call changes.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region

#Region "Class Members"
#Region "  Form Controls"
#End Region
#End Region

#Region "Methods"
    ''' <summary>
    ''' Draws only when x1 equals x2; for any other pair of points the call adds nothing and
    ''' returns. vDXF is passed ByRef but never reassigned, so only its BeginBlock, Add and EndBlock
    ''' calls reach the caller. text supplies both the label and its X offset. A Nothing text throws
    ''' at text.Length, which runs after BeginBlock and before EndBlock.
    ''' </summary>
    Private Sub VerDimLine(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' The test is exact Double equality, so X values that differ only by rounding (100.0
        ' against 100.0000001) skip the drawing entirely. y1 and y2 may arrive in either order;
        ' only the direction of the vertical ticks depends on it.
        If x1 = x2 Then
            Dim ddata As DXF.DXFData
            ' Declared As Object, so the X and Y assignments on it below are resolved by late
            ' binding at run time.
            Dim dp2 As Object
            Dim radius As Double
            ' Length of each tick line drawn out from an end point. It is larger than the 6.1
            ' radius, so every tick reaches 4.1 units past the circle edge.
            Dim msize As Double = 10.2
            ' Shared by both end circles and by the fan vertices that lie on the axes. The
            ' diagonal fan vertices use fixed offsets (2, 4, 5.5 in X), so they stay near the
            ' circle edge only while the radius stays close to 6.1.
            radius = 6.1
            ' The line, circles, ticks and label added from here to EndBlock are grouped in this
            ' block. The hatch fills are added only after the block is closed.
            vDXF.BeginBlock("")
            ' One DXFData record serves every entity below. Each entity calls Clear on it and then
            ' sets its colour and every geometry field it uses, so it never depends on radius,
            ' point1 or text left over from the previous entity.
            ddata = New DXF.DXFData
            ' Block entities use the plain numeric colour 2, whereas the hatches later convert
            ' Color.Yellow through DXFExport.ColorToDXF.
            ddata.color = 2
            ddata.point.X = x1
            ddata.point.Y = y1
            ddata.point1.X = x2
            ddata.point1.Y = y2
            ' The dimension line itself runs from (x1, y1) to (x1, y2) and is vertical because x1
            ' = x2.
            vDXF.AddLine(ddata)
            ddata.Clear()
            ddata.color = 2
            ddata.point.X = x1
            ddata.point.Y = y1
            ddata.radius = radius
            ' Circle centred on the first end point. The second circle, added next, has the same
            ' radius and is centred at (x2, y2).
            vDXF.AddCircle(ddata)
            ddata.Clear()
            ddata.color = 2
            ddata.point.X = x2
            ddata.point.Y = y2
            ddata.radius = radius
            vDXF.AddCircle(ddata)
            ddata.Clear()
            ' Each end gets three tick lines: horizontal ticks to the left and right, plus one
            ' vertical tick along the line direction. Their common start is the end point, so they
            ' form a cross together with the dimension line.
            ddata.color = 2
            ddata.point.X = x1
            ddata.point.Y = y1
            ddata.point1.X = x1 - msize
            ddata.point1.Y = y1
            vDXF.AddLine(ddata)
            ddata.Clear()
            ddata.color = 2
            ddata.point.X = x1
            ddata.point.Y = y1
            ddata.point1.X = x1 + msize
            ddata.point1.Y = y1
            vDXF.AddLine(ddata)
            ddata.Clear()
            ' The first end's vertical tick points down to y1 - msize. With y1 = 0 it ends at
            ' -10.2, pointing away from the second end only when y1 is below y2.
            ddata.color = 2
            ddata.point.X = x1
            ddata.point.Y = y1
            ddata.point1.X = x1
            ddata.point1.Y = y1 - msize
            vDXF.AddLine(ddata)
            ddata.Clear()
            ' The second end's vertical tick points up to y2 + msize. With y2 = 50 it ends at
            ' 60.2; if y2 were below y1, both vertical ticks would point inward and overlap the
            ' dimension line.
            ddata.color = 2
            ddata.point.X = x2
            ddata.point.Y = y2
            ddata.point1.X = x2
            ddata.point1.Y = y2 + msize
            vDXF.AddLine(ddata)
            ddata.Clear()
            ddata.color = 2
            ddata.point.X = x2
            ddata.point.Y = y2
            ddata.point1.X = x2 - msize
            ddata.point1.Y = y2
            vDXF.AddLine(ddata)
            ddata.Clear()
            ddata.color = 2
            ddata.point.X = x2
            ddata.point.Y = y2
            ddata.point1.X = x2 + msize
            ddata.point1.Y = y2
            vDXF.AddLine(ddata)
            ddata.Clear()
            ddata.color = 2
            ' Label X is the midpoint X moved left by 10 plus 10 per character, so longer labels
            ' start further left of the line. Example: x1 = x2 = 100, y1 = 0, y2 = 50 and text
            ' "250" give X = 100 - 10 - 30 = 60 and Y = 25. An empty label still starts 10 units
            ' left of the line.
            ddata.point.X = (x1 + x2) / 2 - 10 - text.Length * 10
            ddata.point.Y = (y1 + y2) / 2
            ddata.text = text
            ddata.height = 12.0F
            vDXF.AddText(ddata)
            ' Closes the block opened by BeginBlock. Everything added after this point, namely all
            ' the hatches, lies outside the block.
            vDXF.EndBlock()
            dp2 = New DXF.DXFPoint
            ddata.Clear()
            ' Fills the first end circle with 16 triangles, 4 per quadrant, in the order
            ' upper-left, upper-right, lower-left, lower-right. Each triangle has one vertex at
            ' the centre and two consecutive points of a ring: (0, r), (2, r - 0.3), (4, r - 1.6),
            ' (5.5, 2.5) and (r, 0), with signs mirrored per quadrant. With r = 6.1, the middle
            ' ring points lie about 6.14, 6.02 and 6.04 from the centre, so the fan covers the
            ' circle closely.
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ' count 1 goes with the single inner ArrayList added to points. Each inner ArrayList
            ' holds one boundary as a sequence of DXFPoint vertices.
            ddata.count = 1
            ' A new outer list is built for every hatch instead of reusing the previous one, so no
            ' earlier vertices carry into this boundary.
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            ' Vertices are appended in order: the centre first, then two consecutive ring points,
            ' so each boundary has exactly three vertices.
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            ' First upper-left wedge: runs from straight above the centre at (x1, y1 + 6.1) to (x1
            ' - 2, y1 + 5.8).
            dp2.Y = y1 + radius
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 2
            dp2.Y = y1 + radius - 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            ' Every hatch in the method sets style 0; no other style value is used.
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 2
            dp2.Y = y1 + radius - 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 4
            dp2.Y = y1 + radius - 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            ' Each later wedge starts at the centre again and reuses the last ring point of the
            ' wedge before it. Adjacent triangles therefore share an edge and leave no gap between
            ' them.
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 4
            dp2.Y = y1 + radius - 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 5.5
            dp2.Y = y1 + 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 5.5
            dp2.Y = y1 + 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - radius
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            ' Last upper-left wedge ends on the horizontal axis at (x1 - radius, y1), which
            ' completes the quarter from top to left.
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ' Upper-right quarter: uses the same ring offsets with X mirrored to +2, +4, +5.5 and
            ' +radius, again running from the top toward the right axis.
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1 + radius
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 2
            dp2.Y = y1 + radius - 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 2
            dp2.Y = y1 + radius - 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 4
            dp2.Y = y1 + radius - 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 4
            dp2.Y = y1 + radius - 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 5.5
            dp2.Y = y1 + 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 5.5
            dp2.Y = y1 + 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + radius
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ' Lower-left quarter: Y offsets are negated, so the ring runs from (x1, y1 - 6.1)
            ' through y1 - 5.8, y1 - 4.5 and y1 - 2.5 to (x1 - radius, y1).
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1 - radius
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 2
            dp2.Y = y1 - radius + 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 2
            dp2.Y = y1 - radius + 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 4
            dp2.Y = y1 - radius + 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 4
            dp2.Y = y1 - radius + 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 5.5
            dp2.Y = y1 - 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - 5.5
            dp2.Y = y1 - 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 - radius
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ' Lower-right quarter mirrors the lower-left one in X. After its fourth wedge, the
            ' first circle holds all 16 triangles.
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1 - radius
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 2
            dp2.Y = y1 - radius + 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 2
            dp2.Y = y1 - radius + 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 4
            dp2.Y = y1 - radius + 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 4
            dp2.Y = y1 - radius + 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 5.5
            dp2.Y = y1 - 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x1
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + 5.5
            dp2.Y = y1 - 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x1 + radius
            dp2.Y = y1
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ' Second end circle: the same 16 wedges in the same quarter order, centred on (x2,
            ' y2). Because x2 equals x1 on this path, only the Y centre differs from the first
            ' set.
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2 + radius
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 2
            dp2.Y = y2 + radius - 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 2
            dp2.Y = y2 + radius - 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 4
            dp2.Y = y2 + radius - 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 4
            dp2.Y = y2 + radius - 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 5.5
            dp2.Y = y2 + 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 5.5
            dp2.Y = y2 + 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - radius
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ' Upper-right quarter of the second circle, with ring offsets +2, +4, +5.5 and +radius
            ' in X, running from (x2, y2 + radius) down to (x2 + radius, y2).
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2 + radius
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 2
            dp2.Y = y2 + radius - 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 2
            dp2.Y = y2 + radius - 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 4
            dp2.Y = y2 + radius - 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 4
            dp2.Y = y2 + radius - 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 5.5
            dp2.Y = y2 + 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 5.5
            dp2.Y = y2 + 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + radius
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ' Lower half of the second circle: Y offsets are negated, and the left quarter is
            ' filled first, from (x2, y2 - radius) toward (x2 - radius, y2).
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2 - radius
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 2
            dp2.Y = y2 - radius + 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 2
            dp2.Y = y2 - radius + 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 4
            dp2.Y = y2 - radius + 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 4
            dp2.Y = y2 - radius + 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 5.5
            dp2.Y = y2 - 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - 5.5
            dp2.Y = y2 - 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 - radius
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ' Lower-right quarter of the second circle. It mirrors the wedges just above in X,
            ' using +2, +4 and +5.5.
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2 - radius
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 2
            dp2.Y = y2 - radius + 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 2
            dp2.Y = y2 - radius + 0.3
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 4
            dp2.Y = y2 - radius + 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 4
            dp2.Y = y2 - radius + 1.6
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 5.5
            dp2.Y = y2 - 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            vDXF.AddHatch(ddata)
            ddata.Clear()
            ddata.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ddata.count = 1
            ddata.points = New ArrayList
            ddata.points.Add(New ArrayList)
            dp2 = New DXF.DXFPoint
            dp2.X = x2
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + 5.5
            dp2.Y = y2 - 2.5
            CType(ddata.points(0), ArrayList).Add(dp2)
            dp2 = New DXF.DXFPoint
            dp2.X = x2 + radius
            dp2.Y = y2
            CType(ddata.points(0), ArrayList).Add(dp2)
            ddata.style = 0
            ' Final wedge ends at (x2 + radius, y2). At this point 32 hatches have been added, 16
            ' per end, all after EndBlock.
            vDXF.AddHatch(ddata)
        End If
    End Sub

#End Region

End Class
