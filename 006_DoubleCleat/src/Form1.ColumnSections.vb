' Writes an I-shaped section with root fillets into a DXFExport. The outline is made of straight
' edges, four quarter-circle fillets and three hatched rectangles. Column1 lays the web along X
' with the flanges at x ± h/2 and wraps everything in a block of its own. Column2 turns the same
' shape by 90 degrees, with the web along Y and the flanges at y ± h/2, and writes into whatever
' the caller has open. Both reuse one DXFData record, clearing and refilling it for each entity
' before passing it to AddLine, AddArc or AddHatch.
Option Strict Off
Option Explicit On

Imports EvlaVo
Imports DXF
Imports Tao.OpenGl

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' (x, y) is the section centre, h the overall depth along X, b the flange width along Y, tw
    ''' the web thickness, tf the flange thickness and r the fillet radius. Example: h=200, b=100,
    ''' tw=6, tf=10, r=12 at the origin puts the flanges at x=-100..-90 and 90..100 and the web
    ''' faces at y=±3. The straight edges stay positive only while h &gt; 2*(tf+r) and b &gt; tw +
    ''' 2*r.
    ''' </summary>
    Private Sub Column1(ByRef vDXF As DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
        Dim DXFLine As New DXFData

        ' Every entity up to EndBlock at the end of the method lands in the block opened here, so
        ' the two calls must stay paired if steps are added or moved.
        vDXF.BeginBlock("")
        DXFLine.Clear()
        DXFLine.color = 2
        ' The web faces stop r short of each flange's inner face so the fillet arcs can close the
        ' gap. With the example they run from x=-78 to 78 at y=3, then at y=-3.
        DXFLine.point.X = CSng(x - h / 2 + tf + r)
        DXFLine.point.Y = CSng(y + tw / 2)
        DXFLine.point1.X = CSng(x + h / 2 - tf - r)
        DXFLine.point1.Y = CSng(y + tw / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x - h / 2 + tf + r)
        DXFLine.point.Y = CSng(y - tw / 2)
        DXFLine.point1.X = CSng(x + h / 2 - tf - r)
        DXFLine.point1.Y = CSng(y - tw / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' Outer faces of the two flanges run the full width b. With the example that is x=-100 and
        ' x=100, from y=50 to -50.
        DXFLine.point.X = CSng(x - h / 2)
        DXFLine.point.Y = CSng(y + b / 2)
        DXFLine.point1.X = CSng(x - h / 2)
        DXFLine.point1.Y = CSng(y - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x + h / 2)
        DXFLine.point.Y = CSng(y + b / 2)
        DXFLine.point1.X = CSng(x + h / 2)
        DXFLine.point1.Y = CSng(y - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' Flange tips close each flange over its thickness tf. Here x - h/2 + h - tf reduces to x
        ' + h/2 - tf, and x - h/2 + tf + h - tf reduces to x + h/2.
        DXFLine.point.X = CSng(x - h / 2)
        DXFLine.point.Y = CSng(y + b / 2)
        DXFLine.point1.X = CSng(x - h / 2 + tf)
        DXFLine.point1.Y = CSng(y + b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x - h / 2)
        DXFLine.point.Y = CSng(y - b / 2)
        DXFLine.point1.X = CSng(x - h / 2 + tf)
        DXFLine.point1.Y = CSng(y - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x - h / 2 + h - tf)
        DXFLine.point.Y = CSng(y + b / 2)
        DXFLine.point1.X = CSng(x - h / 2 + tf + h - tf)
        DXFLine.point1.Y = CSng(y + b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x - h / 2 + h - tf)
        DXFLine.point.Y = CSng(y - b / 2)
        DXFLine.point1.X = CSng(x - h / 2 + tf + h - tf)
        DXFLine.point1.Y = CSng(y - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' The inner face of the left flange is split around the web. This upper part runs from the
        ' tip down to y + tw/2 + r, where the fillet begins (example: x=-90, y=50 down to 15).
        DXFLine.point.X = CSng(x - h / 2 + tf)
        DXFLine.point.Y = CSng(y + b / 2)
        DXFLine.point1.X = CSng(x - h / 2 + tf)
        DXFLine.point1.Y = CSng(y + tw / 2 + r)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' These expressions reduce to y - tw/2 - r and y - b/2, which gives the lower part of the
        ' same inner face (example: y=-15 to -50).
        DXFLine.point.X = CSng(x - h / 2 + tf)
        DXFLine.point.Y = CSng(y + b / 2 - tw / 2 - b / 2 - r)
        DXFLine.point1.X = CSng(x - h / 2 + tf)
        DXFLine.point1.Y = CSng(y + tw / 2 - tw / 2 - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' x - h/2 + tf - 2*tf + h reduces to x + h/2 - tf, the inner face of the right flange. It
        ' is split around the web the same way.
        DXFLine.point.X = CSng(x - h / 2 + tf - 2 * tf + h)
        DXFLine.point.Y = CSng(y + b / 2)
        DXFLine.point1.X = CSng(x - h / 2 + tf - 2 * tf + h)
        DXFLine.point1.Y = CSng(y + tw / 2 + r)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x - h / 2 + tf - 2 * tf + h)
        DXFLine.point.Y = CSng(y + b / 2 - tw / 2 - b / 2 - r)
        DXFLine.point1.X = CSng(x - h / 2 + tf - 2 * tf + h)
        DXFLine.point1.Y = CSng(y + tw / 2 - tw / 2 - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' Each fillet centre sits r away from both the web face and the flange face, so the arc
        ' ends meet the line ends exactly. Angles are in degrees, counter-clockwise from +X.
        ' Example: centre (-78, 15); 180° gives (-90, 15) on the flange face and 270° gives (-78,
        ' 3) on the web face.
        DXFLine.point.X = CSng(x - h / 2 + tf + r)
        DXFLine.point.Y = CSng(y + tw / 2 + r)
        DXFLine.startAngle = 180
        DXFLine.endAngle = 270
        DXFLine.radius = CSng(r)
        vDXF.AddArc(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x - h / 2 + tf + r)
        DXFLine.point.Y = CSng(y - tw / 2 - r)
        DXFLine.startAngle = 90
        DXFLine.endAngle = 180
        DXFLine.radius = CSng(r)
        vDXF.AddArc(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x + h / 2 - tf - r)
        DXFLine.point.Y = CSng(y - tw / 2 - r)
        DXFLine.startAngle = 0
        DXFLine.endAngle = 90
        DXFLine.radius = CSng(r)
        vDXF.AddArc(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.X = CSng(x + h / 2 - tf - r)
        DXFLine.point.Y = CSng(y + tw / 2 + r)
        ' An arc from 270 to 0 sweeps counter-clockwise through 360. That is a 90° quarter joining
        ' (78, 3) on the web to (90, 15) on the right flange, not a 270° sweep.
        DXFLine.startAngle = 270
        DXFLine.endAngle = 0
        DXFLine.radius = CSng(r)
        vDXF.AddArc(DXFLine)


        ' DXFPoint1 is typed Object, so the X and Y assignments below are late-bound and receive
        ' unconverted Double values. This compiles only because Option Strict is Off.
        Dim DXFPoint1 As Object = New DXFPoint
        DXFLine.Clear()
        DXFLine.color = DXFExport.ColorToDXF(Color.Yellow)
        DXFLine.count = 1

        ' points holds a list of boundary loops; one inner ArrayList is added here to hold the
        ' four corners, and count is set to 1 alongside it.
        DXFLine.points = New ArrayList
        DXFLine.points.Add(New ArrayList)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2
        DXFPoint1.Y = y + b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2 + tf
        DXFPoint1.Y = y + b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2 + tf
        DXFPoint1.Y = y - b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2
        DXFPoint1.Y = y - b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)

        ' fOffset is set on the exporter, not on the record, so it stays in effect after this
        ' call. It is reassigned before each hatch anyway.
        DXFLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(DXFLine)

        ' The second hatch covers the right flange, x + h/2 - tf to x + h/2 across the full width
        ' b.
        DXFLine.Clear()
        DXFLine.color = DXFExport.ColorToDXF(Color.Yellow)
        DXFLine.count = 1

        DXFLine.points = New ArrayList
        DXFLine.points.Add(New ArrayList)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2 + h - tf
        DXFPoint1.Y = y + b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2 + tf + h - tf
        DXFPoint1.Y = y + b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2 + tf + h - tf
        DXFPoint1.Y = y - b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2 + h - tf
        DXFPoint1.Y = y - b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)

        DXFLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(DXFLine)

        ' The + r - r terms cancel, so the web hatch is the plain rectangle between the flange
        ' inner faces and the web faces. With the example that is x=-90..90 by y=-3..3, which
        ' leaves the fillet corners unhatched.
        DXFLine.Clear()
        DXFLine.color = DXFExport.ColorToDXF(Color.Yellow)
        DXFLine.count = 1

        DXFLine.points = New ArrayList
        DXFLine.points.Add(New ArrayList)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2 + tf + r - r
        DXFPoint1.Y = y + tw / 2 + r - r
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x - h / 2 + tf + r - r
        DXFPoint1.Y = y - tw / 2 - r + r
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x + h / 2 - tf - r + r
        DXFPoint1.Y = y - tw / 2 - r + r
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.X = x + h / 2 - tf - r + r
        DXFPoint1.Y = y + tw / 2 + r - r
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)

        DXFLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(DXFLine)

        vDXF.EndBlock()
    End Sub

    ''' <summary>
    ''' Takes y before x, unlike Column1, so callers must pass the centre in that order. h now runs
    ''' along Y and b along X. It opens no block, so its entities go into whatever block or section
    ''' the caller currently has open.
    ''' </summary>
    Private Sub Column2(ByRef vDXF As DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal y As Double, ByVal x As Double)
        Dim DXFLine As New DXFData

        DXFLine.Clear()
        DXFLine.color = 2
        ' The web faces are vertical at x ± tw/2 and stop r short of each flange. Example with
        ' h=200, tf=10, r=12: from y=-78 to 78.
        DXFLine.point.Y = CSng(y - h / 2 + tf + r)
        DXFLine.point.X = CSng(x + tw / 2)
        DXFLine.point1.Y = CSng(y + h / 2 - tf - r)
        DXFLine.point1.X = CSng(x + tw / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y - h / 2 + tf + r)
        DXFLine.point.X = CSng(x - tw / 2)
        DXFLine.point1.Y = CSng(y + h / 2 - tf - r)
        DXFLine.point1.X = CSng(x - tw / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' The flange outer faces are horizontal at y = -h/2 and y = +h/2 and span the full width
        ' b.
        DXFLine.point.Y = CSng(y - h / 2)
        DXFLine.point.X = CSng(x + b / 2)
        DXFLine.point1.Y = CSng(y - h / 2)
        DXFLine.point1.X = CSng(x - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y + h / 2)
        DXFLine.point.X = CSng(x + b / 2)
        DXFLine.point1.Y = CSng(y + h / 2)
        DXFLine.point1.X = CSng(x - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' The flange tips are vertical at x ± b/2 over thickness tf. Below, y - h/2 + h - tf
        ' reduces to y + h/2 - tf, and y - h/2 + tf + h - tf reduces to y + h/2.
        DXFLine.point.Y = CSng(y - h / 2)
        DXFLine.point.X = CSng(x + b / 2)
        DXFLine.point1.Y = CSng(y - h / 2 + tf)
        DXFLine.point1.X = CSng(x + b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y - h / 2)
        DXFLine.point.X = CSng(x - b / 2)
        DXFLine.point1.Y = CSng(y - h / 2 + tf)
        DXFLine.point1.X = CSng(x - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y - h / 2 + h - tf)
        DXFLine.point.X = CSng(x + b / 2)
        DXFLine.point1.Y = CSng(y - h / 2 + tf + h - tf)
        DXFLine.point1.X = CSng(x + b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y - h / 2 + h - tf)
        DXFLine.point.X = CSng(x - b / 2)
        DXFLine.point1.Y = CSng(y - h / 2 + tf + h - tf)
        DXFLine.point1.X = CSng(x - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' The inner face of the bottom flange at y - h/2 + tf is split around the web. This right
        ' part ends at x + tw/2 + r, where the fillet begins.
        DXFLine.point.Y = CSng(y - h / 2 + tf)
        DXFLine.point.X = CSng(x + b / 2)
        DXFLine.point1.Y = CSng(y - h / 2 + tf)
        DXFLine.point1.X = CSng(x + tw / 2 + r)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' These reduce to x - tw/2 - r and x - b/2, which gives the left part of the same face.
        DXFLine.point.Y = CSng(y - h / 2 + tf)
        DXFLine.point.X = CSng(x + b / 2 - tw / 2 - b / 2 - r)
        DXFLine.point1.Y = CSng(y - h / 2 + tf)
        DXFLine.point1.X = CSng(x + tw / 2 - tw / 2 - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' y - h/2 + tf - 2*tf + h reduces to y + h/2 - tf, the inner face of the top flange.
        DXFLine.point.Y = CSng(y - h / 2 + tf - 2 * tf + h)
        DXFLine.point.X = CSng(x + b / 2)
        DXFLine.point1.Y = CSng(y - h / 2 + tf - 2 * tf + h)
        DXFLine.point1.X = CSng(x + tw / 2 + r)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y - h / 2 + tf - 2 * tf + h)
        DXFLine.point.X = CSng(x + b / 2 - tw / 2 - b / 2 - r)
        DXFLine.point1.Y = CSng(y - h / 2 + tf - 2 * tf + h)
        DXFLine.point1.X = CSng(x + tw / 2 - tw / 2 - b / 2)
        vDXF.AddLine(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        ' These are the same fillets rotated. Example: centre (15, -78); 180° gives (3, -78) on
        ' the web face and 270° gives (15, -90) on the flange face.
        DXFLine.point.Y = CSng(y - h / 2 + tf + r)
        DXFLine.point.X = CSng(x + tw / 2 + r)
        DXFLine.startAngle = 180
        DXFLine.endAngle = 270
        DXFLine.radius = CSng(r)
        vDXF.AddArc(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y - h / 2 + tf + r)
        DXFLine.point.X = CSng(x - tw / 2 - r)
        ' 270 to 0 sweeps counter-clockwise through 360. It joins (-15, -90) on the flange face to
        ' (-3, -78) on the web face.
        DXFLine.startAngle = 270
        DXFLine.endAngle = 0
        DXFLine.radius = CSng(r)
        vDXF.AddArc(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y + h / 2 - tf - r)
        DXFLine.point.X = CSng(x - tw / 2 - r)
        DXFLine.startAngle = 0
        DXFLine.endAngle = 90
        DXFLine.radius = CSng(r)
        vDXF.AddArc(DXFLine)
        DXFLine.Clear()
        DXFLine.color = 2
        DXFLine.point.Y = CSng(y + h / 2 - tf - r)
        DXFLine.point.X = CSng(x + tw / 2 + r)
        DXFLine.startAngle = 90
        DXFLine.endAngle = 180
        DXFLine.radius = CSng(r)
        vDXF.AddArc(DXFLine)

        Dim DXFPoint1 As Object = New DXFPoint
        DXFLine.Clear()
        DXFLine.color = DXFExport.ColorToDXF(Color.Yellow)
        DXFLine.count = 1

        ' The first hatch is the top flange, y + h/2 - tf to y + h/2 across the width b.
        DXFLine.points = New ArrayList
        DXFLine.points.Add(New ArrayList)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2 + h - tf
        DXFPoint1.X = x - b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2 + h - tf
        DXFPoint1.X = x + b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2 + tf + h - tf
        DXFPoint1.X = x + b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2 + tf + h - tf
        DXFPoint1.X = x - b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)

        DXFLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(DXFLine)

        DXFLine.Clear()
        DXFLine.color = DXFExport.ColorToDXF(Color.Yellow)
        DXFLine.count = 1

        ' The second hatch is the bottom flange, y - h/2 to y - h/2 + tf.
        DXFLine.points = New ArrayList
        DXFLine.points.Add(New ArrayList)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2
        DXFPoint1.X = x - b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2
        DXFPoint1.X = x + b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2 + tf
        DXFPoint1.X = x + b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2 + tf
        DXFPoint1.X = x - b / 2
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)

        DXFLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(DXFLine)

        DXFLine.color = DXFExport.ColorToDXF(Color.Yellow)
        DXFLine.count = 1

        ' A fresh points list replaces the bottom-flange boundary on the same record. The + r and
        ' - r terms cancel, so this loop is the web rectangle x ± tw/2 between y - h/2 + tf and y
        ' + h/2 - tf.
        DXFLine.points = New ArrayList
        DXFLine.points.Add(New ArrayList)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y + h / 2 - tf - r + r
        DXFPoint1.X = x + tw / 2 + r - r
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2 + tf + r - r
        DXFPoint1.X = x + tw / 2 + r - r
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y - h / 2 + tf + r - r
        DXFPoint1.X = x - tw / 2 - r + r
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)
        DXFPoint1 = New DXFPoint
        DXFPoint1.Y = y + h / 2 - tf - r + r
        DXFPoint1.X = x - tw / 2 - r + r
        CType(DXFLine.points(0), ArrayList).Add(DXFPoint1)

        DXFLine.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(DXFLine)
    End Sub
End Class
