' Writes a vertical dimension into a DXF export. When both endpoints share an X, it opens a block
' holding the dimension line, a relief circle and three short ticks at each end, and a centred
' text label. It then closes the block and adds yellow triangle hatches that fan out to fill both
' relief circles. When the X values differ, nothing at all is written, not even an empty block.
' Every entity is built on the same DXFData object, cleared before each use and passed to the
' caller's vDXF exporter, so the caller owns that exporter and any block or file state around this
' call.
Imports System.Data.OleDb
Imports Crystaldecisions.crystalreports.engine
Imports Crystaldecisions.ReportSource
Imports Crystaldecisions.Shared
Imports Microsoft.Win32
Imports System.Math
Imports LicenseValidator.ECVerification
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DXF Drawing Routines"

    ''' <summary>
    ''' Draws one dimension between (x1, y1) and (x2, y2), labelled with text; only a vertical span
    ''' is handled. The first point gets a downward tick and the second an upward tick, so which
    ''' end's tick lies on the line depends on the order the caller passes the points. text must not
    ''' be Nothing, because its Length sets the label's X position.
    ''' </summary>
    Private Sub VerDimLine(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, _
                            ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)

        ' The test is exact Double equality, so 100.0 and 100.0000001 count as different and the
        ' call returns having written nothing. No tolerance is applied, so callers must pass X
        ' values that compare equal.
        If x1 = x2 Then 'only do vertical scenario for now
            ' At 10.2 the tick length tickLength runs 4.1 past the relief circle of radius 6.1, so
            ' the ticks stay visible outside the shading.
            Dim tickLength As Double = 10.2  'offset dimension height from steel vertex
            ' endRadius is both the relief circle radius and the radius of the yellow fan. Keep the
            ' circle and the rim points at the same value so the shading fills the circle exactly.
            Dim endRadius As Double = 6.1   'relief height, usually 0.25 if cannot find weld jig

            'draw line
            vDXF.BeginBlock("")
            ' One DXFData instance carries every entity in this method. After each Add call, Clear
            ' and a fresh set of assignments prepare it for the next entity.
            Dim vData1 As DXF.DXFData
            vData1 = New DXF.DXFData
            ' All outline entities inside the block use colour index 2. The hatches further down
            ' set their colour through ColorToDXF instead.
            vData1.color = 2
            vData1.point.X = x1
            vData1.point.Y = y1
            vData1.point1.X = x2
            vData1.point1.Y = y2
            ' The dimension line runs from point to point1, covering the full span from the first
            ' endpoint to the second.
            vDXF.AddLine(vData1)

            'draw relief pt 1
            vData1.Clear()
            ' Clear comes first and the colour is set again, because every entity reads its colour
            ' from this shared object. A circle is given only a centre and a radius.
            vData1.color = 2
            vData1.point.X = x1
            vData1.point.Y = y1
            vData1.radius = endRadius
            ' The relief circle is centred on the endpoint with radius endRadius. The yellow fan below
            ' fills this same circle.
            vDXF.AddCircle(vData1)

            'draw relief pt 2
            vData1.Clear()
            vData1.color = 2
            vData1.point.X = x2
            vData1.point.Y = y2
            vData1.radius = endRadius
            ' Both relief circles share endRadius, so the same fan offsets below fill either
            ' circle.
            vDXF.AddCircle(vData1)

            'draw arrow at pt 1
            vData1.Clear()
            vData1.color = 2
            vData1.point.X = x1
            vData1.point.Y = y1
            ' The left and right ticks at pt1 together form one horizontal stroke of length 2 *
            ' tickLength = 20.4, centred on the endpoint.
            vData1.point1.X = x1 - tickLength
            vData1.point1.Y = y1
            ' Each tick is a separate line from the endpoint outward. This first one runs left to
            ' x1 - 10.2.
            vDXF.AddLine(vData1)
            vData1.Clear()
            vData1.color = 2
            vData1.point.X = x1
            vData1.point.Y = y1
            vData1.point1.X = x1 + tickLength
            vData1.point1.Y = y1
            vDXF.AddLine(vData1)
            vData1.Clear()
            vData1.color = 2
            vData1.point.X = x1
            vData1.point.Y = y1
            vData1.point1.X = x1
            vData1.point1.Y = y1 - tickLength
            ' Only the first point gets a downward tick. With y1 = 100 and y2 = 0 it runs from 100
            ' to 89.8 along the dimension line. With y1 = 0 and y2 = 100 it runs from 0 to -10.2,
            ' away from the line.
            vDXF.AddLine(vData1)

            'draw arrows at pt 2
            vData1.Clear()
            ' The second point's extra tick points up instead, to y2 + tickLength, and is drawn
            ' before the same left and right pair as at the first point.
            vData1.color = 2
            vData1.point.X = x2
            vData1.point.Y = y2
            vData1.point1.X = x2
            vData1.point1.Y = y2 + tickLength
            vDXF.AddLine(vData1)
            vData1.Clear()
            vData1.color = 2
            vData1.point.X = x2
            vData1.point.Y = y2
            vData1.point1.X = x2 - tickLength
            vData1.point1.Y = y2
            vDXF.AddLine(vData1)
            vData1.Clear()
            vData1.color = 2
            vData1.point.X = x2
            vData1.point.Y = y2
            vData1.point1.X = x2 + tickLength
            vData1.point1.Y = y2
            vDXF.AddLine(vData1)

            'add text
            vData1.Clear()
            vData1.color = 2
            ' The label is pushed left of the line by 10, plus 10 per character as a rough width
            ' estimate. With x1 = x2 = 50 and text "1200", the insertion X is 50 - 10 - 40 = 0. An
            ' empty string still leaves a 10-unit gap.
            vData1.point.X = (x1 + x2) / 2 - 10 - text.Length * 10
            ' The label sits at the vertical midpoint whichever endpoint is higher. For y1 = 0 and
            ' y2 = 300, that is Y = 150.
            vData1.point.Y = (y1 + y2) / 2
            vData1.text = text
            ' The height is fixed at 12 and follows neither the span nor the per-character
            ' spacing, so long labels keep the same size.
            vData1.height = 12
            vDXF.AddText(vData1)

            ' Every entity from BeginBlock to here (line, circles, ticks and label) is written
            ' between the block's begin and end calls. The hatches below are added after EndBlock,
            ' outside that pair.
            vDXF.EndBlock()

            ' Declared without a type, vPt is an Object, so its X and Y assignments are bound at
            ' run time.
            Dim vPt
            vPt = New DXF.DXFPoint

            'add yellow shading around steel vertices
            'cycle through the arrows at the top
            'add shadings at each arrow
            'around the TOP arrow on pt1
            vData1.Clear()
            ' Hatches take their colour from ColorToDXF(Color.Yellow) rather than the fixed index
            ' the outline uses.
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ' count is 1 to match the single inner list added to points, which holds this hatch's
            ' one boundary.
            vData1.count = 1
            vData1.points = New ArrayList
            ' The inner ArrayList is the boundary. Its three vertices, the endpoint and two rim
            ' points, form one triangle.
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            ' Every triangle starts at the endpoint itself, so all 32 triangles of the two fans
            ' pivot on (x1, y1) or (x2, y2). A new DXFPoint is made for each vertex instead of
            ' reusing the one just added.
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 + endRadius : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' Only the endRadius terms follow endRadius. The X offsets 2 and 4 and the 2.5 at the 5.5 points
            ' are fixed, so they trace a circle only while endRadius is 6.1. Changing endRadius moves the
            ' relief circle but leaves these rim points where they are.
            vPt.X = x1 - 2 : vPt.Y = y1 + endRadius - 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            ' style is set to 0 on every hatch in this method.
            vData1.style = 0
            ' This is the first triangle of the upper-left quarter, running from straight up at
            ' (x1, y1 + 6.1) to (x1 - 2, y1 + 5.8).
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' Each triangle begins its rim where the previous one ended, so neighbouring triangles
            ' share an edge and no gaps open between them inside the quarter.
            vPt.X = x1 - 2 : vPt.Y = y1 + endRadius - 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' With endRadius 6.1, this rim point is (x1 - 4, y1 + 4.5), about 6.02 from the
            ' centre.
            vPt.X = x1 - 4 : vPt.Y = y1 + endRadius - 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 - 4 : vPt.Y = y1 + endRadius - 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The point (x1 - 5.5, y1 + 2.5) is about 6.04 from the centre, and its 2.5 does not
            ' involve endRadius at all.
            vPt.X = x1 - 5.5 : vPt.Y = y1 + 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 - 5.5 : vPt.Y = y1 + 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The last triangle of each quarter ends at (x1 - endRadius, y1), on the horizontal tick.
            ' The two top quarters and two bottom quarters then meet along that tick without a
            ' gap.
            vPt.X = x1 - endRadius : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The upper-right quarter repeats the upper-left one with X offsets +2, +4, +5.5 and
            ' +endRadius, starting again from the top point (x1, y1 + endRadius).
            vPt.X = x1 : vPt.Y = y1 + endRadius : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 2 : vPt.Y = y1 + endRadius - 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 2 : vPt.Y = y1 + endRadius - 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 4 : vPt.Y = y1 + endRadius - 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 4 : vPt.Y = y1 + endRadius - 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 5.5 : vPt.Y = y1 + 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 5.5 : vPt.Y = y1 + 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The upper-right quarter closes at (x1 + 6.1, y1), the right end of the relief
            ' circle's horizontal diameter.
            vPt.X = x1 + endRadius : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            'around the BOTTOM arrow on pt1
            vData1.Clear()
            ' The bottom half mirrors the top half in Y: -endRadius + 0.3, -endRadius + 1.6 and -2.5 replace
            ' +endRadius - 0.3, +endRadius - 1.6 and +2.5.
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The bottom-left quarter starts straight down at (x1, y1 - 6.1) and walks left toward
            ' (x1 - 6.1, y1).
            vPt.X = x1 : vPt.Y = y1 - endRadius : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 - 2 : vPt.Y = y1 - endRadius + 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 - 2 : vPt.Y = y1 - endRadius + 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 - 4 : vPt.Y = y1 - endRadius + 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 - 4 : vPt.Y = y1 - endRadius + 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 - 5.5 : vPt.Y = y1 - 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 - 5.5 : vPt.Y = y1 - 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' This triangle ends at (x1 - endRadius, y1), the same rim point the upper-left
            ' quarter ended on, so the two left quarters join along that line.
            vPt.X = x1 - endRadius : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 - endRadius : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The bottom-right quarter uses the same X offsets as the upper-right quarter, with Y
            ' mirrored below the endpoint.
            vPt.X = x1 + 2 : vPt.Y = y1 - endRadius + 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 2 : vPt.Y = y1 - endRadius + 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 4 : vPt.Y = y1 - endRadius + 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 4 : vPt.Y = y1 - endRadius + 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 5.5 : vPt.Y = y1 - 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x1 : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x1 + 5.5 : vPt.Y = y1 - 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' This is the last of the 16 triangles around the first endpoint; four quarters of
            ' four triangles each cover the full circle.
            vPt.X = x1 + endRadius : vPt.Y = y1 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            'around the TOP arrow on pt2
            vData1.Clear()
            ' The second endpoint's fan repeats the first one's 16 triangles with (x2, y2) as the
            ' centre. Any change to a rim offset above has to be made here too, or the two ends
            ' shade differently.
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 + endRadius : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 2 : vPt.Y = y2 + endRadius - 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 2 : vPt.Y = y2 + endRadius - 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 4 : vPt.Y = y2 + endRadius - 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 4 : vPt.Y = y2 + endRadius - 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 5.5 : vPt.Y = y2 + 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 5.5 : vPt.Y = y2 + 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The upper-left quarter at the second point closes on (x2 - endRadius, y2), matching
            ' the first point's layout.
            vPt.X = x2 - endRadius : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 + endRadius : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The upper-right quarter at the second point uses positive X offsets, starting from
            ' (x2, y2 + endRadius).
            vPt.X = x2 + 2 : vPt.Y = y2 + endRadius - 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 2 : vPt.Y = y2 + endRadius - 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 4 : vPt.Y = y2 + endRadius - 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 4 : vPt.Y = y2 + endRadius - 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 5.5 : vPt.Y = y2 + 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 5.5 : vPt.Y = y2 + 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + endRadius : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            'around the BOTTOM arrow on pt2
            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The bottom half at the second point starts at (x2, y2 - endRadius), mirroring Y as
            ' at the first point.
            vPt.X = x2 : vPt.Y = y2 - endRadius : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 2 : vPt.Y = y2 - endRadius + 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 2 : vPt.Y = y2 - endRadius + 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 4 : vPt.Y = y2 - endRadius + 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 4 : vPt.Y = y2 - endRadius + 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 5.5 : vPt.Y = y2 - 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - 5.5 : vPt.Y = y2 - 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 - endRadius : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 - endRadius : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The bottom-right quarter at the second point uses the same offsets as the first
            ' point's bottom-right quarter.
            vPt.X = x2 + 2 : vPt.Y = y2 - endRadius + 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 2 : vPt.Y = y2 - endRadius + 0.3 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 4 : vPt.Y = y2 - endRadius + 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 4 : vPt.Y = y2 - endRadius + 1.6 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 5.5 : vPt.Y = y2 - 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)

            vData1.Clear()
            vData1.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData1.count = 1
            vData1.points = New ArrayList
            vData1.points.Add(New ArrayList)
            vPt = New DXF.DXFPoint
            vPt.X = x2 : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            vPt.X = x2 + 5.5 : vPt.Y = y2 - 2.5 : CType(vData1.points(0), ArrayList).Add(vPt)
            vPt = New DXF.DXFPoint
            ' The final triangle closes the bottom-right quarter at (x2 + 6.1, y2). Nothing is
            ' returned; all output has gone through vDXF.
            vPt.X = x2 + endRadius : vPt.Y = y2 : CType(vData1.points(0), ArrayList).Add(vPt)
            vData1.style = 0
            vDXF.AddHatch(vData1)
        End If
    End Sub

#End Region

End Class
