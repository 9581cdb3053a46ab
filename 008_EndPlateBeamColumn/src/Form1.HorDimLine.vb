' Draws a horizontal dimension into a DXF export as part of the Form1 partial class. The one
' method takes two end points at the same height and a label. It writes the outline entities (main
' line, end circles, overshoot line, end ticks and label text) inside one block. After the block
' closes, it writes 32 yellow triangular hatches that fill the end circles. A single DXFData
' object is reused for every entity: its fields are set, the matching Add call passes it to vDXF,
' and Clear runs before the next entity is filled in.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports ECCheck
Imports UILibrary
Imports UILibrary.Forms
Imports UILibrary.Symbol
Imports Length = UILibrary.Length
Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Dimensioning"
#Region "Horizontal Dimension Line"
    ''' <summary>
    ''' Appends one horizontal dimension from (x1,y1) to (x2,y2), labelled with text, to vDXF and
    ''' returns nothing. The ends are used in the order given, so the overshoot line reaches outward
    ''' only when x1 &lt;= x2. With x1 = 400 and x2 = 0 it runs from 389.8 to 10.2, inside the span.
    ''' text must not be Nothing, because its Length is read to place the label.
    ''' </summary>
    Private Sub HorDimLine(ByRef vDXF As DXFExport, _
            ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' P is declared As Object and is given a fresh DXFPoint for each vertex, so P.X and P.Y
        ' are resolved late-bound at run time. D is the single record reused for every line,
        ' circle, text and hatch below.
        Dim endRadius As Double, tickLength As Double, P As Object, D As DXFData
        ' Only exact equality passes. A sloped pair, or heights that differ only by rounding such
        ' as 100 and 100.0000001, return at once without opening a block or writing anything.
        If y1 <> y2 Then Exit Sub
        ' tickLength is both how far the overshoot line runs past each end and the half-length of each
        ' tick, so every tick is 2 * 10.2 = 20.4 units tall.
        tickLength = 10.2
        ' endRadius is the radius of the end circles and of the filled discs. The fan vertices below use
        ' fixed offsets sized for 6.1, so changing endRadius alone leaves the discs out of round.
        endRadius = 6.1
        ' Everything from here to EndBlock goes into one block. The filled discs are added after
        ' EndBlock, so they lie outside it.
        vDXF.BeginBlock("")
        D = New DXFData
        ' The outline entities use the raw colour index 2, which is yellow in the standard DXF
        ' colour index. The fills later get their colour through DXFExport.ColorToDXF instead.
        D.color = 2
        D.point.X = x1
        D.point.Y = y1
        D.point1.X = x2
        D.point1.Y = y2
        ' The main line joins the two end points exactly. The overshoot line added later lies over
        ' it.
        vDXF.AddLine(D)
        D.Clear()
        D.color = 2
        D.point.X = x1
        D.point.Y = y1
        ' radius is set only for the two circles. The record is cleared before and after each
        ' circle, so the value is not carried into the line entities.
        D.radius = endRadius
        ' This circle rings the x1 end point, and the first 16 hatches fill it. The circle at x2
        ' gets the same treatment from the last 16.
        vDXF.AddCircle(D)
        D.Clear()
        D.color = 2
        D.point.X = x2
        D.point.Y = y2
        D.radius = endRadius
        vDXF.AddCircle(D)
        D.Clear()
        D.color = 2
        ' The overshoot line starts tickLength left of x1 and ends tickLength right of x2. For x1
        ' = 0 and x2 = 400 it runs from -10.2 to 410.2.
        D.point.X = x1 - tickLength
        D.point.Y = y1
        D.point1.X = x2 + tickLength
        D.point1.Y = y2
        vDXF.AddLine(D)
        D.Clear()
        D.color = 2
        ' Each end tick is built from two segments that start at the end point, one going up and
        ' one going down, rather than one line through it. This first segment rises from x1.
        D.point.X = x1
        D.point.Y = y1
        D.point1.X = x1
        D.point1.Y = y1 + tickLength
        vDXF.AddLine(D)
        D.Clear()
        D.color = 2
        D.point.X = x1
        D.point.Y = y1
        D.point1.X = x1
        ' Downward half of the x1 tick, ending at y1 - 10.2.
        D.point1.Y = y1 - tickLength
        vDXF.AddLine(D)
        D.Clear()
        D.color = 2
        ' The same pair of segments is repeated at x2. Because the guard forced y1 = y2, both
        ' ticks span the same heights.
        D.point.X = x2
        D.point.Y = y2
        D.point1.X = x2
        D.point1.Y = y2 + tickLength
        vDXF.AddLine(D)
        D.Clear()
        D.color = 2
        D.point.X = x2
        D.point.Y = y2
        D.point1.X = x2
        D.point1.Y = y2 - tickLength
        vDXF.AddLine(D)
        D.Clear()
        D.color = 2
        ' The label is centred by guessing about 14 units of width per character at height 12. For
        ' text "1200" (4 characters) with x1 = 0 and x2 = 400, the midpoint is 200, so the text
        ' starts at 200 - 4 / 2 * 14 = 172.
        D.point.X = (x1 + x2) / 2.0 - text.Length / 2.0 * 14.0
        ' The label sits 30 below the dimension line, clear of the ticks, which stop 10.2 below
        ' it.
        D.point.Y = (y1 + y2) / 2.0 - 30.0
        D.text = text
        D.height = 12
        vDXF.AddText(D)
        ' Closes the block opened above. The hatches that follow are written to vDXF after this
        ' call, not inside the block.
        vDXF.EndBlock()
        P = New DXFPoint
        ' Clears the label's text and height out of D before the first hatch record is filled in.
        D.Clear()
        ' Each end gets 16 triangle fans from the end point, four per quadrant, which together
        ' approximate a filled disc of radius endRadius over the end circle. This is the first triangle
        ' of the upper-left quadrant at x1.
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        ' count = 1 pairs with points holding a single inner ArrayList, so each hatch has one
        ' boundary loop made of three triangle corners.
        D.count = 1
        ' A new outer list and a new inner list are created for every hatch, so no two triangles
        ' share a point list.
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        ' The first corner of every triangle is the end point itself. This makes each quadrant a
        ' fan around the centre, and neighbouring triangles share a rim corner so the fan has no
        ' gaps.
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1
        ' The rim starts straight above the centre at distance endRadius, at (x1, y1 + 6.1).
        P.Y = y1 + endRadius
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' The next rim point (x1 - 2, y1 + 5.8) is sqrt(4 + 33.64) ≈ 6.14 from the centre, very
        ' close to the circle.
        P.X = x1 - 2
        P.Y = y1 + endRadius - 0.3
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        ' Each triangle is sent to vDXF as its own hatch entity. All 32 hatches use style 0.
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 2
        P.Y = y1 + endRadius - 0.3
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' The rim point (x1 - 4, y1 + 4.5) is sqrt(16 + 20.25) ≈ 6.02 from the centre.
        P.X = x1 - 4
        P.Y = y1 + endRadius - 1.6
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 4
        P.Y = y1 + endRadius - 1.6
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' The rim point (x1 - 5.5, y1 + 2.5) is sqrt(30.25 + 6.25) ≈ 6.04 from the centre.
        P.X = x1 - 5.5
        P.Y = y1 + 2.5
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 5.5
        P.Y = y1 + 2.5
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' Closes the upper-left quadrant at (x1 - 6.1, y1). The four triangles together cover the
        ' quarter from straight up to straight left.
        P.X = x1 - endRadius
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        ' Upper-right quadrant of the x1 disc: the same rim offsets with the X signs flipped,
        ' again running from straight up, this time to straight right.
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1
        P.Y = y1 + endRadius
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' Mirror of the upper-left point (x1 - 2, y1 + 5.8).
        P.X = x1 + 2
        P.Y = y1 + endRadius - 0.3
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 2
        P.Y = y1 + endRadius - 0.3
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 4
        P.Y = y1 + endRadius - 1.6
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 4
        P.Y = y1 + endRadius - 1.6
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 5.5
        P.Y = y1 + 2.5
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 5.5
        P.Y = y1 + 2.5
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' Closes the upper-right quadrant at (x1 + 6.1, y1). The upper half of the x1 disc is now
        ' filled.
        P.X = x1 + endRadius
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        ' Lower-left quadrant of x1: Y offsets are mirrored, so -endRadius + 0.3 gives y1 - 5.8
        ' and -endRadius + 1.6 gives y1 - 4.5.
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1
        ' The lower fans start straight below the centre, at (x1, y1 - 6.1).
        P.Y = y1 - endRadius
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 2
        P.Y = y1 - endRadius + 0.3
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 2
        P.Y = y1 - endRadius + 0.3
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 4
        P.Y = y1 - endRadius + 1.6
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 4
        P.Y = y1 - endRadius + 1.6
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 5.5
        P.Y = y1 - 2.5
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 - 5.5
        P.Y = y1 - 2.5
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' Ends the lower-left quadrant on the same left point (x1 - 6.1, y1) that closed the
        ' upper-left one, so the two halves meet without a gap.
        P.X = x1 - endRadius
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        ' Lower-right quadrant of x1, the last of its 16 triangles. Both X and Y offsets are
        ' mirrored compared with the first quadrant.
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1
        P.Y = y1 - endRadius
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 2
        P.Y = y1 - endRadius + 0.3
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 2
        P.Y = y1 - endRadius + 0.3
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 4
        P.Y = y1 - endRadius + 1.6
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 4
        P.Y = y1 - endRadius + 1.6
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 5.5
        P.Y = y1 - 2.5
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x1
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x1 + 5.5
        P.Y = y1 - 2.5
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' Completes the x1 disc at (x1 + 6.1, y1).
        P.X = x1 + endRadius
        P.Y = y1
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        ' The x2 disc repeats the x1 sequence exactly: same four quadrants in the same order, four
        ' triangles each, with the centre moved to (x2, y2). Any change to the x1 fan must be
        ' copied here to keep both ends alike.
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2
        P.Y = y2 + endRadius
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 2
        P.Y = y2 + endRadius - 0.3
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 2
        P.Y = y2 + endRadius - 0.3
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 4
        P.Y = y2 + endRadius - 1.6
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 4
        P.Y = y2 + endRadius - 1.6
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 5.5
        P.Y = y2 + 2.5
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 5.5
        P.Y = y2 + 2.5
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - endRadius
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        ' Upper-right quadrant of the x2 disc.
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2
        P.Y = y2 + endRadius
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 2
        P.Y = y2 + endRadius - 0.3
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 2
        P.Y = y2 + endRadius - 0.3
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 4
        P.Y = y2 + endRadius - 1.6
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 4
        P.Y = y2 + endRadius - 1.6
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 5.5
        P.Y = y2 + 2.5
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 5.5
        P.Y = y2 + 2.5
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + endRadius
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        ' Lower-left quadrant of the x2 disc, starting straight below at (x2, y2 - 6.1).
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2
        P.Y = y2 - endRadius
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 2
        P.Y = y2 - endRadius + 0.3
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 2
        P.Y = y2 - endRadius + 0.3
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 4
        P.Y = y2 - endRadius + 1.6
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 4
        P.Y = y2 - endRadius + 1.6
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 5.5
        P.Y = y2 - 2.5
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - 5.5
        P.Y = y2 - 2.5
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 - endRadius
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        ' Lower-right quadrant of the x2 disc, the last four hatches written by this method.
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2
        P.Y = y2 - endRadius
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 2
        P.Y = y2 - endRadius + 0.3
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 2
        P.Y = y2 - endRadius + 0.3
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 4
        P.Y = y2 - endRadius + 1.6
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 4
        P.Y = y2 - endRadius + 1.6
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 5.5
        P.Y = y2 - 2.5
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
        D.Clear()
        D.color = DXFExport.ColorToDXF(Color.Yellow)
        D.count = 1
        D.points = New ArrayList
        D.points.Add(New ArrayList)
        P = New DXFPoint
        P.X = x2
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        P.X = x2 + 5.5
        P.Y = y2 - 2.5
        CType(D.points(0), ArrayList).Add(P)
        P = New DXFPoint
        ' This last rim point (x2 + 6.1, y2) closes the x2 disc. After the hatch that follows, 32
        ' triangles, 16 per end, have been added outside the block.
        P.X = x2 + endRadius
        P.Y = y2
        CType(D.points(0), ArrayList).Add(P)
        D.style = 0
        vDXF.AddHatch(D)
    End Sub
#End Region
#End Region
End Class
