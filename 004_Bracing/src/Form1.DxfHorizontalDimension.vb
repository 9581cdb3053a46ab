' Adds one horizontal dimension to a DXFExport drawing from two end points at the same height and
' a label. The span line, a line extended past both ends, a circle and two vertical ticks at each
' end, and the label centred below are added between BeginBlock and EndBlock. After EndBlock come
' 32 yellow three-point hatches that fill the two end circles. A single DXFData object carries
' every entity: it is cleared before each one, and the fields that entity uses are set again.
' Calls whose y1 and y2 differ add nothing.
Imports DXF
Imports DXF.DXFExport
Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports LicenseValidator.LicenseControl
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the two ends (x1, y1) and (x2, y2) in drawing units and the label text, writes
    ''' straight into vDXF and returns nothing. vDXF is declared ByRef, yet the method only calls
    ''' its methods and never assigns a new reference to it. text must not be Nothing, because its
    ''' Length is read to place the label.
    ''' </summary>
    Private Sub HorDimLine(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' The test is an exact Double comparison, so y1 = 100 and y2 = 100.0000001 return here. It
        ' runs before BeginBlock, so a rejected call leaves vDXF untouched. Once it passes, y2
        ' equals y1 for the rest of the method.
        If y1 <> y2 Then Exit Sub 'only horozontal dimensions
        ' One instance is reused for all 41 entities: six lines, two circles, one text and 32
        ' hatches.
        Dim dxfdata As DXFData

        ' tickLength is how far the long line runs past each end and how far each end tick reaches
        ' above and below the line. endRadius is the radius of the end circles and of the yellow
        ' fill.
        Dim tickLength As Double = 10.2
        Dim endRadius As Double = 6.1

        ' Only the six lines, two circles and the label fall between this call and EndBlock; the
        ' yellow fill is added after EndBlock.
        vDXF.BeginBlock("")
        dxfdata = New DXFData
        dxfdata.color = 2
        dxfdata.point.X = x1
        dxfdata.point.Y = y1
        dxfdata.point1.X = x2
        dxfdata.point1.Y = y2
        ' With x1 <= x2, this first span is wholly covered by the longer line drawn a few steps
        ' later, which has the same Y and extends it by tickLength each way.
        vDXF.AddLine(dxfdata)

        ' Color is set again after every Clear, so no entity depends on what Clear leaves in
        ' color.
        dxfdata.Clear()
        dxfdata.color = 2
        dxfdata.point.X = x1
        dxfdata.point.Y = y1
        ' Both end circles use endRadius as radius, and the fill below is shaped for that same
        ' radius.
        dxfdata.radius = endRadius
        vDXF.AddCircle(dxfdata)

        dxfdata.Clear()
        dxfdata.color = 2
        dxfdata.point.X = x2
        dxfdata.point.Y = y2
        dxfdata.radius = endRadius
        vDXF.AddCircle(dxfdata)

        dxfdata.Clear()
        dxfdata.color = 2
        ' The extension reaches outward only when x1 is left of x2. With x1 = 200 and x2 = 0, this
        ' line would run from 189.8 to 10.2, inside the span, so the left end belongs in x1.
        dxfdata.point.X = x1 - tickLength
        dxfdata.point.Y = y1
        dxfdata.point1.X = x2 + tickLength
        dxfdata.point1.Y = y2
        ' This line runs tickLength past both ends over the span drawn first; for x1 = 0 and x2 = 200
        ' it goes from -10.2 to 210.2.
        vDXF.AddLine(dxfdata)

        dxfdata.Clear()
        dxfdata.color = 2
        dxfdata.point.X = x1
        dxfdata.point.Y = y1
        dxfdata.point1.X = x1
        ' Offsets are added to y1 directly, so +tickLength points toward larger Y, the side away
        ' from the label at y1 - 30.
        dxfdata.point1.Y = y1 + tickLength
        ' Each end gets one vertical tick tickLength above and one tickLength below, 20.4 in total,
        ' crossing the line at the end point.
        vDXF.AddLine(dxfdata)

        dxfdata.Clear()
        dxfdata.color = 2
        dxfdata.point.X = x1
        dxfdata.point.Y = y1
        dxfdata.point1.X = x1
        dxfdata.point1.Y = y1 - tickLength
        vDXF.AddLine(dxfdata)

        dxfdata.Clear()
        dxfdata.color = 2
        ' The x2 ticks repeat the x1 pair; with y2 equal to y1, both pairs span the same heights,
        ' y1 - 10.2 to y1 + 10.2.
        dxfdata.point.X = x2
        dxfdata.point.Y = y2
        dxfdata.point1.X = x2
        dxfdata.point1.Y = y2 + tickLength
        vDXF.AddLine(dxfdata)

        dxfdata.Clear()
        dxfdata.color = 2
        dxfdata.point.X = x2
        dxfdata.point.Y = y2
        dxfdata.point1.X = x2
        dxfdata.point1.Y = y2 - tickLength
        vDXF.AddLine(dxfdata)

        dxfdata.Clear()
        dxfdata.color = 2
        ' The label's left edge is estimated at 14 units per character: half the text length times
        ' 14 is taken off the midpoint. For x1 = 0, x2 = 200 and text "1500", X = 100 - 4 / 2 * 14
        ' = 72. VB's / is floating division, so a five-character label gives 100 - 35 = 65.
        dxfdata.point.X = (x1 + x2) / 2 - text.Length / 2 * 14
        ' The label goes 30 units below the line; the lower ticks reach only tickLength, 10.2, below
        ' it.
        dxfdata.point.Y = (y1 + y2) / 2 - 30
        ' Only the text's character count affects placement, not the real widths of its glyphs.
        dxfdata.text = text
        ' The X estimate assumes 14 units per character at this height; changing the height leaves
        ' that centring estimate as it is.
        dxfdata.height = 12
        vDXF.AddText(dxfdata)

        ' Closes the block opened by BeginBlock; the hatches below go straight into vDXF after
        ' this point.
        vDXF.EndBlock()

        ' Declared As Object, so the .X and .Y assignments below are late-bound and need Option
        ' Strict Off. The DXFPoint made here is replaced before it is ever used.
        Dim MyDxfPoint As Object = New DXFPoint
        ' PointList is only ever a second reference to dxfdata.points(0), the single inner list of
        ' the current hatch.
        Dim PointList As ArrayList

        'Fill arrows
        dxfdata.Clear()
        ' The 32 yellow triangles from here to the end all share an end point as one vertex. Their
        ' other vertices lie about endRadius away, so together they fill a 16-sided disk inside each
        ' end circle: 16 triangles around (x1, y1), then 16 around (x2, y2). The outer vertices
        ' are hard-coded offsets such as (2, endRadius - 0.3), (4, endRadius - 1.6) and (5.5, 2.5).
        ' These sit near radius 6.1 only because endRadius is 6.1; for example sqrt(4^2 + 4.5^2) is
        ' about 6.02. Changing endRadius alone leaves the fill out of step with the circles.
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        ' Every hatch sets count to 1 and gives points exactly one inner ArrayList, so count
        ' matches the number of inner lists.
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        ' ArrayList is a reference type, so adding to PointList fills the list inside
        ' dxfdata.points. A fresh outer and inner list and fresh points are made for each hatch,
        ' so no triangle shares point objects with another.
        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        ' The first vertex of all 32 triangles is an end point: (x1, y1) for the first 16 and (x2,
        ' y2) for the rest.
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1 + endRadius
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 2
        ' (x1 - 2, y1 + 5.8) lies about sqrt(4 + 33.64) = 6.14 from the centre, just past the 6.1
        ' circle; the other rim points lie between 6.02 and 6.1.
        MyDxfPoint.Y = y1 + endRadius - 0.3
        PointList.Add(MyDxfPoint)

        ' Every hatch uses style 0 and the Yellow colour from ColorToDXF, unlike the color 2 used
        ' inside the block.
        dxfdata.style = 0
        ' Each hatch boundary has exactly three points, so each AddHatch adds one triangle.
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' Consecutive triangles share a rim vertex. The previous triangle ended at (x1 - 2, y1 +
        ' 5.8) and this one starts there, so the fan leaves no gaps between slices.
        MyDxfPoint.X = x1 - 2
        MyDxfPoint.Y = y1 + endRadius - 0.3
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 4
        MyDxfPoint.Y = y1 + endRadius - 1.6
        PointList.Add(MyDxfPoint)


        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 4
        MyDxfPoint.Y = y1 + endRadius - 1.6
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 5.5
        ' (x1 - 5.5, y1 + 2.5) lies at sqrt(30.25 + 6.25), about 6.04, from the centre. Measured
        ' from straight up, the inner upper-left rim points sit near 19, 42 and 66 degrees, giving
        ' slices of roughly 19, 23, 24 and 24 degrees.
        MyDxfPoint.Y = y1 + 2.5
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 5.5
        MyDxfPoint.Y = y1 + 2.5
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' x1 - endRadius is the leftmost point of the circle, so this triangle ends the upper-left
        ' quarter exactly on the horizontal through the centre.
        MyDxfPoint.X = x1 - endRadius
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' The upper-right quarter repeats the upper-left one with the X offsets negated: +2, +4,
        ' +5.5, then +endRadius.
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1 + endRadius
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 2
        MyDxfPoint.Y = y1 + endRadius - 0.3
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 2
        MyDxfPoint.Y = y1 + endRadius - 0.3
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 4
        MyDxfPoint.Y = y1 + endRadius - 1.6
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 4
        MyDxfPoint.Y = y1 + endRadius - 1.6
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 5.5
        MyDxfPoint.Y = y1 + 2.5
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 5.5
        MyDxfPoint.Y = y1 + 2.5
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' After this triangle, eight slices cover the whole upper half of the first disk, from (x1
        ' - 6.1, y1) over the top to (x1 + 6.1, y1).
        MyDxfPoint.X = x1 + endRadius
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        ' The lower half of the first disk mirrors the upper half in Y, so offsets like endRadius -
        ' 0.3 become -endRadius + 0.3 and 2.5 becomes -2.5.
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        ' y1 - endRadius is the lowest point of the first circle; the lower-left fan runs from
        ' here to (x1 - 6.1, y1).
        MyDxfPoint.Y = y1 - endRadius
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 2
        MyDxfPoint.Y = y1 - endRadius + 0.3
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 2
        MyDxfPoint.Y = y1 - endRadius + 0.3
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 4
        MyDxfPoint.Y = y1 - endRadius + 1.6
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 4
        MyDxfPoint.Y = y1 - endRadius + 1.6
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 5.5
        MyDxfPoint.Y = y1 - 2.5
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 - 5.5
        MyDxfPoint.Y = y1 - 2.5
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' This triangle meets the upper-left fan along the radius to (x1 - 6.1, y1), which both
        ' halves share.
        MyDxfPoint.X = x1 - endRadius
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1 - endRadius
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' The lower-right quarter negates both offsets of the upper-left one: +2 in X with
        ' -endRadius + 0.3 in Y.
        MyDxfPoint.X = x1 + 2
        MyDxfPoint.Y = y1 - endRadius + 0.3
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 2
        MyDxfPoint.Y = y1 - endRadius + 0.3
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 4
        MyDxfPoint.Y = y1 - endRadius + 1.6
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 4
        MyDxfPoint.Y = y1 - endRadius + 1.6
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 5.5
        MyDxfPoint.Y = y1 - 2.5
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x1 + 5.5
        MyDxfPoint.Y = y1 - 2.5
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' This is the last of the 16 triangles around (x1, y1); the disk closes on (x1 + 6.1, y1),
        ' shared with the upper-right fan.
        MyDxfPoint.X = x1 + endRadius
        MyDxfPoint.Y = y1
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        ' The second disk copies the first one triangle for triangle, with x2 and y2 in place of
        ' x1 and y1, in the same order: upper-left, upper-right, lower-left, lower-right. When x1
        ' equals x2, both disks land on the same spot and the fill is added twice.
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2 + endRadius
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 2
        MyDxfPoint.Y = y2 + endRadius - 0.3
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 2
        MyDxfPoint.Y = y2 + endRadius - 0.3
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 4
        MyDxfPoint.Y = y2 + endRadius - 1.6
        PointList.Add(MyDxfPoint)


        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 4
        MyDxfPoint.Y = y2 + endRadius - 1.6
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 5.5
        MyDxfPoint.Y = y2 + 2.5
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 5.5
        MyDxfPoint.Y = y2 + 2.5
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' This closes the upper-left quarter of the second disk at its leftmost point, x2 - 6.1.
        MyDxfPoint.X = x2 - endRadius
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2 + endRadius
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 2
        MyDxfPoint.Y = y2 + endRadius - 0.3
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 2
        MyDxfPoint.Y = y2 + endRadius - 0.3
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 4
        MyDxfPoint.Y = y2 + endRadius - 1.6
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 4
        MyDxfPoint.Y = y2 + endRadius - 1.6
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 5.5
        MyDxfPoint.Y = y2 + 2.5
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 5.5
        MyDxfPoint.Y = y2 + 2.5
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' The upper half of the second disk is now complete: eight slices from x2 - 6.1 over the
        ' top to x2 + 6.1.
        MyDxfPoint.X = x2 + endRadius
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        ' This is the bottom of the second circle; the last eight triangles mirror the upper ones
        ' in Y about y2.
        MyDxfPoint.Y = y2 - endRadius
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 2
        MyDxfPoint.Y = y2 - endRadius + 0.3
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 2
        MyDxfPoint.Y = y2 - endRadius + 0.3
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 4
        MyDxfPoint.Y = y2 - endRadius + 1.6
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 4
        MyDxfPoint.Y = y2 - endRadius + 1.6
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 5.5
        MyDxfPoint.Y = y2 - 2.5
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 - 5.5
        MyDxfPoint.Y = y2 - 2.5
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' This triangle shares its end at (x2 - 6.1, y2) with the upper-left fan of the second
        ' disk.
        MyDxfPoint.X = x2 - endRadius
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2 - endRadius
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 2
        MyDxfPoint.Y = y2 - endRadius + 0.3
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 2
        MyDxfPoint.Y = y2 - endRadius + 0.3
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 4
        MyDxfPoint.Y = y2 - endRadius + 1.6
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 4
        MyDxfPoint.Y = y2 - endRadius + 1.6
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 5.5
        MyDxfPoint.Y = y2 - 2.5
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)


        'write hatch
        dxfdata.Clear()
        dxfdata.color = DXFExport.ColorToDXF(Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        PointList = dxfdata.points(0)
        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        MyDxfPoint.X = x2 + 5.5
        MyDxfPoint.Y = y2 - 2.5
        PointList.Add(MyDxfPoint)

        MyDxfPoint = New DXFPoint
        ' This final triangle ends on (x2 + 6.1, y2) and closes the second disk. The block was
        ' already closed before the fill, so nothing is left open when the method returns.
        MyDxfPoint.X = x2 + endRadius
        MyDxfPoint.Y = y2
        PointList.Add(MyDxfPoint)

        dxfdata.style = 0
        vDXF.AddHatch(dxfdata)

    End Sub

End Class
