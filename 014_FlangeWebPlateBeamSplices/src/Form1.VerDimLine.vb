' Writes a vertical dimension marker into a DXF export through the DXFExport object that the
' caller passes in. The line, its end circles, short ticks at each end and the label text are
' grouped inside one block. Each end circle is then filled with yellow hatch triangles that are
' added after the block closes, so they are not part of it. The DXFData record is reused for every
' entity: each one is cleared, filled in and handed to an Add call in turn. BeginBlock must come
' before the first entity and EndBlock after the text, or the grouping changes.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports EvlaVo.clsSolver
Imports EvlaVo.clsCellData
Imports EvlaVo.clsCellArray
Imports Tao.OpenGl
Imports Tao.Platform.Windows

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws only when x1 equals x2, so the segment from (x1, y1) to (x2, y2) is vertical; for any
    ''' other pair of points it writes nothing and returns. The DXFExport is passed ByRef, but the
    ''' method only calls members on it and never reassigns it. The text is placed beside the line
    ''' and also sets how far left it sits, so an empty string still adds a text entity at a fixed
    ''' offset.
    ''' </summary>
    Private Sub VerDimLine(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)

        ' One DXFData record is shared by all entities; every use starts with Clear so fields set
        ' for an earlier entity, such as point1 or radius, do not carry over.
        Dim data As DXF.DXFData
        ' Declared as Object, so the X and Y assignments on each new DXFPoint are resolved late,
        ' at run time, rather than checked when the code is compiled.
        Dim p As Object
        ' Length of each short tick drawn outward from an endpoint along the axes.
        Dim dx As Double
        ' Shared by the end circles and the hatch fans; the fan's axis points use it, but its
        ' in-between rim offsets are literal numbers, so changing this value alone moves only the
        ' four axis points of each fan.
        Dim radius As Double

        ' The test is an exact Double comparison, so points that differ only by rounding error
        ' count as not vertical, and nothing is drawn for them.
        If x1 = x2 Then
            dx = 10.2
            radius = 6.1
            ' Entities added from here until EndBlock belong to one block with an empty name; the
            ' hatches added later fall outside it.
            vDXF.BeginBlock("")

            ' The main dimension line joins the two endpoints exactly as given, so its direction
            ' follows the order of y1 and y2.
            data = New DXF.DXFData
            data.color = 2
            data.point.x = x1
            data.point.y = y1
            data.point1.x = x2
            data.point1.y = y2

            vDXF.AddLine(data)

            ' A circle is drawn at the first endpoint with the shared radius; Clear runs first so
            ' the line's point1 is not left in the record.
            data.Clear()
            data.color = 2
            data.point.x = x1
            data.point.y = y1
            data.radius = radius
            vDXF.AddCircle(data)
            ' The same circle is drawn at the second endpoint; the record holds only centre,
            ' colour and radius here.
            data.Clear()
            data.color = 2
            data.point.x = x2
            data.point.y = y2
            data.radius = radius
            vDXF.AddCircle(data)

            ' Three ticks at the first endpoint go left, right and down, each dx long, forming a
            ' cross with the main line.
            data.Clear()
            data.color = 2
            data.point.x = x1
            data.point.y = y1
            data.point1.x = x1 - dx
            data.point1.y = y1
            vDXF.AddLine(data)
            ' Right tick at the first endpoint; for x1 = 100 it ends at x = 110.2.
            data.Clear()
            data.color = 2
            data.point.x = x1
            data.point.y = y1
            data.point1.x = x1 + dx
            data.point1.y = y1
            vDXF.AddLine(data)
            ' Downward tick at the first endpoint. With y1 = 0 and y2 = 200 it runs to y = -10.2,
            ' away from the line; if y1 is the upper point instead, it lies over the main line.
            data.Clear()
            data.color = 2
            data.point.x = x1
            data.point.y = y1
            data.point1.x = x1
            data.point1.y = y1 - dx
            vDXF.AddLine(data)


            ' The second endpoint gets the mirror pattern: an upward tick, then left and right
            ' ticks. With y2 = 200 the upward tick ends at y = 210.2.
            data.Clear()
            data.color = 2
            data.point.x = x2
            data.point.y = y2
            data.point1.x = x2
            data.point1.y = y2 + dx
            vDXF.AddLine(data)
            ' Left tick at the second endpoint, the mirror of the left tick at the first.
            data.Clear()
            data.color = 2
            data.point.x = x2
            data.point.y = y2
            data.point1.x = x2 - dx
            data.point1.y = y2
            vDXF.AddLine(data)
            ' Right tick at the second endpoint; together with the left tick it spans 2 * dx =
            ' 20.4 units across x2.
            data.Clear()
            data.color = 2
            data.point.x = x2
            data.point.y = y2
            data.point1.x = x2 + dx
            data.point1.y = y2
            vDXF.AddLine(data)

            ' The text sits at mid-height, to the left of the line, by 10 plus 10 per character.
            ' Because x1 = x2, the midpoint x is just x1. Example: text "150" with x1 = 100, y1 =
            ' 0 and y2 = 200 gives an insertion point of (100 - 10 - 30, 100) = (60, 100).
            data.Clear()
            data.color = 2
            data.point.x = (x1 + x2) / 2 - 10 - text.Length * 10
            data.point.y = (y1 + y2) / 2
            data.text = text
            ' The text height is fixed at 12 and does not follow the text length or the line
            ' length.
            data.height = 12
            vDXF.AddText(data)

            ' Closes the block; everything from here on is added as separate entities.
            vDXF.EndBlock()

            ' Each endpoint circle is filled by sixteen triangles that fan out from its centre,
            ' four per quadrant. The upper-left rim points relative to the centre are (0, 6.1),
            ' (-2, 5.8), (-4, 4.5), (-5.5, 2.5) and (-6.1, 0), at distances of about 6.10, 6.14,
            ' 6.02, 6.04 and 6.10 from it. So the fan is a sixteen-sided polygon that nearly
            ' covers the circle drawn above.
            p = New DXF.DXFPoint
            ' Every hatch follows the same pattern: Clear, a yellow colour, count = 1, and a
            ' points list whose single inner ArrayList holds one three-point boundary loop. The
            ' loop is the centre, then two neighbouring rim points.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1 + radius
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 2
            p.Y = y1 + radius - 0.3
            CType(data.points(0), ArrayList).Add(p)
            ' Every hatch in the method sets style to 0 just before AddHatch.
            data.style = 0
            vDXF.AddHatch(data)
            ' Second upper-left triangle at the first endpoint, from rim point (-2, 5.8) to (-4,
            ' 4.5) relative to the centre; it starts at the point where the previous triangle
            ' ended.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 2
            p.Y = y1 + radius - 0.3
            CType(data.points(0), ArrayList).Add(p)

            p = New DXF.DXFPoint
            p.X = x1 - 4
            p.Y = y1 + radius - 1.6
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Third upper-left triangle, from (-4, 4.5) to (-5.5, 2.5); shared edges leave no gap
            ' between neighbouring triangles.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 4
            p.Y = y1 + radius - 1.6
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 5.5
            p.Y = y1 + 2.5
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Last upper-left triangle, closing the quadrant at the left axis point (x1 - radius,
            ' y1).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 5.5
            p.Y = y1 + 2.5
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - radius
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Upper-right quadrant of the first endpoint: the same four triangles with the x
            ' offsets mirrored to +2, +4, +5.5 and +radius.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1 + radius
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 2
            p.Y = y1 + radius - 0.3
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)
            ' Second upper-right triangle, from (x1 + 2, y1 + radius - 0.3) to (x1 + 4, y1 +
            ' radius - 1.6).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 2
            p.Y = y1 + radius - 0.3
            CType(data.points(0), ArrayList).Add(p)

            p = New DXF.DXFPoint
            p.X = x1 + 4
            p.Y = y1 + radius - 1.6
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Third upper-right triangle, ending at (x1 + 5.5, y1 + 2.5).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 4
            p.Y = y1 + radius - 1.6
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 5.5
            p.Y = y1 + 2.5
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Last upper-right triangle, closing at the right axis point (x1 + radius, y1).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 5.5
            p.Y = y1 + 2.5
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + radius
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)


            ' Lower-left quadrant of the first endpoint: the upper-left rim points mirrored in y,
            ' so the rim starts at (x1, y1 - radius) and +0.3 and +1.6 replace -0.3 and -1.6.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1 - radius
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 2
            p.Y = y1 - radius + 0.3
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)
            ' Second lower-left triangle, from (x1 - 2, y1 - radius + 0.3) to (x1 - 4, y1 - radius
            ' + 1.6).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 2
            p.Y = y1 - radius + 0.3
            CType(data.points(0), ArrayList).Add(p)

            p = New DXF.DXFPoint
            p.X = x1 - 4
            p.Y = y1 - radius + 1.6
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Third lower-left triangle, ending at (x1 - 5.5, y1 - 2.5).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 4
            p.Y = y1 - radius + 1.6
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 5.5
            p.Y = y1 - 2.5
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Last lower-left triangle, closing at (x1 - radius, y1).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - 5.5
            p.Y = y1 - 2.5
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 - radius
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Lower-right quadrant of the first endpoint, mirrored in both x and y; once it is
            ' done, the first circle is covered by sixteen triangles.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1 - radius
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 2
            p.Y = y1 - radius + 0.3
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)
            ' Second lower-right triangle, from (x1 + 2, y1 - radius + 0.3) to (x1 + 4, y1 -
            ' radius + 1.6).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 2
            p.Y = y1 - radius + 0.3
            CType(data.points(0), ArrayList).Add(p)

            p = New DXF.DXFPoint
            p.X = x1 + 4
            p.Y = y1 - radius + 1.6
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Third lower-right triangle, ending at (x1 + 5.5, y1 - 2.5).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 4
            p.Y = y1 - radius + 1.6
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 5.5
            p.Y = y1 - 2.5
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Last triangle of the first fan, closing at (x1 + radius, y1).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x1
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + 5.5
            p.Y = y1 - 2.5
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x1 + radius
            p.Y = y1
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)


            ' The second endpoint gets the same sixteen-triangle fan, with the same offsets
            ' centred on (x2, y2) instead of (x1, y1); this starts its upper-left quadrant.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2 + radius
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 2
            p.Y = y2 + radius - 0.3
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)
            ' Second upper-left triangle at the second endpoint.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 2
            p.Y = y2 + radius - 0.3
            CType(data.points(0), ArrayList).Add(p)

            p = New DXF.DXFPoint
            p.X = x2 - 4
            p.Y = y2 + radius - 1.6
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Third upper-left triangle at the second endpoint, ending at (x2 - 5.5, y2 + 2.5).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 4
            p.Y = y2 + radius - 1.6
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 5.5
            p.Y = y2 + 2.5
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Closes the upper-left quadrant at (x2 - radius, y2).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 5.5
            p.Y = y2 + 2.5
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - radius
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Upper-right quadrant of the second endpoint, with positive x offsets.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2 + radius
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 2
            p.Y = y2 + radius - 0.3
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)
            ' Second upper-right triangle at the second endpoint.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 2
            p.Y = y2 + radius - 0.3
            CType(data.points(0), ArrayList).Add(p)

            p = New DXF.DXFPoint
            p.X = x2 + 4
            p.Y = y2 + radius - 1.6
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Third upper-right triangle at the second endpoint, ending at (x2 + 5.5, y2 + 2.5).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 4
            p.Y = y2 + radius - 1.6
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 5.5
            p.Y = y2 + 2.5
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Closes the upper-right quadrant at (x2 + radius, y2).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 5.5
            p.Y = y2 + 2.5
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + radius
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)


            ' Lower-left quadrant of the second endpoint, starting from the bottom axis point (x2,
            ' y2 - radius).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2 - radius
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 2
            p.Y = y2 - radius + 0.3
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)
            ' Second lower-left triangle at the second endpoint.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 2
            p.Y = y2 - radius + 0.3
            CType(data.points(0), ArrayList).Add(p)

            p = New DXF.DXFPoint
            p.X = x2 - 4
            p.Y = y2 - radius + 1.6
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Third lower-left triangle at the second endpoint, ending at (x2 - 5.5, y2 - 2.5).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 4
            p.Y = y2 - radius + 1.6
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 5.5
            p.Y = y2 - 2.5
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Closes the lower-left quadrant at (x2 - radius, y2).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - 5.5
            p.Y = y2 - 2.5
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 - radius
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Lower-right quadrant of the second endpoint, the last quadrant written.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2 - radius
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 2
            p.Y = y2 - radius + 0.3
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)
            ' Second lower-right triangle at the second endpoint.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 2
            p.Y = y2 - radius + 0.3
            CType(data.points(0), ArrayList).Add(p)

            p = New DXF.DXFPoint
            p.X = x2 + 4
            p.Y = y2 - radius + 1.6
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Third lower-right triangle at the second endpoint, ending at (x2 + 5.5, y2 - 2.5).
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 4
            p.Y = y2 - radius + 1.6
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 5.5
            p.Y = y2 - 2.5
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)

            ' Final hatch, closing at (x2 + radius, y2); with it the method has added 32 hatches,
            ' sixteen per endpoint, all outside the block.
            data.Clear()
            data.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            data.count = 1
            data.points = New ArrayList
            data.points.Add(New ArrayList)
            p = New DXF.DXFPoint
            p.X = x2
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + 5.5
            p.Y = y2 - 2.5
            CType(data.points(0), ArrayList).Add(p)
            p = New DXF.DXFPoint
            p.X = x2 + radius
            p.Y = y2
            CType(data.points(0), ArrayList).Add(p)
            data.style = 0
            vDXF.AddHatch(data)
        End If

    End Sub

End Class
