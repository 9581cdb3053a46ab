' Draws the cross-section of a rectangular hollow tube into a DXF export as one block, as part of
' Form1. Tubo1 takes the outer height h and width b, the top and bottom wall thickness tw, the
' side wall thickness tf, a corner radius r and the top-left corner (x, y). Y grows upward, so the
' section runs down to y - h. It draws the outer and inner outlines as straight lines joined by
' quarter arcs, then hatches the four walls as rectangles, all through one reused DXFData object
' between BeginBlock and EndBlock.
Imports DBConnection 
Imports System.Data.SqlClient
Imports CnnDB.Connection
Imports PraxisSolver
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.InteropServices
Imports System.Math
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports DBConnection.DBConnection
Imports UILibrary
Imports ComponentsLibrary
Imports SolverLibrary
Imports LicenseValidator.LicenseValidator
Imports ImportExportLibrary
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Code "

#Region "Dibujar tubos"
    ''' <summary>
    ''' Coordinates are written as offsets from the centre x + b/2 or y - h/2, so each straight edge
    ''' is centred on its side, with half-length equal to half the side minus the rounded corners.
    ''' For example, with h=100, b=50, tw=5, tf=4, r=3 at (0,0), the outer top line runs from x=3 to
    ''' 47 at y=0, and the inner top line runs from 7 to 43 at y=-5.
    ''' </summary>
    Private Sub Tubo1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, _
                  ByVal x As Double, ByVal y As Double)
        Dim obj As New DXF.DXFData
        ' Everything added until the EndBlock call at the end goes into this block, so every
        ' entity, hatches included, must be added before EndBlock.
        vDXF.BeginBlock("")
        '
        'Flange superior
        obj.Clear()
        ' The one obj is passed to every Add call, so Clear is called before each entity's fields
        ' are set.
        obj.color = 2
        ' The outer top edge stops r short of each side, where the corner arcs take over; if b is
        ' under 2*r its endpoints swap.
        obj.point.X = x + b / 2 - (b - 2 * r) / 2
        obj.point.Y = y
        obj.point1.X = x + b / 2 + (b - 2 * r) / 2
        obj.point1.Y = y
        vDXF.AddLine(obj)
        '
        'flange inferior
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 - (b - 2 * r) / 2
        obj.point.Y = y - h
        obj.point1.X = x + b / 2 + (b - 2 * r) / 2
        obj.point1.Y = y - h
        vDXF.AddLine(obj)
        '
        'flange izquierdo
        obj.Clear()
        obj.color = 2
        ' x + b/2 - b/2 is simply x, so this is the left outer edge, running from y - r down to y
        ' - h + r.
        obj.point.X = x + b / 2 - b / 2
        obj.point.Y = y - h / 2 + (h - 2 * r) / 2
        obj.point1.X = x + b / 2 - b / 2
        obj.point1.Y = y - h / 2 - (h - 2 * r) / 2
        vDXF.AddLine(obj)
        '
        'flange derecho
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 + b / 2
        obj.point.Y = y - h / 2 + (h - 2 * r) / 2
        obj.point1.X = x + b / 2 + b / 2
        obj.point1.Y = y - h / 2 - (h - 2 * r) / 2
        vDXF.AddLine(obj)
        '
        'radio superior izquierda
        obj.Clear()
        obj.color = 2
        ' Arc centres sit r in from both outer edges, so each quarter arc meets the ends of its
        ' two adjoining lines. Angles are in degrees, counterclockwise as DXF arcs are, so 90 to
        ' 180 is the upper-left quadrant.
        obj.point.X = x + b / 2 - b / 2 + r
        obj.point.Y = y - r
        obj.startAngle = 90
        obj.endAngle = 180
        obj.radius = r
        vDXF.AddArc(obj)
        '
        'radio superior derecha
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 + b / 2 - r
        obj.point.Y = y - r
        obj.startAngle = 0
        obj.endAngle = 90
        obj.radius = r
        vDXF.AddArc(obj)
        '
        'radio inferior izquierda
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 - b / 2 + r
        obj.point.Y = y - h + r
        obj.startAngle = 180
        obj.endAngle = 270
        obj.radius = r
        vDXF.AddArc(obj)
        '
        'radio inferior derecha
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 + b / 2 - r
        obj.point.Y = y - h + r
        obj.startAngle = 270
        ' Going counterclockwise from 270 to 0 covers the lower-right quadrant, with the end angle
        ' wrapping past 360 back to 0.
        obj.endAngle = 0
        obj.radius = r
        vDXF.AddArc(obj)
        '
        'flange superior
        obj.Clear()
        obj.color = 2
        ' The inner outline repeats the outer one, inset by tw vertically and tf horizontally,
        ' with the same radius r; this edge keeps its endpoints in order only while b >= 2*tf +
        ' 2*r.
        obj.point.X = x + b / 2 - (b - 2 * tf - 2 * r) / 2
        obj.point.Y = y - tw
        obj.point1.X = x + b / 2 + (b - 2 * tf - 2 * r) / 2
        obj.point1.Y = y - tw
        vDXF.AddLine(obj)
        '
        'flange inferior
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 - (b - 2 * tf - 2 * r) / 2
        obj.point.Y = y - h + tw
        obj.point1.X = x + b / 2 + (b - 2 * tf - 2 * r) / 2
        obj.point1.Y = y - h + tw
        vDXF.AddLine(obj)
        '
        'flange izquierdo
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 - b / 2 + tf
        ' Inner side edges span h - 2*tw - 2*r, centred on y - h/2.
        obj.point.Y = y - h / 2 + (h - 2 * tw - 2 * r) / 2
        obj.point1.X = x + b / 2 - b / 2 + tf
        obj.point1.Y = y - h / 2 - (h - 2 * tw - 2 * r) / 2
        vDXF.AddLine(obj)
        '
        'flange derecho
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 + b / 2 - tf
        obj.point.Y = y - h / 2 + (h - 2 * tw - 2 * r) / 2
        obj.point1.X = x + b / 2 + b / 2 - tf
        obj.point1.Y = y - h / 2 - (h - 2 * tw - 2 * r) / 2
        vDXF.AddLine(obj)
        '
        'radio superior izquierda
        obj.Clear()
        obj.color = 2
        ' Inner corner centres are inset by tf + r in x and by tw + r in y; with the example
        ' values this one is at (7,-8).
        obj.point.X = x + b / 2 - (b - 2 * tf) / 2 + r
        obj.point.Y = y - tw - r
        obj.startAngle = 90
        obj.endAngle = 180
        obj.radius = r
        vDXF.AddArc(obj)
        '
        'radio superior derecha
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 + (b - 2 * tf) / 2 - r
        obj.point.Y = y - tw - r
        obj.startAngle = 0
        obj.endAngle = 90
        obj.radius = r
        vDXF.AddArc(obj)
        '
        'radio inferior izquierda
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 - (b - 2 * tf) / 2 + r
        obj.point.Y = y - h + tw + r
        obj.startAngle = 180
        obj.endAngle = 270
        obj.radius = r
        vDXF.AddArc(obj)
        '
        'radio inferior derecha
        obj.Clear()
        obj.color = 2
        obj.point.X = x + b / 2 + (b - 2 * tf) / 2 - r
        obj.point.Y = y - h + tw + r
        obj.startAngle = 270
        obj.endAngle = 0
        obj.radius = r
        vDXF.AddArc(obj)
        '
        'hacer el patron
        Dim PointD As Object = New DXF.DXFPoint
        '####################################################################################################################
        'Pared izquierda
        obj.Clear()
        ' The walls are filled as hatches coloured through ColorToDXF, while the outlines above
        ' use index 2 directly.
        obj.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        ' A count of 1 matches the single boundary loop, the one inner ArrayList added to points;
        ' its four vertices trace the rectangle from x to x + tf and from y down to y - h.
        obj.count = 1
        obj.points = New ArrayList
        obj.points.Add(New ArrayList)
        '
        PointD = New DXF.DXFPoint
        ' A new DXFPoint is created for every vertex before it is added, so each list entry is its
        ' own object.
        PointD.X = x
        PointD.Y = y
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + tf
        PointD.Y = y
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + tf
        PointD.Y = y - h
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x
        PointD.Y = y - h
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        obj.style = 5
        ' fOffset is set on the exporter, not on obj, so it stays set for later hatches; it is
        ' reassigned before each AddHatch anyway.
        vDXF.fOffset = 80
        vDXF.AddHatch(obj)
        '####################################################################################################################
        'Pared derecha
        obj.Clear()
        obj.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        obj.count = 1
        obj.points = New ArrayList
        obj.points.Add(New ArrayList)
        '
        PointD = New DXF.DXFPoint
        ' The right wall mirrors the left one across x + b/2, spanning x + b - tf to x + b.
        PointD.X = x + b - tf
        PointD.Y = y
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + b
        PointD.Y = y
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + b
        PointD.Y = y - h
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + b - tf
        PointD.Y = y - h
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        obj.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(obj)
        '####################################################################################################################
        'Pared inferior
        obj.Clear()
        obj.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        obj.count = 1
        obj.points = New ArrayList
        obj.points.Add(New ArrayList)
        '
        PointD = New DXF.DXFPoint
        ' The top and bottom walls span the full width b, so each corner square is covered both by
        ' a side-wall hatch and by one of these.
        PointD.X = x
        PointD.Y = y + tw - h
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x
        PointD.Y = y - h
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + b
        PointD.Y = y - h
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + b
        PointD.Y = y + tw - h
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        obj.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(obj)
        '####################################################################################################################
        'Pared superior
        obj.Clear()
        obj.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        obj.count = 1
        obj.points = New ArrayList
        obj.points.Add(New ArrayList)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x
        PointD.Y = y
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x
        PointD.Y = y - tw
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + b
        PointD.Y = y - tw
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        PointD = New DXF.DXFPoint
        PointD.X = x + b
        PointD.Y = y
        CType(obj.points(0), ArrayList).Add(PointD)
        '
        obj.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(obj)
        ' Closes the block opened at the start; every line, arc and hatch above belongs to it.
        vDXF.EndBlock()
    End Sub
#End Region

#End Region

End Class
