' Draws a vertical dimension marker into a DXF export for the partial Form1 class. One routine
' does all the work, and it runs only when both endpoints share the same X. First it groups a set
' of entities between BeginBlock and EndBlock: the dimension line, a circle at each end, short
' tick arms and a text label. After the block is closed it adds 32 yellow triangular hatches, 16
' around each endpoint, which together fill a near-circular disc over each end. One DXFData record
' is reused for every entity, so each entity is preceded by a Clear call.
Imports Microsoft.Win32
Imports System.Math
Imports EvlaVo
Imports UILibrary
Imports CrystalDecisions.Shared
Imports UILibrary.frmTransferOpts
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Emits a vertical dimension from (x1,y1) to (x2,y2) labelled with text, using vDXF for every
    ''' call. The caller must have vDXF ready to accept entities and blocks. The routine adds no
    ''' save or close step of its own, and it returns nothing. It reads text.Length, so the label
    ''' must be a real string, even an empty one.
    ''' </summary>
    Private Sub VerDimLine(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' Exact Double equality decides whether anything is drawn. A horizontal or sloped pair, or
        ' X values that differ only by rounding such as 100.0 and 100.0000001, fall through
        ' silently and emit nothing.
        If x1 = x2 Then
            Dim i As Double
            Dim k As Double

            ' Length of each tick arm measured from an endpoint. With the circle radius below,
            ' each arm reaches 10.2 - 6.1 = 4.1 units beyond the circle's edge.
            i = 10.2
            ' Radius of both end circles. It is also the reach of the hatch wedges' outer vertices
            ' on the axes, so changing it moves those vertices but not the hard-coded 2, 4 and 5.5
            ' offsets between them.
            k = 6.1
            ' Only the line, circles, ticks and label fall between this call and the EndBlock
            ' below. The yellow hatches are added after the block is closed.
            vDXF.BeginBlock("")
            ' This single record is refilled for every entity. Fields set for one entity stay set
            ' until Clear runs, which is why every entity below is followed or preceded by
            ' hd.Clear().
            Dim hd As New DXF.DXFData
            ' Receives a fresh DXFPoint for each hatch vertex, so each entry appended to a
            ' boundary list is created separately.
            Dim hp As Object

            ' The main dimension line spans the two endpoints directly, in either vertical
            ' direction.
            hd.color = 2
            hd.point.X = x1
            hd.point.Y = y1
            hd.point1.X = x2
            hd.point1.Y = y2
            vDXF.AddLine(hd)
            ' Without this reset, point1 from the line would still be set when the circle is
            ' built.
            hd.Clear()

            ' Circle of radius k centred on the start point. The hatch wedges further down fill
            ' roughly the same outline.
            hd.color = 2
            hd.point.X = x1
            hd.point.Y = y1
            hd.radius = k
            vDXF.AddCircle(hd)
            hd.Clear()

            ' Matching circle on the end point. Radius k is carried over only because it is set
            ' again here after the Clear.
            hd.color = 2
            hd.point.X = x2
            hd.point.Y = y2
            hd.radius = k
            vDXF.AddCircle(hd)
            hd.Clear()

            ' The start point gets three arms: left, right and downward. With y1 below y2, for
            ' example y1 = 0 and y2 = 300, the missing upward arm would lie along the dimension
            ' line itself.
            hd.color = 2
            hd.point.X = x1
            hd.point.Y = y1
            hd.point1.X = x1 - i
            hd.point1.Y = y1
            vDXF.AddLine(hd)
            hd.Clear()

            ' Right arm of the start point's tick, mirroring the left one at x1 + 10.2.
            hd.color = 2
            hd.point.X = x1
            hd.point.Y = y1
            hd.point1.X = x1 + i
            hd.point1.Y = y1
            vDXF.AddLine(hd)
            hd.Clear()

            ' The downward arm points away from the span only when y1 is the lower end. If the
            ' caller passes the upper point first, it points into the line.
            hd.color = 2
            hd.point.X = x1
            hd.point.Y = y1
            hd.point1.X = x1
            hd.point1.Y = y1 - i
            vDXF.AddLine(hd)
            hd.Clear()

            ' The end point's arms mirror the start's: upward, then left and right. With y2 above
            ' y1, the upward arm extends past the top of the span.
            hd.color = 2
            hd.point.X = x2
            hd.point.Y = y2
            hd.point1.X = x2
            hd.point1.Y = y2 + i
            vDXF.AddLine(hd)
            hd.Clear()

            ' Left arm at the end point. Like the others it is a plain line of length i from the
            ' endpoint.
            hd.color = 2
            hd.point.X = x2
            hd.point.Y = y2
            hd.point1.X = x2 - i
            hd.point1.Y = y2
            vDXF.AddLine(hd)
            hd.Clear()

            ' Right arm at the end point. This is the last tick before the label.
            hd.color = 2
            hd.point.X = x2
            hd.point.Y = y2
            hd.point1.X = x2 + i
            hd.point1.Y = y2
            vDXF.AddLine(hd)
            hd.Clear()

            ' The label is the final entity inside the block. No Clear follows it, so its text and
            ' height remain in hd until the reset that starts the hatches.
            hd.color = 2
            ' The label's left edge is pushed left by a 10 unit gap plus about 10 units per
            ' character, so it sits beside the line. For x1 = x2 = 500 and text "250", x = 500 -
            ' 10 - 30 = 460.
            hd.point.X = (x1 + x2) / 2 - 10 - (text.Length * 10)
            ' Vertically the label sits at the midpoint of the span. For y1 = 0 and y2 = 300 it is
            ' placed at y = 150, whichever end is passed first.
            hd.point.Y = (y1 + y2) / 2
            hd.text = text
            ' A height of 12 goes with the 10 units per character that the X offset allows for, so
            ' longer labels move proportionally further left.
            hd.height = 12
            vDXF.AddText(hd)
            ' The block closes here. Every entity added after this point is outside the
            ' BeginBlock/EndBlock pair.
            vDXF.EndBlock()

            ' This instance is replaced before it is used, because each vertex below creates its
            ' own DXFPoint.
            hp = New DXF.DXFPoint

            ' Clears the label's text and height so they do not carry into the first hatch.
            hd.Clear()
            ' The hatches take their colour from ColorToDXF(Color.Yellow), while the block
            ' entities above use the raw value 2.
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            ' One boundary per hatch. It matches the single inner ArrayList added just below,
            ' which holds that boundary's vertices.
            hd.count = 1
            ' A new outer list is built for every hatch rather than emptied, so no hatch shares a
            ' vertex list with the one before it.
            hd.points = New ArrayList
            ' The inner list is reached through CType(hd.points.Item(0), ArrayList) for each
            ' vertex, so it must be added before any vertex is appended.
            hd.points.Add(New ArrayList)
            ' Every wedge starts at the endpoint itself. Its other two vertices lie near the
            ' radius-k circle, which makes it a thin pie slice.
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1 + k
            CType(hd.points.Item(0), ArrayList).Add(hp)
            ' The outer vertices sit close to radius k: (-2, 5.8) is about 6.13 from the centre,
            ' (-4, 4.5) about 6.02 and (-5.5, 2.5) about 6.04. The fan therefore covers the drawn
            ' circle as a 16-sided polygon.
            hp = New DXF.DXFPoint
            hp.X = x1 - 2
            hp.Y = y1 + k - 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            ' The same style value is set on every hatch in this routine.
            hd.style = 0
            ' First of four wedges covering the upper-left quarter around the start point. They
            ' run from straight up at (x1, y1 + k) round to straight left at (x1 - k, y1).
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 2
            hp.Y = y1 + k - 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 4
            hp.Y = y1 + k - 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            ' Third upper-left wedge. Each wedge shares one outer vertex with the previous one, so
            ' the slices meet edge to edge with no gaps.
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 4
            hp.Y = y1 + k - 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 5.5
            hp.Y = y1 + 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Last upper-left wedge, ending on the horizontal axis at (x1 - k, y1), where the
            ' lower-left quarter later begins.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 5.5
            hp.Y = y1 + 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - k
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Upper-right quarter of the start point. It repeats the upper-left vertices with
            ' their X offsets negated: (x1 + 2, y1 + 5.8), (x1 + 4, y1 + 4.5) and so on.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1 + k
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 2
            hp.Y = y1 + k - 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 2
            hp.Y = y1 + k - 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 4
            hp.Y = y1 + k - 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Third upper-right wedge, from (x1 + 4, y1 + k - 1.6) to (x1 + 5.5, y1 + 2.5).
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 4
            hp.Y = y1 + k - 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 5.5
            hp.Y = y1 + 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Closes the upper-right quarter at (x1 + k, y1).
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 5.5
            hp.Y = y1 + 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + k
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Lower-left quarter of the start point. The Y offsets are negated instead: k - 0.3
            ' becomes -k + 0.3 and 2.5 becomes -2.5, mirroring the upper-left wedges below the
            ' centre.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1 - k
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 2
            hp.Y = y1 - k + 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 2
            hp.Y = y1 - k + 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 4
            hp.Y = y1 - k + 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Third lower-left wedge. Its outer vertices, (x1 - 4, y1 - 4.5) and (x1 - 5.5, y1 -
            ' 2.5), mirror those of the third upper-left wedge.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 4
            hp.Y = y1 - k + 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 5.5
            hp.Y = y1 - 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)

            ' Closes the lower-left quarter at (x1 - k, y1), meeting the last upper-left wedge
            ' along the horizontal axis.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - 5.5
            hp.Y = y1 - 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 - k
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)

            ' Lower-right quarter of the start point, with both offsets negated relative to the
            ' upper-left. After these four wedges the start point's disc is complete.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1 - k
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 2
            hp.Y = y1 - k + 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 2
            hp.Y = y1 - k + 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 4
            hp.Y = y1 - k + 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 4
            hp.Y = y1 - k + 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 5.5
            hp.Y = y1 - 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)

            ' Final start-point wedge. It ends at (x1 + k, y1), sharing that edge with the last
            ' upper-right wedge.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x1
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + 5.5
            hp.Y = y1 - 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x1 + k
            hp.Y = y1
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)

            ' The same 16-wedge fan is repeated around the end point using x2 and y2 with
            ' identical offsets. A change to one fan's geometry has to be mirrored in the other,
            ' or the two ends will look different.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2 + k
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 2
            hp.Y = y2 + k - 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 2
            hp.Y = y2 + k - 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 4
            hp.Y = y2 + k - 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Third upper-left wedge at the end point, from (x2 - 4, y2 + 4.5) to (x2 - 5.5, y2 +
            ' 2.5).
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 4
            hp.Y = y2 + k - 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 5.5
            hp.Y = y2 + 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 5.5
            hp.Y = y2 + 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - k
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Upper-right quarter of the end point, using the same positive X offsets as the start
            ' point's upper-right quarter.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2 + k
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 2
            hp.Y = y2 + k - 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 2
            hp.Y = y2 + k - 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 4
            hp.Y = y2 + k - 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 4
            hp.Y = y2 + k - 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 5.5
            hp.Y = y2 + 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Closes the end point's upper-right quarter at (x2 + k, y2).
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 5.5
            hp.Y = y2 + 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + k
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            ' Lower-left quarter of the end point, with Y offsets negated as in the start point's
            ' lower-left quarter.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2 - k
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 2
            hp.Y = y2 - k + 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 2
            hp.Y = y2 - k + 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 4
            hp.Y = y2 - k + 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 4
            hp.Y = y2 - k + 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 5.5
            hp.Y = y2 - 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)

            ' Closes the end point's lower-left quarter on the horizontal axis at (x2 - k, y2).
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - 5.5
            hp.Y = y2 - 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 - k
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)

            ' Lower-right quarter of the end point, the last four hatches this routine emits.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2 - k
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 2
            hp.Y = y2 - k + 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 2
            hp.Y = y2 - k + 0.3
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 4
            hp.Y = y2 - k + 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 4
            hp.Y = y2 - k + 1.6
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 5.5
            hp.Y = y2 - 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)

            ' Final wedge, ending at (x2 + k, y2). Nothing is reset after it, so hd still holds
            ' this hatch's fields when the routine returns.
            hd.Clear()
            hd.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            hd.count = 1
            hd.points = New ArrayList
            hd.points.Add(New ArrayList)
            hp = New DXF.DXFPoint
            hp.X = x2
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + 5.5
            hp.Y = y2 - 2.5
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hp = New DXF.DXFPoint
            hp.X = x2 + k
            hp.Y = y2
            CType(hd.points.Item(0), ArrayList).Add(hp)
            hd.style = 0
            vDXF.AddHatch(hd)

        End If
    End Sub

End Class
