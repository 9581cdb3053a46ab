' Writes the cross-section of a rectangular tube with rounded corners into a DXF exporter as one
' block. Tubo1 adds an outer and an inner outline, each made of four straight edges and four
' quarter arcs of the same radius r, then four yellow hatch quadrilaterals over the walls. One
' DXFData record is cleared and refilled for every entity, and each filled record goes to the
' exporter the caller passes in. BeginBlock and EndBlock enclose all the additions, so they must
' stay first and last.
#Region " Option Statements "

Option Explicit On 

#End Region

#Region " Imports Statements "

Imports System
Imports System.Math
Imports Microsoft.Win32
Imports Tao.OpenGL
Imports System.Resources
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.Cursors
Imports System.Reflection.Emit.OpCodes

#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Tubo "

    ''' <summary>
    ''' Draws the tube with its top-left corner at (x, y). h runs along +X and b runs
    ''' down along -Y. tf is the thickness of the left and right walls, and tw is the thickness of
    ''' the top and bottom walls.
    ''' </summary>
    Private Sub Tubo1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, _
                      ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)

        ' tub is the single record reused for every line, arc and hatch below. Clear is called
        ' before each entity's fields are set, and tub is handed to vDXF as it stands at that
        ' moment.
        Dim tub As New DXF.DXFData

        ' Every AddLine, AddArc and AddHatch below falls between this call and EndBlock at the
        ' end, which puts the whole section in one block.
        vDXF.BeginBlock("")

        ' Straight edges stop r short of each corner so the arcs can close the outline. With h =
        ' 200 and r = 10, this edge runs from x + 10 to x + 190. It needs h > 2r, and b > 2r for
        ' the side edges.
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 - (h - 2 * r) / 2)
        tub.point.Y = CSng(y)
        tub.point1.X = CSng(x + h / 2 + (h - 2 * r) / 2)
        tub.point1.Y = CSng(y)
        vDXF.AddLine(tub)

        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 - (h - 2 * r) / 2)
        tub.point.Y = CSng(y - b)
        tub.point1.X = CSng(x + h / 2 + (h - 2 * r) / 2)
        tub.point1.Y = CSng(y - b)
        vDXF.AddLine(tub)

        tub.Clear()
        tub.color = 2
        ' x + h/2 - h/2 is just x, the outer face. The edge runs from y - r to y - b + r, so with
        ' b = 100 and r = 10 it spans y - 10 to y - 90.
        tub.point.X = CSng(x + h / 2 - h / 2)
        tub.point.Y = CSng(y - b / 2 + (b - 2 * r) / 2)
        tub.point1.X = CSng(x + h / 2 - h / 2)
        tub.point1.Y = CSng(y - b / 2 - (b - 2 * r) / 2)
        vDXF.AddLine(tub)

        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 + h / 2)
        tub.point.Y = CSng(y - b / 2 + (b - 2 * r) / 2)
        tub.point1.X = CSng(x + h / 2 + h / 2)
        tub.point1.Y = CSng(y - b / 2 - (b - 2 * r) / 2)
        vDXF.AddLine(tub)

        'Esquina Superior Izquierda
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 - h / 2 + r)
        tub.point.Y = CSng(y - r)
        ' Angles are in degrees, counterclockwise from +X, as in DXF. The quarter from 90 to 180
        ' is the upper left, and its centre sits r in from both outer faces, so the arc meets the
        ' top edge at x + r and the left edge at y - r.
        tub.startAngle = 90
        tub.endAngle = 180
        tub.radius = CSng(r)
        vDXF.AddArc(tub)

        'Esquina Superior Derecha
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 + h / 2 - r)
        tub.point.Y = CSng(y - r)
        tub.startAngle = 0
        tub.endAngle = 90
        tub.radius = CSng(r)
        vDXF.AddArc(tub)

        'Esquina Inferior Izquierda
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 - h / 2 + r)
        tub.point.Y = CSng(y - b + r)
        tub.startAngle = 180
        tub.endAngle = 270
        tub.radius = CSng(r)
        vDXF.AddArc(tub)

        'Esquina Inferior Derecha
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 + h / 2 - r)
        tub.point.Y = CSng(y - b + r)
        tub.startAngle = 270
        ' The end angle 0 is lower than the start angle 270. DXF arcs run counterclockwise, so
        ' this arc sweeps through 360 and draws the lower-right quarter.
        tub.endAngle = 0
        tub.radius = CSng(r)
        vDXF.AddArc(tub)

        ' The inner outline is inset by tf in X and tw in Y, and still leaves room for the radius
        ' r. With h = 200, tf = 8 and r = 10, this edge runs from x + 18 to x + 182 at y - 8.
        ' It needs h > 2tf + 2r and b > 2tw + 2r.
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 - (h - 2 * tf - 2 * r) / 2)
        tub.point.Y = CSng(y - tw)
        tub.point1.X = CSng(x + h / 2 + (h - 2 * tf - 2 * r) / 2)
        tub.point1.Y = CSng(y - tw)
        vDXF.AddLine(tub)

        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 - (h - 2 * tf - 2 * r) / 2)
        tub.point.Y = CSng(y - b + tw)
        tub.point1.X = CSng(x + h / 2 + (h - 2 * tf - 2 * r) / 2)
        tub.point1.Y = CSng(y - b + tw)
        vDXF.AddLine(tub)

        tub.Clear()
        tub.color = 2
        ' x + h/2 - h/2 + tf is x + tf, the inner face of the left wall. This edge runs from y -
        ' tw - r to y - b + tw + r.
        tub.point.X = CSng(x + h / 2 - h / 2 + tf)
        tub.point.Y = CSng(y - b / 2 + (b - 2 * tw - 2 * r) / 2)
        tub.point1.X = CSng(x + h / 2 - h / 2 + tf)
        tub.point1.Y = CSng(y - b / 2 - (b - 2 * tw - 2 * r) / 2)
        vDXF.AddLine(tub)

        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 + h / 2 - tf)
        tub.point.Y = CSng(y - b / 2 + (b - 2 * tw - 2 * r) / 2)
        tub.point1.X = CSng(x + h / 2 + h / 2 - tf)
        tub.point1.Y = CSng(y - b / 2 - (b - 2 * tw - 2 * r) / 2)
        vDXF.AddLine(tub)

        'Esquina Superior Izquierda
        tub.Clear()
        tub.color = 2
        ' The centre reduces to x + tf + r, y - tw - r. With tf = tw = 8 and r = 10 that gives x +
        ' 18, y - 18, so the arc meets the inner top edge where that edge starts. Inner corners
        ' use the same radius r as the outer ones.
        tub.point.X = CSng(x + h / 2 - (h - 2 * tf) / 2 + r)
        tub.point.Y = CSng(y - tw - r)
        tub.startAngle = 90
        tub.endAngle = 180
        tub.radius = CSng(r)
        vDXF.AddArc(tub)

        'Esquina Superior Derecha
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 + (h - 2 * tf) / 2 - r)
        tub.point.Y = CSng(y - tw - r)
        tub.startAngle = 0
        tub.endAngle = 90
        tub.radius = CSng(r)
        vDXF.AddArc(tub)

        'Esquina Inferior Izquierda
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 - (h - 2 * tf) / 2 + r)
        tub.point.Y = CSng(y - b + tw + r)
        tub.startAngle = 180
        tub.endAngle = 270
        tub.radius = CSng(r)
        vDXF.AddArc(tub)

        'Esquina Inferior Derecha
        tub.Clear()
        tub.color = 2
        tub.point.X = CSng(x + h / 2 + (h - 2 * tf) / 2 - r)
        tub.point.Y = CSng(y - b + tw + r)
        tub.startAngle = 270
        tub.endAngle = 0
        tub.radius = CSng(r)
        vDXF.AddArc(tub)

        ' Punto Hatch Cara Superior 1
        Dim m As Object = New DXF.DXFPoint
        tub.Clear()
        ' Hatches get their colour through ColorToDXF from a Drawing.Color. The outline entities
        ' set the colour code directly.
        tub.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        tub.count = 1
        tub.points = New ArrayList
        tub.points.Add(New ArrayList)
        m = New DXF.DXFPoint
        m.X = x
        ' This quad covers the left wall, from x to x + tf, and stops 2 units inside the inner top
        ' and bottom faces so it does not overlap the top and bottom wall hatches. With b = 100
        ' and tw = 8 it spans y - 10 to y - 90.
        m.Y = y - tw - 2
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + tf
        m.Y = y - tw - 2
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + tf
        m.Y = y - b + tw + 2
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x
        m.Y = y - b + tw + 2
        CType(tub.points(0), ArrayList).Add(m)
        tub.style = 5
        ' fOffset is set on the exporter, not on tub, and it is set again before each AddHatch.
        vDXF.fOffset = 80
        vDXF.AddHatch(tub)

        ' Punto Hatch Cara Superior 2
        tub.Clear()
        tub.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        tub.count = 1
        tub.points = New ArrayList
        tub.points.Add(New ArrayList)
        m = New DXF.DXFPoint
        ' This quad matches the previous one on the right wall, from x + h - tf to x + h.
        m.X = x + h - tf
        m.Y = y - tw - 2
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + h
        m.Y = y - tw - 2
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + h
        m.Y = y - b + tw + 2
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + h - tf
        m.Y = y - b + tw + 2
        CType(tub.points(0), ArrayList).Add(m)
        tub.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(tub)

        ' Punto Hatch Alma Izquierda
        tub.Clear()
        tub.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        tub.count = 1
        tub.points = New ArrayList
        tub.points.Add(New ArrayList)
        m = New DXF.DXFPoint
        ' Despite its label, this quad spans the bottom wall, from y - b to y - b + tw. It is
        ' inset 2 units from the inner side faces, so with h = 200 and tf = 8 it runs from x + 10
        ' to x + 190.
        m.X = x + tf + 2
        m.Y = y + tw - b
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + tf + 2
        m.Y = y - b
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + h - tf - 2
        m.Y = y - b
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + h - tf - 2
        m.Y = y + tw - b
        CType(tub.points(0), ArrayList).Add(m)
        tub.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(tub)

        ' Punto Hatch Alma Derecha
        tub.Clear()
        tub.color = DXF.DXFExport.ColorToDXF(Drawing.Color.Yellow)
        tub.count = 1
        tub.points = New ArrayList
        tub.points.Add(New ArrayList)
        m = New DXF.DXFPoint
        ' Despite its label, this quad covers the top wall, from y to y - tw, with the same 2-unit
        ' inset as the bottom one. Because of these insets, none of the four hatches reaches into
        ' the corner zones.
        m.X = x + tf + 2
        m.Y = y
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + tf + 2
        m.Y = y - tw
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + h - tf - 2
        m.Y = y - tw
        CType(tub.points(0), ArrayList).Add(m)
        m = New DXF.DXFPoint
        m.X = x + h - tf - 2
        m.Y = y
        CType(tub.points(0), ArrayList).Add(m)
        tub.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(tub)

        ' This closes the block opened at the start. It has to follow the last AddHatch so that
        ' every entity lies between the two calls.
        vDXF.EndBlock()

    End Sub

#End Region

End Class
