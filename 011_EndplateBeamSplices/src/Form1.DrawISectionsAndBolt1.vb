Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DXF Drawing"
    'Drawing Functions
    Private Sub Column1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
        ' Draws the section with its depth along X: the flanges are vertical at x ± h/2 and the
        ' web runs horizontally between them at y ± tw/2. The record is reset with Clear before
        ' each entity. For h=300, tf=10.7 and r=15, the web edges run from x-124.3 to x+124.3 and
        ' stop where the fillet arcs begin.
        Dim oLine As New DXF.DXFData
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (-h / 2) + tf + r
        oLine.point.Y = y + (tw / 2)
        oLine.point1.X = x + (h / 2) - tf - r
        oLine.point1.Y = y + (tw / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (-h / 2) + tf + r
        oLine.point.Y = y + (-tw / 2)
        oLine.point1.X = x + (h / 2) - tf - r
        oLine.point1.Y = y + (-tw / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        ' These are the outer faces of the two flanges, each spanning the full flange width b.
        oLine.point.X = x + (-h / 2)
        oLine.point.Y = y + (b / 2)
        oLine.point1.X = x + (-h / 2)
        oLine.point1.Y = y + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (h / 2)
        oLine.point.Y = y + (b / 2)
        oLine.point1.X = x + (h / 2)
        oLine.point1.Y = y + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        ' Four short edges, each tf long, close the flange rectangles at y ± b/2.
        oLine.point.X = x + (-h / 2)
        oLine.point.Y = y + (b / 2)
        oLine.point1.X = x + (-h / 2) + tf
        oLine.point1.Y = y + (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (-h / 2)
        oLine.point.Y = y + (-b / 2)
        oLine.point1.X = x + (-h / 2) + tf
        oLine.point1.Y = y + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        ' x + (-h/2) + h - tf reduces to x + h/2 - tf, and the end point reduces to x + h/2, so
        ' this is the matching edge of the right flange.
        oLine.point.X = x + (-h / 2) + h - tf
        oLine.point.Y = y + (b / 2)
        oLine.point1.X = x + (-h / 2) + tf + h - tf
        oLine.point1.Y = y + (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (-h / 2) + h - tf
        oLine.point.Y = y + (-b / 2)
        oLine.point1.X = x + (-h / 2) + tf + h - tf
        oLine.point1.Y = y + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        ' The inner face of each flange is split around the web. This upper piece runs from y +
        ' b/2 down to y + tw/2 + r, where the fillet arc takes over.
        oLine.point.X = x + (-h / 2) + tf
        oLine.point.Y = y + (b / 2)
        oLine.point1.X = x + (-h / 2) + tf
        oLine.point1.Y = y + (tw / 2) + r
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (-h / 2) + tf
        ' These expressions reduce to y - tw/2 - r and y - b/2. For example, tw=7.1, r=15 and
        ' b=150 give a segment from y-18.55 to y-75.
        oLine.point.Y = y + (b / 2) - (tw / 2) - (b / 2) - r
        oLine.point1.X = x + (-h / 2) + tf
        oLine.point1.Y = y + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        ' x - h/2 + tf - 2*tf + h equals x + h/2 - tf, which is the inner face of the right
        ' flange, split around the web in the same way.
        oLine.point.X = x + (-h / 2) + tf - 2 * tf + h
        oLine.point.Y = y + (b / 2)
        oLine.point1.X = x + (-h / 2) + tf - 2 * tf + h
        oLine.point1.Y = y + (tw / 2) + r
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (-h / 2) + tf - 2 * tf + h
        oLine.point.Y = y + (b / 2) - (tw / 2) - (b / 2) - r
        oLine.point1.X = x + (-h / 2) + tf - 2 * tf + h
        oLine.point1.Y = y + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        ' Each fillet arc of radius r is centered r away from both a flange inner face and a web
        ' edge, so its ends meet the line ends drawn above. This first arc sweeps from 180 to 270
        ' and runs from (x-h/2+tf, y+tw/2+r) to (x-h/2+tf+r, y+tw/2).
        oLine.color = 44
        oLine.point.X = x + (-h / 2) + tf + r
        oLine.point.Y = y + (tw / 2) + r
        oLine.startAngle = 180
        oLine.endAngle = 270
        oLine.radius = r
        vDXF.AddArc(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (-h / 2) + tf + r
        oLine.point.Y = y - (tw / 2) - r
        oLine.startAngle = 90
        oLine.endAngle = 180
        oLine.radius = r
        vDXF.AddArc(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (h / 2) - tf - r
        oLine.point.Y = y - (tw / 2) - r
        oLine.startAngle = 0
        oLine.endAngle = 90
        oLine.radius = r
        vDXF.AddArc(oLine)
        oLine.Clear()
        oLine.color = 44
        oLine.point.X = x + (h / 2) - tf - r
        oLine.point.Y = y + (tw / 2) + r
        ' DXF arcs run counterclockwise, so 270 to 0 gives the quarter that passes through 360,
        ' closing the last fillet.
        oLine.startAngle = 270
        oLine.endAngle = 0
        oLine.radius = r
        vDXF.AddArc(oLine)
    End Sub
    Private Sub Column2(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal y As Double, ByVal x As Double)
        ' Draws the same profile turned so the depth runs along Y. The parameters are ordered y
        ' before x, which is the reverse of Column1 for positional callers.
        Dim oLine As New DXF.DXFData
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf + r
        oLine.point.X = x + (tw / 2)
        oLine.point1.Y = y + (h / 2) - tf - r
        oLine.point1.X = x + (tw / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf + r
        oLine.point.X = x + (-tw / 2)
        oLine.point1.Y = y + (h / 2) - tf - r
        oLine.point1.X = x + (-tw / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        ' Horizontal outer faces of the lower and upper flanges, each spanning x ± b/2.
        oLine.point.Y = y + (-h / 2)
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (-h / 2)
        oLine.point1.X = x + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (h / 2)
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (h / 2)
        oLine.point1.X = x + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2)
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (-h / 2) + tf
        oLine.point1.X = x + (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2)
        oLine.point.X = x + (-b / 2)
        oLine.point1.Y = y + (-h / 2) + tf
        oLine.point1.X = x + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        ' y + (-h/2) + h - tf reduces to y + h/2 - tf, so these are the short edges of the upper
        ' flange.
        oLine.point.Y = y + (-h / 2) + h - tf
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (-h / 2) + tf + h - tf
        oLine.point1.X = x + (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + h - tf
        oLine.point.X = x + (-b / 2)
        oLine.point1.Y = y + (-h / 2) + tf + h - tf
        oLine.point1.X = x + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        ' The inner face of the lower flange is split around the web. The right piece runs from x
        ' + b/2 in to x + tw/2 + r.
        oLine.point.Y = y + (-h / 2) + tf
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (-h / 2) + tf
        oLine.point1.X = x + (tw / 2) + r
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf
        ' These expressions reduce to x - tw/2 - r and x - b/2, giving the left piece of the same
        ' face.
        oLine.point.X = x + (b / 2) - (tw / 2) - (b / 2) - r
        oLine.point1.Y = y + (-h / 2) + tf
        oLine.point1.X = x + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        ' y - h/2 + tf - 2*tf + h reduces to y + h/2 - tf, the inner face of the upper flange.
        oLine.point.Y = y + (-h / 2) + tf - 2 * tf + h
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (-h / 2) + tf - 2 * tf + h
        oLine.point1.X = x + (tw / 2) + r
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf - 2 * tf + h
        oLine.point.X = x + (b / 2) - (tw / 2) - (b / 2) - r
        oLine.point1.Y = y + (-h / 2) + tf - 2 * tf + h
        oLine.point1.X = x + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        ' The fillet arcs are placed so that each one touches a web edge at x ± tw/2 and a flange
        ' inner face. This first arc, centered at (x+tw/2+r, y-h/2+tf+r), sweeps from 180 to 270
        ' between those two points.
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf + r
        oLine.point.X = x + (tw / 2) + r
        oLine.startAngle = 180
        oLine.endAngle = 270
        oLine.radius = r
        vDXF.AddArc(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf + r
        oLine.point.X = x - (tw / 2) - r
        oLine.startAngle = 270
        oLine.endAngle = 0
        oLine.radius = r
        vDXF.AddArc(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (h / 2) - tf - r
        oLine.point.X = x - (tw / 2) - r
        oLine.startAngle = 0
        oLine.endAngle = 90
        oLine.radius = r
        vDXF.AddArc(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (h / 2) - tf - r
        oLine.point.X = x + (tw / 2) + r
        oLine.startAngle = 90
        oLine.endAngle = 180
        oLine.radius = r
        vDXF.AddArc(oLine)
        ' pt is typed Object, so the X and Y assignments below are late bound, which Option Strict
        ' Off allows.
        Dim pt As Object = New DXF.DXFPoint

        ' Hatch for the upper flange: count 1 and a points list holding one ArrayList give a
        ' single boundary loop, made of the four corners of the b by tf rectangle taken in order
        ' around it.
        oLine.Clear()
        oLine.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        oLine.count = 1
        oLine.points = New ArrayList
        oLine.points.Add(New ArrayList)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + h - tf
        pt.X = x + (-b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + h - tf
        pt.X = x + (b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf + h - tf
        pt.X = x + (b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf + h - tf
        pt.X = x + (-b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        oLine.style = 5
        ' fOffset belongs to the exporter, not to the record, so the value 80 stays set on vDXF
        ' for anything added afterwards.
        vDXF.fOffset = 80
        vDXF.AddHatch(oLine)

        oLine.Clear()
        oLine.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        oLine.count = 1
        oLine.points = New ArrayList
        oLine.points.Add(New ArrayList)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2)
        pt.X = x + (-b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2)
        pt.X = x + (b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf
        pt.X = x + (b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf
        pt.X = x + (-b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        oLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(oLine)

        ' There is no Clear here, but color, count, points and style are all reassigned. The +r -
        ' r terms cancel, leaving a tw-wide rectangle from y-h/2+tf to y+h/2-tf, so the fillet
        ' corners stay unfilled. For h=300 and tf=10.7, the fill spans y-139.3 to y+139.3.
        oLine.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        oLine.count = 1
        oLine.points = New ArrayList
        oLine.points.Add(New ArrayList)
        pt = New DXF.DXFPoint
        pt.Y = y + (h / 2) - tf - r + r
        pt.X = x + (tw / 2) + r - r
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf + r - r
        pt.X = x + (tw / 2) + r - r
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf + r - r
        pt.X = x - (tw / 2) - r + r
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (h / 2) - tf - r + r
        pt.X = x - (tw / 2) - r + r
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        oLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(oLine)
    End Sub
    ''' <summary>
    ''' Draws the profile like Column2 but with only the lower flange. The web runs up to y + h/2
    ''' with no upper flange, fillets or closing edge there.
    ''' </summary>
    Private Sub Column20(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal y As Double, ByVal x As Double)
        Dim oLine As New DXF.DXFData
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf + r
        oLine.point.X = x + (tw / 2)
        ' The web edges go all the way to y + h/2 because no upper flange or fillet interrupts
        ' them.
        oLine.point1.Y = y + (h / 2)
        oLine.point1.X = x + (tw / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf + r
        oLine.point.X = x + (-tw / 2)
        oLine.point1.Y = y + (h / 2)
        oLine.point1.X = x + (-tw / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        ' Only the lower outer face is drawn, so the top end of the web is left open.
        oLine.point.Y = y + (-h / 2)
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (-h / 2)
        oLine.point1.X = x + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2)
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (-h / 2) + tf
        oLine.point1.X = x + (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2)
        oLine.point.X = x + (-b / 2)
        oLine.point1.Y = y + (-h / 2) + tf
        oLine.point1.X = x + (-b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf
        oLine.point.X = x + (b / 2)
        oLine.point1.Y = y + (-h / 2) + tf
        oLine.point1.X = x + (tw / 2) + r
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf
        oLine.point.X = x + (b / 2) - (tw / 2) - (b / 2) - r
        oLine.point1.Y = y + (-h / 2) + tf
        oLine.point1.X = x + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(oLine)
        oLine.Clear()
        oLine.color = 2
        ' Only the two lower fillets are drawn, tying the web edges into the lower flange.
        oLine.point.Y = y + (-h / 2) + tf + r
        oLine.point.X = x + (tw / 2) + r
        oLine.startAngle = 180
        oLine.endAngle = 270
        oLine.radius = r
        vDXF.AddArc(oLine)
        oLine.Clear()
        oLine.color = 2
        oLine.point.Y = y + (-h / 2) + tf + r
        oLine.point.X = x - (tw / 2) - r
        oLine.startAngle = 270
        oLine.endAngle = 0
        oLine.radius = r
        vDXF.AddArc(oLine)
        Dim pt As Object = New DXF.DXFPoint

        ' The lower flange is hatched exactly as in Column2.
        oLine.Clear()
        oLine.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        oLine.count = 1
        oLine.points = New ArrayList
        oLine.points.Add(New ArrayList)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2)
        pt.X = x + (-b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2)
        pt.X = x + (b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf
        pt.X = x + (b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf
        pt.X = x + (-b / 2)
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        oLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(oLine)

        ' There is no Clear before this hatch; its fields are reassigned. The web fill is tw wide
        ' and runs from y-h/2+tf to y+h/2, matching the open web above.
        oLine.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        oLine.count = 1
        oLine.points = New ArrayList
        oLine.points.Add(New ArrayList)
        pt = New DXF.DXFPoint
        pt.Y = y + (h / 2)
        pt.X = x + (tw / 2) + r - r
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf + r - r
        pt.X = x + (tw / 2) + r - r
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (-h / 2) + tf + r - r
        pt.X = x - (tw / 2) - r + r
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        pt = New DXF.DXFPoint
        pt.Y = y + (h / 2)
        pt.X = x - (tw / 2) - r + r
        CType(oLine.points.Item(0), ArrayList).Add(pt)
        oLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(oLine)
    End Sub
    ''' <summary>
    ''' Draws two concentric circles of diameter d_bolt and dw_bolt, then a hexagon whose flats are
    ''' dn_bolt apart, all centered on (x, y).
    ''' </summary>
    Private Sub Bolt1(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal x As Double, ByVal y As Double)
        Dim oLine As New DXF.DXFData
        oLine.Clear()
        oLine.color = 1
        oLine.point.X = x
        oLine.point.Y = y
        oLine.radius = d_bolt / 2
        vDXF.AddCircle(oLine)
        oLine.Clear()
        oLine.color = 1
        oLine.point.X = x
        oLine.point.Y = y
        oLine.radius = dw_bolt / 2
        vDXF.AddCircle(oLine)
        ' There is no Clear after the second circle. Each hexagon edge overwrites point and
        ' point1, so one record serves all six edges.
        oLine.color = 1
        ' With a = (dn_bolt/2)/√3, the vertices are (±a, ±dn_bolt/2) and (±2a, 0). The flats are
        ' horizontal at top and bottom, and each side is 2a long. For dn_bolt=24, a≈6.93, so each
        ' side is ≈13.86 and the corners are ≈27.71 apart.
        oLine.point.X = x - (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point.Y = y - dn_bolt / 2
        oLine.point1.X = x + (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point1.Y = y - dn_bolt / 2
        vDXF.AddLine(oLine)
        oLine.color = 1
        ' The edges go counterclockwise from the bottom flat, and each one starts where the
        ' previous one ended, so the outline closes back at (x-a, y-dn_bolt/2).
        oLine.point.X = x + (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point.Y = y - dn_bolt / 2
        oLine.point1.X = x + 2 * (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point1.Y = y
        vDXF.AddLine(oLine)
        oLine.color = 1
        oLine.point.X = x + 2 * (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point.Y = y
        oLine.point1.X = x + (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point1.Y = y + dn_bolt / 2
        vDXF.AddLine(oLine)
        oLine.color = 1
        oLine.point.X = x + (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point.Y = y + dn_bolt / 2
        oLine.point1.X = x - (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point1.Y = y + dn_bolt / 2
        vDXF.AddLine(oLine)
        oLine.color = 1
        oLine.point.X = x - (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point.Y = y + dn_bolt / 2
        oLine.point1.X = x - 2 * (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point1.Y = y
        vDXF.AddLine(oLine)
        oLine.color = 1
        oLine.point.X = x - 2 * (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point.Y = y
        oLine.point1.X = x - (dn_bolt / 2) / Math.Sqrt(3)
        oLine.point1.Y = y - dn_bolt / 2
        vDXF.AddLine(oLine)
    End Sub
#End Region

End Class
