' Draws the cross-section of a rectangular hollow tube as one DXF block: an outer rounded
' rectangle, an inner rounded rectangle inset by the wall thicknesses, and four hatched wall
' strips. Tubo1 takes the outer top-left corner (x, y) and builds downward, so every coordinate is
' x plus a horizontal offset and y minus a vertical one. One DXFData record is cleared and
' refilled for each entity, then passed to AddLine, AddArc or AddHatch on the caller's DXFExport.
' Option Strict Off lets the hatch vertices be set through a late-bound Object.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Metodo Tubo1"
    ''' <summary>
    ''' h and b are the outer height and width, and r is the corner radius for both outer and inner
    ''' corners. The code uses tf as the side-wall inset (horizontal) and tw as the top and bottom
    ''' wall inset (vertical). The straight segments keep a positive length only while b &gt; 2*tf +
    ''' 2*r and h &gt; 2*tw + 2*r.
    ''' </summary>
    Private Sub Tubo1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
        Dim Lin As New DXF.DXFData
        ' Flange superior
        vDXF.BeginBlock("")
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            ' x + b/2 is the horizontal centre, and the half-span (b - 2r)/2 trims r from each end
            ' so the line meets the corner arcs; b = 100 and r = 10 give x + 10 to x + 90.
            .X = x + b / 2 - (b - 2 * r) / 2
            .Y = y
        End With
        With Lin.point1
            .X = x + b / 2 + (b - 2 * r) / 2
            .Y = y
        End With
        vDXF.AddLine(Lin)
        ' Flange inferior
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 - (b - 2 * r) / 2
            .Y = y - h
        End With
        With Lin.point1
            .X = x + b / 2 + (b - 2 * r) / 2
            .Y = y - h
        End With
        vDXF.AddLine(Lin)
        ' Linea vertical izquierda
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 - b / 2
            ' The vertical edges at x and x + b run from y - r down to y - h + r; h = 200 and r =
            ' 10 give y - 10 to y - 190.
            .Y = y - h / 2 + (h - 2 * r) / 2
        End With
        With Lin.point1
            .X = x + b / 2 - b / 2
            .Y = y - h / 2 - (h - 2 * r) / 2
        End With
        vDXF.AddLine(Lin)
        ' Linea vertical derecha
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 + b / 2
            .Y = y - h / 2 + (h - 2 * r) / 2
        End With
        With Lin.point1
            .X = x + b / 2 + b / 2
            .Y = y - h / 2 - (h - 2 * r) / 2
        End With
        vDXF.AddLine(Lin)
        ' Arco superior izquierdo
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            ' Each arc centre sits r in from its outer corner, so each quarter arc joins the ends
            ' of two adjacent straight edges.
            .X = x + b / 2 - b / 2 + r
            .Y = y - r
        End With
        Lin.startAngle = 90
        Lin.endAngle = 180
        Lin.radius = r
        vDXF.AddArc(Lin)
        ' Arco superior derecho
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 + b / 2 - r
            .Y = y - r
        End With
        Lin.startAngle = 0
        Lin.endAngle = 90
        Lin.radius = r
        vDXF.AddArc(Lin)
        ' Arco inferior izquierdo
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 - b / 2 + r
            .Y = y - h + r
        End With
        Lin.startAngle = 180
        Lin.endAngle = 270
        Lin.radius = r
        vDXF.AddArc(Lin)
        ' Arco inferior derecho
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 + b / 2 - r
            .Y = y - h + r
        End With
        Lin.startAngle = 270
        ' DXF arcs run counterclockwise from start to end angle, so 270 to 0 is the bottom-right
        ' quarter.
        Lin.endAngle = 0
        Lin.radius = r
        vDXF.AddArc(Lin)
        ' Alma Superior
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            ' The inner top edge sits tw below the outer top and is inset tf + r at each side; b =
            ' 100, tf = 8 and r = 10 give x + 18 to x + 82 at y - tw.
            .X = x + b / 2 - (b - 2 * tf - 2 * r) / 2
            .Y = y - tw
        End With
        With Lin.point1
            .X = x + b / 2 + (b - 2 * tf - 2 * r) / 2
            .Y = y - tw
        End With
        vDXF.AddLine(Lin)
        ' Alma inferior
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 - (b - 2 * tf - 2 * r) / 2
            .Y = y - h + tw
        End With
        With Lin.point1
            .X = x + b / 2 + (b - 2 * tf - 2 * r) / 2
            .Y = y - h + tw
        End With
        vDXF.AddLine(Lin)
        ' Alma izquierda
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 - b / 2 + tf
            ' The inner vertical edges are tf in from the outer sides and span y - tw - r to y - h
            ' + tw + r; tw = 12, r = 10 and h = 200 give y - 22 to y - 178.
            .Y = y - h / 2 + (h - 2 * tw - 2 * r) / 2
        End With
        With Lin.point1
            .X = x + b / 2 - b / 2 + tf
            .Y = y - h / 2 - (h - 2 * tw - 2 * r) / 2
        End With
        vDXF.AddLine(Lin)
        ' Alma derecha
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 + b / 2 - tf
            .Y = y - h / 2 + (h - 2 * tw - 2 * r) / 2
        End With
        With Lin.point1
            .X = x + b / 2 + b / 2 - tf
            .Y = y - h / 2 - (h - 2 * tw - 2 * r) / 2
        End With
        vDXF.AddLine(Lin)
        ' Arco superior izquierdo
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            ' The inner arcs reuse radius r, with centres r inside each inner corner, such as (x +
            ' tf + r, y - tw - r) here.
            .X = x + b / 2 - (b - 2 * tf) / 2 + r
            .Y = y - tw - r
        End With
        Lin.startAngle = 90
        Lin.endAngle = 180
        Lin.radius = r
        vDXF.AddArc(Lin)
        ' Arco superior derecho
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 + (b - 2 * tf) / 2 - r
            .Y = y - tw - r
        End With
        Lin.startAngle = 0
        Lin.endAngle = 90
        Lin.radius = r
        vDXF.AddArc(Lin)
        ' Arco inferior izquierdo
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 - (b - 2 * tf) / 2 + r
            .Y = y - h + tw + r
        End With
        Lin.startAngle = 180
        Lin.endAngle = 270
        Lin.radius = r
        vDXF.AddArc(Lin)
        ' Arco inferior derecho
        Lin.Clear()
        Lin.color = 2
        With Lin.point
            .X = x + b / 2 + (b - 2 * tf) / 2 - r
            .Y = y - h + tw + r
        End With
        Lin.startAngle = 270
        Lin.endAngle = 0
        Lin.radius = r
        vDXF.AddArc(Lin)
        ' Prepara los datos para rellenar la forma
        Dim nuevoPunto As Object = New DXF.DXFPoint
        ' Hatch en pared izquierda
        Lin.Clear()
        Lin.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        ' points holds a list of boundary loops, and count 1 matches the single four-vertex loop
        ' added at index 0.
        Lin.count = 1
        Lin.points = New ArrayList
        Lin.points.Add(New ArrayList)
        ' The side strips span the wall thickness horizontally and stop 2 units short of the inner
        ' corners vertically; the sample sizes give x to x + 8 and y - 14 to y - 186.
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x : nuevoPunto.Y = y - tw - 2 : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + tf : nuevoPunto.Y = y - tw - 2 : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + tf : nuevoPunto.Y = y - h + tw + 2 : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x : nuevoPunto.Y = y - h + tw + 2 : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        Lin.style = 5
        ' fOffset is set on the exporter rather than on the record, and it is reassigned before
        ' each hatch.
        vDXF.fOffset = 80
        vDXF.AddHatch(Lin)
        ' Hatch en pared derecha
        Lin.Clear()
        Lin.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        Lin.count = 1
        Lin.points = New ArrayList
        Lin.points.Add(New ArrayList)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + b - tf : nuevoPunto.Y = y - tw - 2 : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + b : nuevoPunto.Y = y - tw - 2 : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + b : nuevoPunto.Y = y - h + tw + 2 : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + b - tf : nuevoPunto.Y = y - h + tw + 2 : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        Lin.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Lin)
        ' Hatch en pared inferior
        Lin.Clear()
        Lin.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        Lin.count = 1
        Lin.points = New ArrayList
        Lin.points.Add(New ArrayList)
        ' The top and bottom strips are tw tall and run from x + tf + 2 to x + b - tf - 2. As a
        ' result, no strip overlaps another and the corner regions stay unhatched.
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + tf + 2 : nuevoPunto.Y = y + tw - h : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + tf + 2 : nuevoPunto.Y = y - h : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + b - tf - 2 : nuevoPunto.Y = y - h : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + b - tf - 2 : nuevoPunto.Y = y + tw - h : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        Lin.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Lin)
        ' Hatch en pared superior
        Lin.Clear()
        Lin.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        Lin.count = 1
        Lin.points = New ArrayList
        Lin.points.Add(New ArrayList)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + tf + 2 : nuevoPunto.Y = y : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + tf + 2 : nuevoPunto.Y = y - tw : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + b - tf - 2 : nuevoPunto.Y = y - tw : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        nuevoPunto = New DXF.DXFPoint : nuevoPunto.X = x + b - tf - 2 : nuevoPunto.Y = y : DirectCast(Lin.points(0), ArrayList).Add(nuevoPunto)
        Lin.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Lin)
        ' This closes the block opened at the start, so everything drawn above is grouped as one
        ' block.
        vDXF.EndBlock()
    End Sub
#End Region


End Class
