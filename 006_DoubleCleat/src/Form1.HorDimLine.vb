' Writes one horizontal dimension into a DXF export. Inside a block it adds the measured line, an
' outline circle and two vertical ticks at each end, a second line that overshoots both ends, and
' a text label centred below the line. After closing that block it fills both end points with
' yellow solid hatch triangles, which are not part of the block. All the work is done in
' HorDimLine, which returns without writing anything when the two y values differ. One DXFData
' record is reused for each entity and cleared between them, so colour and geometry are set again
' after each Clear, and BeginBlock and EndBlock stay paired around the outline entities.
Imports Microsoft.VisualBasic.compatibility
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging
Imports Tao.OpenGl
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.String
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Resources
Imports System.Collections
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the dimension between (x1, y1) and (x2, y2) with text as its label. vDXF is passed
    ''' ByRef but is never reassigned here, so the caller's reference is unchanged and only the
    ''' export's contents grow. text must not be Nothing, because text.Length is read to centre the
    ''' label. With x1 = x2 the measured line has zero length, the two circles coincide and only the
    ''' overshoot line, running from x1 - 10.2 to x1 + 10.2, shows any width.
    ''' </summary>
    Private Sub HorDimLine(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)

        ' This is an exact Double comparison, so y1 = 50 and y2 = 50.0000001 return here with no
        ' block opened and nothing written. Because of this check, every y2 below equals y1, and
        ' the fans at the second end sit on the same horizontal as those at the first.
        If y1 <> y2 Then Return

        ' tickLength sets both the overshoot past each end and the length of each vertical tick.
        Dim tickLength As Double = 10.2
        ' endRadius is the radius of both outline circles and of the four on-axis vertices of each
        ' hatch fan.
        Dim endRadius As Double = 6.1

        ' Every line, circle and text added before the EndBlock call below goes into this block.
        ' The hatch fills are added after EndBlock and so fall outside it.
        vDXF.BeginBlock("")

        ' This single record carries the data for each Add call. Each entity sets its colour again
        ' after Clear, so a field left over from the previous entity is never relied on.
        Dim dxfdata As New DXF.DXFData
        dxfdata.color = 2

        dxfdata.point.X = x1
        dxfdata.point.Y = y1
        dxfdata.point1.X = x2
        dxfdata.point1.Y = y2
        ' point is the start and point1 the end of each line. This is the measured span itself,
        ' from (x1, y1) to (x2, y2).
        vDXF.AddLine(dxfdata)
        dxfdata.Clear()

        dxfdata.color = 2
        dxfdata.point.X = x1
        dxfdata.point.Y = y1
        dxfdata.radius = endRadius
        ' The outline circle at the first end, with radius 6.1. The yellow fan added later fills
        ' roughly this same disc.
        vDXF.AddCircle(dxfdata)
        dxfdata.Clear()

        dxfdata.color = 2
        dxfdata.point.X = x2
        dxfdata.point.Y = y2
        dxfdata.radius = endRadius
        ' The matching outline circle at the second end.
        vDXF.AddCircle(dxfdata)
        dxfdata.Clear()

        dxfdata.color = 2
        ' The line overshoots each point by tickLength only when x1 < x2. For example, x1 = 0 and x2 =
        ' 100 give a line from -10.2 to 110.2. With x2 < x1, each overshoot falls inside the span
        ' instead.
        dxfdata.point.X = x1 - tickLength
        dxfdata.point.Y = y1
        dxfdata.point1.X = x2 + tickLength
        dxfdata.point1.Y = y2
        ' Across the span from x1 to x2, this line lies over the measured line added above, and it
        ' adds 10.2 beyond each end when x1 < x2.
        vDXF.AddLine(dxfdata)
        dxfdata.Clear()

        dxfdata.color = 2
        ' There are four ticks, one up and one down from each end point, each tickLength long. Each end
        ' therefore carries a vertical mark 20.4 tall, centred on the line.
        dxfdata.point.X = x1
        dxfdata.point.Y = y1
        dxfdata.point1.X = x1
        dxfdata.point1.Y = y1 + tickLength
        ' This tick runs upward from the first end point. The one below runs downward from the
        ' same point.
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
        dxfdata.point.X = x2
        dxfdata.point.Y = y2
        dxfdata.point1.X = x2
        dxfdata.point1.Y = y2 + tickLength
        ' These are the same pair of ticks at the second end, upward and then downward from (x2,
        ' y2).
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
        ' The label is centred on the span by assuming about 14 drawing units per character. The
        ' division is floating point, so x1 = 0, x2 = 100 and text "100" give 50 - 3 / 2 * 14 = 50
        ' - 21 = 29. The y value puts the label 30 below the line, well clear of the lower ticks
        ' that reach only 10.2 down. For example, y1 = 50 puts the label at y = 20.
        dxfdata.point.X = (x1 + x2) / 2 - text.Length / 2 * 14
        dxfdata.point.Y = (y1 + y2) / 2 - 30
        dxfdata.text = text
        ' The text height is 12, while the centring above assumes 14 per character, so the
        ' centring is only an estimate for long labels.
        dxfdata.height = 12
        vDXF.AddText(dxfdata)

        ' This closes the block opened above. The record still holds the label's text and height,
        ' which are cleared after this call.
        vDXF.EndBlock()

        ' pPt is declared As Object, so the pPt.X and pPt.Y assignments below are late-bound,
        ' which requires Option Strict Off. The DXFPoint created here is replaced before it is
        ' used.
        Dim pPt As Object = New DXF.DXFPoint
        ' This Clear removes the label's text and height before the record is reused for the
        ' hatches.
        dxfdata.Clear()

        ' The filled yellow dots start here and run to the end of the method. They are added after
        ' EndBlock, so they are not inside the block that holds the lines, circles and label. Each
        ' end gets sixteen solid triangles that share a vertex on the end point and fan round it,
        ' four per quadrant, to cover a disc of about radius endRadius.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        ' count is 1, matching the single inner list added to points: one closed boundary of three
        ' vertices, the centre and two rim points.
        dxfdata.count = 1
        ' The outer ArrayList holds boundary lists, and the vertices go into the inner list at
        ' index 0. New lists are built for each triangle, so no triangle shares a list object with
        ' one already passed to AddHatch.
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        ' The cast is needed because ArrayList.Item returns Object. The centre (x1, y1) is added
        ' first in every triangle, which makes all the triangles of one end share this vertex.
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1 + endRadius
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        ' The rim vertices are fixed offsets tuned to endRadius = 6.1. The points (0, 6.1), (-2, 5.8),
        ' (-4, 4.5), (-5.5, 2.5) and (-6.1, 0) all lie between about 6.02 and 6.14 from the
        ' centre. Only the points on the axes use endRadius, so changing endRadius alone distorts the fill
        ' rather than rescaling it.
        pPt = New DXF.DXFPoint
        pPt.X = x1 - 2
        pPt.Y = y1 + endRadius - 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        ' SolidHatchStyle fills the triangle instead of drawing a hatch pattern inside it.
        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This second triangle of the upper-left quarter starts its rim at (x1 - 2, y1 + 5.8), the
        ' last rim point of the previous triangle, so the two wedges meet along a shared edge with
        ' no gap.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 2
        pPt.Y = y1 + endRadius - 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 4
        pPt.Y = y1 + endRadius - 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' The third wedge runs from (x1 - 4, y1 + 4.5) to (x1 - 5.5, y1 + 2.5), again reusing the
        ' previous wedge's last rim point.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 4
        pPt.Y = y1 + endRadius - 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 5.5
        pPt.Y = y1 + 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This wedge closes the upper-left quarter at (x1 - 6.1, y1), the left end of the disc's
        ' horizontal diameter.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 5.5
        pPt.Y = y1 + 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - endRadius
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()


        ' The upper-right quarter repeats the upper-left one with the x offsets mirrored to +2,
        ' +4, +5.5 and +6.1, sweeping from the top of the disc to its right side.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1 + endRadius
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 2
        pPt.Y = y1 + endRadius - 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This shares (x1 + 2, y1 + 5.8) with the previous wedge.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 2
        pPt.Y = y1 + endRadius - 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 4
        pPt.Y = y1 + endRadius - 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This shares (x1 + 4, y1 + 4.5) with the previous wedge.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 4
        pPt.Y = y1 + endRadius - 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 5.5
        pPt.Y = y1 + 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This ends at (x1 + 6.1, y1), completing the upper half of the first disc.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 5.5
        pPt.Y = y1 + 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + endRadius
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This is the lower-left quarter; the y offsets change sign, so 0.3 and 1.6 are now added
        ' to -endRadius.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1 - endRadius
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 2
        pPt.Y = y1 - endRadius + 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This shares (x1 - 2, y1 - 5.8) with the previous wedge, the lower-left counterpart of
        ' the top's second wedge.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 2
        pPt.Y = y1 - endRadius + 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 4
        pPt.Y = y1 - endRadius + 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()


        ' This shares (x1 - 4, y1 - 4.5) with the previous wedge.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 4
        pPt.Y = y1 - endRadius + 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 5.5
        pPt.Y = y1 - 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()


        ' This ends at (x1 - 6.1, y1), the same left vertex that closed the upper-left quarter, so
        ' the two left quarters meet on the horizontal axis.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - 5.5
        pPt.Y = y1 - 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 - endRadius
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' The lower-right quarter mirrors both offsets, so its rim runs from (x1, y1 - 6.1) round
        ' to (x1 + 6.1, y1).
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1 - endRadius
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 2
        pPt.Y = y1 - endRadius + 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This shares (x1 + 2, y1 - 5.8) with the previous wedge.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 2
        pPt.Y = y1 - endRadius + 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 4
        pPt.Y = y1 - endRadius + 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This shares (x1 + 4, y1 - 4.5) with the previous wedge.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 4
        pPt.Y = y1 - endRadius + 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 5.5
        pPt.Y = y1 - 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()


        ' This is the last of the sixteen wedges at the first end. It closes on (x1 + 6.1, y1),
        ' shared with the last upper-right wedge.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x1
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + 5.5
        pPt.Y = y1 - 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x1 + endRadius
        pPt.Y = y1
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        '--------------------------------------------------------------------------------
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2 + endRadius
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 2
        pPt.Y = y2 + endRadius - 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This is the second upper-left wedge at the second end, sharing (x2 - 2, y2 + 5.8) with
        ' the wedge before it.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 2
        pPt.Y = y2 + endRadius - 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 4
        pPt.Y = y2 + endRadius - 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 4
        pPt.Y = y2 + endRadius - 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 5.5
        pPt.Y = y2 + 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This wedge closes the upper-left quarter of the second disc at (x2 - 6.1, y2).
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 5.5
        pPt.Y = y2 + 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - endRadius
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' The upper-right quarter of the second disc begins here, from (x2, y2 + 6.1).
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2 + endRadius
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 2
        pPt.Y = y2 + endRadius - 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 2
        pPt.Y = y2 + endRadius - 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 4
        pPt.Y = y2 + endRadius - 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 4
        pPt.Y = y2 + endRadius - 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 5.5
        pPt.Y = y2 + 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' This ends at (x2 + 6.1, y2), completing the upper half of the second disc.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 5.5
        pPt.Y = y2 + 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + endRadius
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' The lower-left quarter of the second disc begins here, with the y offsets negated as at
        ' the first end.
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2 - endRadius
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 2
        pPt.Y = y2 - endRadius + 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 2
        pPt.Y = y2 - endRadius + 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 4
        pPt.Y = y2 - endRadius + 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()


        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 4
        pPt.Y = y2 - endRadius + 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 5.5
        pPt.Y = y2 - 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()


        ' This wedge closes the lower-left quarter at (x2 - 6.1, y2).
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - 5.5
        pPt.Y = y2 - 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 - endRadius
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        ' The lower-right quarter of the second disc begins here, from (x2, y2 - 6.1).
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2 - endRadius
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 2
        pPt.Y = y2 - endRadius + 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 2
        pPt.Y = y2 - endRadius + 0.3
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 4
        pPt.Y = y2 - endRadius + 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()

        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 4
        pPt.Y = y2 - endRadius + 1.6
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 5.5
        pPt.Y = y2 - 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        vDXF.AddHatch(dxfdata)
        dxfdata.Clear()


        ' This is the final wedge, ending at (x2 + 6.1, y2).
        dxfdata.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        dxfdata.count = 1
        dxfdata.points = New ArrayList
        dxfdata.points.Add(New ArrayList)

        pPt = New DXF.DXFPoint
        pPt.X = x2
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + 5.5
        pPt.Y = y2 - 2.5
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        pPt = New DXF.DXFPoint
        pPt.X = x2 + endRadius
        pPt.Y = y2
        CType(dxfdata.points.Item(0), ArrayList).Add(pPt)

        dxfdata.style = DXF.DXFData.Hatch_Style.SolidHatchStyle
        ' No Clear follows this last AddHatch. dxfdata is a local variable, so nothing reads the
        ' record again after the method returns.
        vDXF.AddHatch(dxfdata)
    End Sub
End Class
