' Writes a horizontal dimension annotation into a DXF export: a block holding the dimension line,
' end circles, extended baseline, end ticks and a centred label, followed by yellow solid hatches
' that fill each end circle. HorDimLine is the only routine here. It reuses a single DXF.DXFData
' record for every entity, clearing it between uses. The outline entities must be added between
' BeginBlock and EndBlock. The thirty-two triangular hatches are emitted only after EndBlock.
' Every coordinate is derived from the two endpoints plus the fixed sizes tx and bubblr, and a few
' literal offsets.
Imports System.Data.OleDb
Imports System.Math
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports EvlaVo.ClsMain
Imports System.Drawing.Drawing2D
Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only horizontal dimensions are handled; the caller supplies the exporter, both endpoints in
    ''' drawing units and the label string, and the routine adds entities to vDXF without returning
    ''' anything.
    ''' </summary>
    Private Sub HorDimLine(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)

        ' The comparison is exact, so endpoints whose y values differ by any rounding amount
        ' produce no output at all, not even the block.
        If y1 <> y2 Then Exit Sub

        ' tx is how far the baseline runs past each endpoint and how far each end tick reaches
        ' above and below the line; with x1 = 0 and x2 = 100 the baseline spans -10.2 to 110.2.
        Dim tx As Double = 10.2
        ' bubblr is the radius of both end circles and of the hatched discs; the hatch rim offsets
        ' below are literals, so changing this value moves only the points that lie on the axes.
        Dim bubblr As Double = 6.1

        ' Every line, circle and text entity up to EndBlock is grouped into this block; the
        ' hatches added later fall outside it.
        vDXF.BeginBlock("")

        ' The same DXFData instance is filled, handed to AddLine, AddCircle, AddText or AddHatch,
        ' and then cleared for the next entity, so each Clear is needed to keep earlier fields
        ' such as radius, text or points from leaking into the next entity.
        Dim line As New DXF.DXFData
        ' The outline entities use the raw colour value 2, whereas the hatches further down
        ' convert Color.Yellow through ColorToDXF.
        line.color = 2
        line.point.x = x1
        line.point.y = y1
        line.point1.x = x2
        line.point1.y = y2
        vDXF.AddLine(line)

        ' A circle of radius bubblr is centred on each endpoint; the hatches below fill the same
        ' discs.
        line.Clear()
        line.color = 2
        line.point.x = x1
        line.point.y = y1
        line.radius = bubblr
        vDXF.AddCircle(line)

        line.Clear()
        line.color = 2
        line.point.x = x2
        line.point.y = y2
        line.radius = bubblr
        vDXF.AddCircle(line)


        ' A second, longer line lies on top of the first and extends it by tx at both ends. This
        ' assumes x1 < x2; if x2 lies left of x1 the same offsets pull both ends inward instead.
        line.Clear()
        line.color = 2
        line.point.x = x1 - tx
        line.point.y = y1
        line.point1.x = x2 + tx
        line.point1.y = y2
        vDXF.AddLine(line)

        ' Each end tick is drawn as two segments that both start at the endpoint, one going up by
        ' tx and one going down by tx, so together they form a vertical stroke 2 * tx tall.
        line.Clear()
        line.color = 2
        line.point.x = x1
        line.point.y = y1
        line.point1.x = x1
        line.point1.y = y1 + tx
        vDXF.AddLine(line)
        line.Clear()
        line.color = 2
        line.point.x = x1
        line.point.y = y1
        line.point1.x = x1
        line.point1.y = y1 - tx
        vDXF.AddLine(line)

        ' The same pair of half-ticks is repeated at the second endpoint.
        line.Clear()
        line.color = 2
        line.point.x = x2
        line.point.y = y2
        line.point1.x = x2
        line.point1.y = y2 + tx
        vDXF.AddLine(line)
        line.Clear()
        line.color = 2
        line.point.x = x2
        line.point.y = y2
        line.point1.x = x2
        line.point1.y = y2 - tx
        vDXF.AddLine(line)


        ' The label sits 30 units below the line and is centred by estimating each character as 14
        ' units wide. Because / is floating-point division, "100" between x = 0 and x = 100 gives
        ' 50 - 1.5 * 14 = 29. An empty string is placed at the midpoint, and a Nothing string
        ' fails on text.Length.
        line.Clear()
        line.color = 2
        line.point.x = (x1 + x2) / 2.0 - text.Length / 2 * 14
        line.point.y = (y1 + y2) / 2.0 - 30
        line.text = text
        ' Text height is fixed at 12 regardless of the dimension length.
        line.height = 12
        vDXF.AddText(line)

        ' Closing the block here means the following hatch entities are added directly to the
        ' export and not as part of the block.
        vDXF.EndBlock()

        ' p is typed as Object, so the X and Y assignments below are resolved by late binding on
        ' each new DXFPoint.
        Dim p As Object = New DXFPoint

        line.Clear()

        ' Each hatch is one filled triangle. count = 1 matches the single boundary list placed in
        ' points(0), and every boundary holds exactly three DXFPoint values with the endpoint
        ' itself first.
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)


        ' The fan around the first endpoint starts in the upper-left quarter. The rim points (0,
        ' 6.1), (-2, 5.8), (-4, 4.5), (-5.5, 2.5) and (-6.1, 0), taken relative to the endpoint,
        ' all lie within about 0.05 of radius bubblr. Consecutive pairs of these points with the
        ' centre give four triangles that approximate the quarter disc.
        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1 + bubblr
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 - 2.0
        p.Y = y1 + bubblr - 0.3
        CType(line.points(0), ArrayList).Add(p)
        ' style is cleared to 0 by the preceding Clear's reset only if Clear does so, so it is set
        ' explicitly before each AddHatch.
        line.style = 0
        vDXF.AddHatch(line)

        ' The second triangle of the upper-left quarter covers the rim from (-2, 5.8) to (-4,
        ' 4.5); its vertices must match the neighbours' shared edges or gaps appear between
        ' slices.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 - 2.0
        p.Y = y1 + bubblr - 0.3
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 - 4.0
        p.Y = y1 + bubblr - 1.6
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The third slice continues from (-4, 4.5) to (-5.5, 2.5) relative to the endpoint.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 - 4.0
        p.Y = y1 + bubblr - 1.6
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 - 5.5
        p.Y = y1 + 2.5
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The last upper-left slice closes the quarter at (-bubblr, 0), on the horizontal axis
        ' through the endpoint.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 - 5.5
        p.Y = y1 + 2.5
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 - bubblr
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The upper-right quarter mirrors the upper-left one by flipping the sign of each x
        ' offset, giving another four triangles from (0, bubblr) round to (bubblr, 0).
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1 + bubblr
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 + 2.0
        p.Y = y1 + bubblr - 0.3
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 + 2.0
        p.Y = y1 + bubblr - 0.3
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 + 4.0
        p.Y = y1 + bubblr - 1.6
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 + 4.0
        p.Y = y1 + bubblr - 1.6
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 + 5.5
        p.Y = y1 + 2.5
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 + 5.5
        p.Y = y1 + 2.5
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 + bubblr
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The lower-left quarter mirrors the upper-left one in y. Here the literal 0.3 and 1.6 are
        ' added rather than subtracted because the rim is measured downward from y1 - bubblr.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1 - bubblr
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 - 2.0
        p.Y = y1 - bubblr + 0.3
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 - 2.0
        p.Y = y1 - bubblr + 0.3
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 - 4.0
        p.Y = y1 - bubblr + 1.6
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 - 4.0
        p.Y = y1 - bubblr + 1.6
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 - 5.5
        p.Y = y1 - 2.5
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 - 5.5
        p.Y = y1 - 2.5
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 - bubblr
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The lower-right quarter flips both x and y offsets, completing sixteen triangles that
        ' together fill the first endpoint's circle.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1 - bubblr
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 + 2.0
        p.Y = y1 - bubblr + 0.3
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 + 2.0
        p.Y = y1 - bubblr + 0.3
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 + 4.0
        p.Y = y1 - bubblr + 1.6
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 + 4.0
        p.Y = y1 - bubblr + 1.6
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x1 + 5.5
        p.Y = y1 - 2.5
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' This slice ends at (x1 + bubblr, y1), closing the last gap in the lower-right quarter
        ' against the horizontal axis.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x1
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 + 5.5
        p.Y = y1 - 2.5
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x1 + bubblr
        p.Y = y1
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The same sixteen-triangle fan is repeated around the second endpoint, with x2 and y2 in
        ' place of x1 and y1, starting again in the upper-left quarter.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2 + bubblr
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 - 2.0
        p.Y = y2 + bubblr - 0.3
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 - 2.0
        p.Y = y2 + bubblr - 0.3
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 - 4.0
        p.Y = y2 + bubblr - 1.6
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 - 4.0
        p.Y = y2 + bubblr - 1.6
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 - 5.5
        p.Y = y2 + 2.5
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 - 5.5
        p.Y = y2 + 2.5
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 - bubblr
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The upper-right quarter around the second endpoint uses positive x offsets, mirroring
        ' the slices just added.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2 + bubblr
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 + 2.0
        p.Y = y2 + bubblr - 0.3
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 + 2.0
        p.Y = y2 + bubblr - 0.3
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 + 4.0
        p.Y = y2 + bubblr - 1.6
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 + 4.0
        p.Y = y2 + bubblr - 1.6
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 + 5.5
        p.Y = y2 + 2.5
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 + 5.5
        p.Y = y2 + 2.5
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 + bubblr
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The lower-left quarter around the second endpoint reflects the upper-left offsets in y.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2 - bubblr
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 - 2.0
        p.Y = y2 - bubblr + 0.3
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 - 2.0
        p.Y = y2 - bubblr + 0.3
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 - 4.0
        p.Y = y2 - bubblr + 1.6
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 - 4.0
        p.Y = y2 - bubblr + 1.6
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 - 5.5
        p.Y = y2 - 2.5
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 - 5.5
        p.Y = y2 - 2.5
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 - bubblr
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The lower-right quarter around the second endpoint finishes that disc; like the others,
        ' each slice shares its first vertex with the circle centre.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2 - bubblr
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 + 2.0
        p.Y = y2 - bubblr + 0.3
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 + 2.0
        p.Y = y2 - bubblr + 0.3
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 + 4.0
        p.Y = y2 - bubblr + 1.6
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 + 4.0
        p.Y = y2 - bubblr + 1.6
        CType(line.points(0), ArrayList).Add(p)

        p = New DXF.DXFPoint
        p.X = x2 + 5.5
        p.Y = y2 - 2.5
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)

        ' The final slice closes the second disc on the horizontal axis at x2 + bubblr. After it
        ' returns, the export holds one block plus thirty-two hatches for this dimension.
        line.Clear()
        line.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        line.count = 1

        line.points = New ArrayList
        line.points.Add(New ArrayList)

        p = New DXF.DXFPoint
        p.X = x2
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 + 5.5
        p.Y = y2 - 2.5
        CType(line.points(0), ArrayList).Add(p)
        p = New DXF.DXFPoint
        p.X = x2 + bubblr
        p.Y = y2
        CType(line.points(0), ArrayList).Add(p)
        line.style = 0
        vDXF.AddHatch(line)
    End Sub

End Class
