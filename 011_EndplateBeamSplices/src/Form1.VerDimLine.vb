' Draws a vertical dimension marker into a DXF export: a line between two points that share an x
' value, a circle and three short ticks at each end, and a text label beside the midpoint. The
' line, circles, ticks and label are written between BeginBlock and EndBlock on the caller's
' DXFExport. The solid fill of both end circles is added after EndBlock as 32 yellow triangular
' hatches, 16 per end. One DXFData record is reused for every entity, and hatch vertices are held
' in a late-bound Object, which is why Option Strict is off. Calls whose x values differ write
' nothing at all.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.windows.forms
Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes two end points and a label and adds entities to the caller's export through its
    ''' methods. All sizes below (tick 10.2, circle radius 6.1, text height 12, label offsets) are
    ''' fixed values in the caller's drawing units and are not scaled to the span between the ends.
    ''' </summary>
    Private Sub VerDimLine(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, _
                                                                                            ByVal text As String)
        ' Only exactly equal x values get past this check. A line that is off vertical by any
        ' floating-point amount is dropped silently, with no block, label or hatch written.
        If x1 <> x2 Then
            Exit Sub
        End If

        ' Length of each tick stroke measured from an end point. For an end at (100, 0), the
        ' horizontal tick runs from x 89.8 to 110.2 and the downward tick ends at y -10.2.
        Dim dd As Double = 10.2
        ' Radius of both end circles, and the reach of the hatch triangles. Those triangles mix
        ' boltr with literal offsets (2, 4, 5.5, 0.3, 1.6, 2.5) that sit about 6 units from the
        ' centre, so they follow the circle only while boltr stays near 6.1.
        Dim boltr As Double = 6.1
        Dim d As DXFData
        ' Declared as Object so that X and Y are set through late binding, which requires Option
        ' Strict Off.
        Dim p As Object

        ' The line, the two circles, the six ticks and the label are grouped between this call and
        ' EndBlock; the hatches come afterwards and lie outside that pair.
        vDXF.BeginBlock("")

        ' This single record carries every entity in the method; each entity after the first
        ' begins with Clear before its colour and geometry are set and it is passed to an Add
        ' call.
        d = New DXFData
        ' DXF colour index 2 is yellow in the standard palette, so the outline matches the
        ' ColorToDXF(Yellow) hatches added later.
        d.color = 2
        ' Main shaft from end to end, of length |y2 - y1|; when y1 equals y2 as well, this becomes
        ' a zero-length line.
        d.point.x = x1
        d.point.y = y1
        d.point1.x = x2
        d.point1.y = y2
        vDXF.AddLine(d)

        ' Outline circle at the first end, centred on (x1, y1); the first 16 hatches fill this
        ' same disc.
        d.Clear()
        d.color = 2
        d.point.x = x1
        d.point.y = y1
        d.radius = boltr
        vDXF.AddCircle(d)

        d.Clear()
        d.color = 2
        d.point.x = x2
        d.point.y = y2
        d.radius = boltr
        vDXF.AddCircle(d)

        ' First end gets three ticks: left, right and then downward, each dd long. When y1 lies
        ' below y2, the downward tick points away from the span.
        d.Clear()
        d.color = 2
        d.point.x = x1
        d.point.y = y1
        d.point1.x = x1 - dd
        d.point1.y = y1
        vDXF.AddLine(d)

        d.Clear()
        d.color = 2
        d.point.x = x1
        d.point.y = y1
        d.point1.x = x1 + dd
        d.point1.y = y1
        vDXF.AddLine(d)

        ' Downward tick at the first end; it is the only tick at this end along the shaft's axis,
        ' and it extends beyond the span rather than into it when y1 < y2.
        d.Clear()
        d.color = 2
        d.point.x = x1
        d.point.y = y1
        d.point1.x = x1
        d.point1.y = y1 - dd
        vDXF.AddLine(d)

        ' Second end mirrors the first: an upward tick comes first, then left and right. For x =
        ' 100 and y2 = 50, the upward tick ends at y 60.2.
        d.Clear()
        d.color = 2
        d.point.x = x2
        d.point.y = y2
        d.point1.x = x2
        d.point1.y = y2 + dd
        vDXF.AddLine(d)

        d.Clear()
        d.color = 2
        d.point.x = x2
        d.point.y = y2
        d.point1.x = x2 - dd
        d.point1.y = y2
        vDXF.AddLine(d)

        d.Clear()
        d.color = 2
        d.point.x = x2
        d.point.y = y2
        d.point1.x = x2 + dd
        d.point1.y = y2
        vDXF.AddLine(d)

        d.Clear()
        d.color = 2
        ' Label x is the shared x minus 10 minus 10 per character, so longer text sits further
        ' left. For example, x = 100 and text "50" give 100 - 10 - 20 = 70, with y halfway between
        ' the ends. An empty string gives x - 10.
        d.point.x = (x1 + x2) / 2 - 10 - (text.Length * 10)
        d.point.y = (y1 + y2) / 2
        d.text = text
        ' Text height is fixed at 12 whatever the span or label length.
        d.height = 12
        vDXF.AddText(d)

        ' Closes the block opened above; every hatch that follows is added after this call.
        vDXF.EndBlock()

        p = New DXFPoint

        ' First of 32 hatches, 16 per end circle, all filled yellow. Each is one boundary loop of
        ' three points: the centre plus two points on the rim. Each triangle starts at the rim
        ' point where the previous one ended, so together they cover the disc. This one and the
        ' next three fill the upper-left quarter of the first circle, through rim points (x1,
        ' y1+r), (x1-2, y1+r-0.3), (x1-4, y1+r-1.6), (x1-5.5, y1+2.5) and (x1-r, y1).
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        ' A count of 1 matches the single inner vertex list added on the next two lines.
        d.count = 1
        ' A new outer list is built for every hatch and holds one inner list; d.points(0) below
        ' always refers to that inner list.
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        ' ArrayList returns items as Object, so CType is needed to reach the inner list. Points
        ' are added in order, centre first, which makes each boundary a triangle fanning out from
        ' the centre.
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1
        p.Y = y1 + boltr
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 2
        p.Y = y1 + boltr - 0.3
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' With boltr 6.1 the shared rim point is (x1-2, y1+5.8), about 6.13 from the centre, and
        ' the next is (x1-4, y1+4.5), about 6.02. The triangles therefore stay within roughly a
        ' tenth of a unit of the outline circle.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 2
        p.Y = y1 + boltr - 0.3
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 4
        p.Y = y1 + boltr - 1.6
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 4
        p.Y = y1 + boltr - 1.6
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 5.5
        p.Y = y1 + 2.5
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' Closes the upper-left quarter by reaching (x1-r, y1), directly left of the centre, where
        ' the lower-left quarter begins.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 5.5
        p.Y = y1 + 2.5
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - boltr
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' Upper-right quarter of the first circle: the upper-left rim points mirrored about x1
        ' (x1+2, x1+4, x1+5.5, x1+r), again four triangles sharing the centre.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1
        p.Y = y1 + boltr
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 2
        p.Y = y1 + boltr - 0.3
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 2
        p.Y = y1 + boltr - 0.3
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 4
        p.Y = y1 + boltr - 1.6
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 4
        p.Y = y1 + boltr - 1.6
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 5.5
        p.Y = y1 + 2.5
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 5.5
        p.Y = y1 + 2.5
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + boltr
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' Lower-left quarter: the upper-left pattern reflected about y1, so the rim offsets in y
        ' change sign (y1-r, y1-r+0.3, y1-r+1.6, y1-2.5).
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1
        p.Y = y1 - boltr
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 2
        p.Y = y1 - boltr + 0.3
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 2
        p.Y = y1 - boltr + 0.3
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 4
        p.Y = y1 - boltr + 1.6
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 4
        p.Y = y1 - boltr + 1.6
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 5.5
        p.Y = y1 - 2.5
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - 5.5
        p.Y = y1 - 2.5
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 - boltr
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' Lower-right quarter of the first circle, the last group at this end. Once its four
        ' triangles are added, all 16 for (x1, y1) are in place.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1
        p.Y = y1 - boltr
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 2
        p.Y = y1 - boltr + 0.3
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 2
        p.Y = y1 - boltr + 0.3
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 4
        p.Y = y1 - boltr + 1.6
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 4
        p.Y = y1 - boltr + 1.6
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 5.5
        p.Y = y1 - 2.5
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x1
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + 5.5
        p.Y = y1 - 2.5
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x1 + boltr
        p.Y = y1
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' The same 16 triangles are repeated around (x2, y2), in the same order of quarters:
        ' upper-left, upper-right, lower-left, lower-right. The two ends are written out
        ' separately, so any change to the pattern at one end has to be copied to the other.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2
        p.Y = y2 + boltr
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 2
        p.Y = y2 + boltr - 0.3
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 2
        p.Y = y2 + boltr - 0.3
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 4
        p.Y = y2 + boltr - 1.6
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 4
        p.Y = y2 + boltr - 1.6
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 5.5
        p.Y = y2 + 2.5
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 5.5
        p.Y = y2 + 2.5
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - boltr
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' Upper-right quarter of the second circle, mirrored about x2 with the same offsets used
        ' at the first end.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2
        p.Y = y2 + boltr
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 2
        p.Y = y2 + boltr - 0.3
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 2
        p.Y = y2 + boltr - 0.3
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 4
        p.Y = y2 + boltr - 1.6
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 4
        p.Y = y2 + boltr - 1.6
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 5.5
        p.Y = y2 + 2.5
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 5.5
        p.Y = y2 + 2.5
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + boltr
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' Lower-left quarter of the second circle; the y offsets are negated about y2, as at the
        ' first end.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2
        p.Y = y2 - boltr
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 2
        p.Y = y2 - boltr + 0.3
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 2
        p.Y = y2 - boltr + 0.3
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 4
        p.Y = y2 - boltr + 1.6
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 4
        p.Y = y2 - boltr + 1.6
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 5.5
        p.Y = y2 - 2.5
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - 5.5
        p.Y = y2 - 2.5
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 - boltr
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' Lower-right quarter of the second circle, the final group of four.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2
        p.Y = y2 - boltr
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 2
        p.Y = y2 - boltr + 0.3
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 2
        p.Y = y2 - boltr + 0.3
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 4
        p.Y = y2 - boltr + 1.6
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 4
        p.Y = y2 - boltr + 1.6
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 5.5
        p.Y = y2 - 2.5
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)

        ' The last triangle closes the lower-right quarter at (x2+r, y2), which completes the
        ' second disc; the method adds nothing else after this hatch.
        d.Clear()
        d.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        d.count = 1
        d.points = New ArrayList
        d.points.Add(New ArrayList)
        p = New DXFPoint
        p.X = x2
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + 5.5
        p.Y = y2 - 2.5
        CType(d.points(0), ArrayList).Add(p)
        p = New DXFPoint
        p.X = x2 + boltr
        p.Y = y2
        CType(d.points(0), ArrayList).Add(p)
        d.style = 0
        vDXF.AddHatch(d)
    End Sub

End Class
