' Exports the cross-section of a rectangular hollow tube with rounded corners as one DXF block.
' Tubo1 takes the outer height h and width b, the wall thicknesses tw (top and bottom) and tf
' (sides), a corner radius r and the top-left corner (x, y). It draws downward and to the right of
' that corner. It writes the outer and inner outlines as lines and quarter arcs, then hatches the
' four walls as rectangles, all inside one BeginBlock/EndBlock pair on the exporter the caller
' passes in.
Imports Praxis
Imports JaltaTro
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With x=0, y=0, b=50, h=100, tw=5, tf=4 and r=3, the outer outline spans x 0..50 and y
    ''' 0..-100, and the inner one spans x 4..46 and y -5..-95.
    ''' </summary>
    Private Sub Tubo1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
        Dim dxfData As New DXF.DXFData
        Dim p As Object
        ' Every entity below goes into this one block, and EndBlock at the end closes it, so the
        ' two calls must stay paired around all the Add calls.
        vDXF.BeginBlock("")
        ' One DXFData object is reused for every entity and cleared before each, so that values
        ' set for one entity, such as an arc's angles or radius, are not left over for the next.
        dxfData.Clear()
        dxfData.color = 2
        ' x + b/2 - (b - 2r)/2 reduces to x + r, and the end point reduces to x + b - r, so the
        ' straight top edge stops where the corner arcs begin; with b=50 and r=3 it runs from 3 to
        ' 47.
        dxfData.point.X = CSng(x + b / 2 - (b - 2 * r) / 2)
        dxfData.point.Y = CSng(y)
        dxfData.point1.X = CSng(x + b / 2 + (b - 2 * r) / 2)
        dxfData.point1.Y = CSng(y)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 - (b - 2 * r) / 2)
        dxfData.point.Y = CSng(y - h)
        dxfData.point1.X = CSng(x + b / 2 + (b - 2 * r) / 2)
        dxfData.point1.Y = CSng(y - h)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        ' The side edges sit at x and x + b and run from y - r down to y - h + r, leaving room for
        ' an arc at each end.
        dxfData.point.X = CSng(x + b / 2 - (b) / 2)
        dxfData.point.Y = CSng(y - h / 2 + (h - 2 * r) / 2)
        dxfData.point1.X = CSng(x + b / 2 - (b) / 2)
        dxfData.point1.Y = CSng(y - h / 2 - (h - 2 * r) / 2)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 + (b) / 2)
        dxfData.point.Y = CSng(y - h / 2 + (h - 2 * r) / 2)
        dxfData.point1.X = CSng(x + b / 2 + (b) / 2)
        dxfData.point1.Y = CSng(y - h / 2 - (h - 2 * r) / 2)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        ' Each outer corner arc is centered r in from both edges and spans the quadrant facing its
        ' corner, with angles measured counterclockwise from the positive x axis: 90 to 180 for
        ' top-left, 0 to 90 for top-right and 180 to 270 for bottom-left.
        dxfData.point.X = CSng(x + b / 2 - (b) / 2 + r)
        dxfData.point.Y = CSng(y - r)
        dxfData.startAngle = 90
        dxfData.endAngle = 180
        dxfData.radius = CSng(r)
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 + (b) / 2 - r)
        dxfData.point.Y = CSng(y - r)
        dxfData.startAngle = 0
        dxfData.endAngle = 90
        dxfData.radius = CSng(r)
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 - (b) / 2 + r)
        dxfData.point.Y = CSng(y - h + r)
        dxfData.startAngle = 180
        dxfData.endAngle = 270
        dxfData.radius = CSng(r)
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 + (b) / 2 - r)
        dxfData.point.Y = CSng(y - h + r)
        ' The bottom-right quadrant is given as 270 to 0, wrapping through 360.
        dxfData.startAngle = 270
        dxfData.endAngle = 0
        dxfData.radius = CSng(r)
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        ' The inner outline repeats the outer one, moved in by tf at the sides and by tw at top
        ' and bottom; x + b/2 - (b - 2tf - 2r)/2 reduces to x + tf + r, so with the example values
        ' this edge runs from 7 to 43 at y = -5.
        dxfData.point.X = CSng(x + b / 2 - (b - 2 * tf - 2 * r) / 2)
        dxfData.point.Y = CSng(y - tw)
        dxfData.point1.X = CSng(x + b / 2 + (b - 2 * tf - 2 * r) / 2)
        dxfData.point1.Y = CSng(y - tw)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 - (b - 2 * tf - 2 * r) / 2)
        dxfData.point.Y = CSng(y - h + tw)
        dxfData.point1.X = CSng(x + b / 2 + (b - 2 * tf - 2 * r) / 2)
        dxfData.point1.Y = CSng(y - h + tw)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 - (b) / 2 + tf)
        dxfData.point.Y = CSng(y - h / 2 + (h - 2 * tw - 2 * r) / 2)
        dxfData.point1.X = CSng(x + b / 2 - (b) / 2 + tf)
        dxfData.point1.Y = CSng(y - h / 2 - (h - 2 * tw - 2 * r) / 2)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 + (b) / 2 - tf)
        dxfData.point.Y = CSng(y - h / 2 + (h - 2 * tw - 2 * r) / 2)
        dxfData.point1.X = CSng(x + b / 2 + (b) / 2 - tf)
        dxfData.point1.Y = CSng(y - h / 2 - (h - 2 * tw - 2 * r) / 2)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        ' Inner arcs use the same radius r as the outer ones and are centered at (x + tf + r, y -
        ' tw - r) and its mirror positions, not at the outer arc centers.
        dxfData.point.X = CSng(x + b / 2 - (b - 2 * tf) / 2 + r)
        dxfData.point.Y = CSng(y - tw - r)
        dxfData.startAngle = 90
        dxfData.endAngle = 180
        dxfData.radius = CSng(r)
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 + (b - 2 * tf) / 2 - r)
        dxfData.point.Y = CSng(y - tw - r)
        dxfData.startAngle = 0
        dxfData.endAngle = 90
        dxfData.radius = CSng(r)
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 - (b - 2 * tf) / 2 + r)
        dxfData.point.Y = CSng(y - h + tw + r)
        dxfData.startAngle = 180
        dxfData.endAngle = 270
        dxfData.radius = CSng(r)
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = CSng(x + b / 2 + (b - 2 * tf) / 2 - r)
        dxfData.point.Y = CSng(y - h + tw + r)
        dxfData.startAngle = 270
        dxfData.endAngle = 0
        dxfData.radius = CSng(r)
        vDXF.AddArc(dxfData)

        p = New DXF.DXFPoint
        dxfData.Clear()
        ' Hatches take yellow converted through ColorToDXF, while the outlines set color index 2
        ' directly.
        dxfData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        ' count = 1 matches the single boundary list added as points(0), which then receives the
        ' four corners of a rectangle in order.
        dxfData.count = 1
        dxfData.points = New ArrayList
        dxfData.points.Add(New ArrayList)
        p = New DXF.DXFPoint
        p.X = x
        ' The left-wall hatch covers x to x + tf but stops 2 units short of the inner top and
        ' bottom faces, from y - tw - 2 to y - h + tw + 2; with the example values that is y -7 to
        ' -93.
        p.Y = y - tw - 2
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + tf
        p.Y = y - tw - 2
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + tf
        p.Y = y - h + tw + 2
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x
        p.Y = y - h + tw + 2
        CType(dxfData.points(0), ArrayList).Add(p)
        ' Style 5 and fOffset = 80 are set again before every hatch, so each hatch gets these
        ' values whatever an earlier call left on the exporter.
        dxfData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(dxfData)

        dxfData.Clear()
        dxfData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        dxfData.count = 1
        dxfData.points = New ArrayList
        dxfData.points.Add(New ArrayList)
        p = New DXF.DXFPoint
        ' The right-wall hatch mirrors the left one, spanning x + b - tf to x + b.
        p.X = x + b - tf
        p.Y = y - tw - 2
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + b
        p.Y = y - tw - 2
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + b
        p.Y = y - h + tw + 2
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + b - tf
        p.Y = y - h + tw + 2
        CType(dxfData.points(0), ArrayList).Add(p)
        dxfData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(dxfData)

        dxfData.Clear()
        dxfData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        dxfData.count = 1
        dxfData.points = New ArrayList
        dxfData.points.Add(New ArrayList)
        p = New DXF.DXFPoint
        ' The bottom and top wall hatches span x + tf + 2 to x + b - tf - 2 across the full
        ' thickness tw. Together with the side hatches they leave each corner region unhatched,
        ' for example x 0..6 and y 0..-7 at the top-left.
        p.X = x + tf + 2
        p.Y = y + tw - h
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + tf + 2
        p.Y = y - h
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + b - tf - 2
        p.Y = y - h
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + b - tf - 2
        p.Y = y + tw - h
        CType(dxfData.points(0), ArrayList).Add(p)
        dxfData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(dxfData)

        dxfData.Clear()
        dxfData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        dxfData.count = 1
        dxfData.points = New ArrayList
        dxfData.points.Add(New ArrayList)
        p = New DXF.DXFPoint
        ' The top wall band runs from y down to y - tw.
        p.X = x + tf + 2
        p.Y = y
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + tf + 2
        p.Y = y - tw
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + b - tf - 2
        p.Y = y - tw
        CType(dxfData.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x + b - tf - 2
        p.Y = y
        CType(dxfData.points(0), ArrayList).Add(p)
        dxfData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(dxfData)

        vDXF.EndBlock()

    End Sub

End Class
