' Writes steel I-section outlines and a bolt symbol into a DXF.DXFExport passed by reference, each
' placed about a centre point given by the caller. Column1 draws the section with its depth h
' along X and its flange width b along Y. Column2 draws the same outline turned a quarter turn,
' with depth along Y, and then hatches both flanges and the web. Bolt1 draws two concentric
' circles and a hexagon. Each method reuses one DXF.DXFData, sets its fields and hands it to the
' exporter once per entity, so each entity is built only from the fields set before its call.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the outline from lines and four quarter arcs, all with colour 44. Example: with
    ''' h=300, b=150, tw=7, tf=10.7, r=15 and the centre at (0,0), the web edges run from x=-124.3
    ''' to 124.3 at y=±3.5, and the inner flange faces sit at x=±139.3.
    ''' </summary>
    Private Sub Column1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
        Dim data_0 As New DXF.DXFData
        data_0.Clear()
        data_0.color = 44
        ' The two web edges stop r short of each inner flange face, so the fillet arcs below can
        ' join them.
        data_0.point.X = x + (-h / 2 + tf + r)
        data_0.point.Y = y + (tw / 2)
        data_0.point1.X = x + (+h / 2 - tf - r)
        data_0.point1.Y = y + (tw / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (-h / 2 + tf + r)
        data_0.point.Y = y + (-tw / 2)
        data_0.point1.X = x + (+h / 2 - tf - r)
        data_0.point1.Y = y + (-tw / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        ' These are the outer faces of the two flanges, each a full width b long, at x = ±h/2.
        data_0.point.X = x + (-h / 2)
        data_0.point.Y = y + (b / 2)
        data_0.point1.X = x + (-h / 2)
        data_0.point1.Y = y + (-b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (+h / 2)
        data_0.point.Y = y + (b / 2)
        data_0.point1.X = x + (+h / 2)
        data_0.point1.Y = y + (-b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        ' These four short lines close the flange tips; each is tf long, at y = ±b/2.
        data_0.point.X = x + (-h / 2)
        data_0.point.Y = y + (b / 2)
        data_0.point1.X = x + (-h / 2 + tf)
        data_0.point1.Y = y + (b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (-h / 2)
        data_0.point.Y = y + (-b / 2)
        data_0.point1.X = x + (-h / 2 + tf)
        data_0.point1.Y = y + (-b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        ' -h/2 + h - tf reduces to h/2 - tf, and the end point reduces to h/2, so this line is the
        ' right flange's tip end.
        data_0.point.X = x + (-h / 2 + h - tf)
        data_0.point.Y = y + (b / 2)
        data_0.point1.X = x + (-h / 2 + tf + h - tf)
        data_0.point1.Y = y + (b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (-h / 2 + h - tf)
        data_0.point.Y = y + (-b / 2)
        data_0.point1.X = x + (-h / 2 + tf + h - tf)
        data_0.point1.Y = y + (-b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        ' Each inner flange face is drawn in two parts, split around the web and its fillets. This
        ' part runs from the tip at b/2 down to tw/2 + r.
        data_0.point.X = x + (-h / 2 + tf)
        data_0.point.Y = y + (b / 2)
        data_0.point1.X = x + (-h / 2 + tf)
        data_0.point1.Y = y + (tw / 2 + r)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (-h / 2 + tf)
        ' b/2 - tw/2 - b/2 - r reduces to -(tw/2 + r), and the end point reduces to -b/2, giving
        ' the lower part of the inner face (-139.3 on X in the example).
        data_0.point.Y = y + (b / 2 - tw / 2 - b / 2 - r)
        data_0.point1.X = x + (-h / 2 + tf)
        data_0.point1.Y = y + (tw / 2 - tw / 2 - b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        ' -h/2 + tf - 2*tf + h reduces to h/2 - tf, the right flange's inner face.
        data_0.point.X = x + (-h / 2 + tf - 2 * tf + h)
        data_0.point.Y = y + (b / 2)
        data_0.point1.X = x + (-h / 2 + tf - 2 * tf + h)
        data_0.point1.Y = y + (tw / 2 + r)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (-h / 2 + tf - 2 * tf + h)
        data_0.point.Y = y + (b / 2 - tw / 2 - b / 2 - r)
        data_0.point1.X = x + (-h / 2 + tf - 2 * tf + h)
        data_0.point1.Y = y + (tw / 2 - tw / 2 - b / 2)
        vDXF.AddLine(data_0)
        'arc 1 (radius)
        data_0.Clear()
        data_0.color = 44
        ' Each fillet is centred r away from both the web edge and the flange face. For arc 1 that
        ' centre is (-124.3, 18.5) in the example, so the 180 to 270 sweep joins (-139.3, 18.5) on
        ' the flange to (-124.3, 3.5) on the web.
        data_0.point.X = x + (-h / 2 + tf + r)
        data_0.point.Y = y + (tw / 2 + r)
        data_0.startAngle = 180
        data_0.endAngle = 270
        data_0.radius = r
        vDXF.AddArc(data_0)
        'arc 2 (radius)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (-h / 2 + tf + r)
        data_0.point.Y = y + (-tw / 2 - r)
        data_0.startAngle = 90
        data_0.endAngle = 180
        data_0.radius = r
        vDXF.AddArc(data_0)
        'arc 3 (radius)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (+h / 2 - tf - r)
        data_0.point.Y = y + (-tw / 2 - r)
        data_0.startAngle = 0
        data_0.endAngle = 90
        data_0.radius = r
        vDXF.AddArc(data_0)
        'arc 4 (radius)
        data_0.Clear()
        data_0.color = 44
        data_0.point.X = x + (+h / 2 - tf - r)
        data_0.point.Y = y + (tw / 2 + r)
        ' 270 to 0 crosses zero degrees. It joins the web end (h/2 - tf - r, tw/2) to the flange
        ' point (h/2 - tf, tw/2 + r).
        data_0.startAngle = 270
        data_0.endAngle = 0
        data_0.radius = r
        vDXF.AddArc(data_0)
    End Sub

    ''' <summary>
    ''' Unlike Column1, the last two parameters come as y then x, so callers must pass them in that
    ''' order. Outline lines use colour 2, and three yellow hatches follow.
    ''' </summary>
    Private Sub Column2(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal y As Double, ByVal x As Double)
        Dim data_0 As New DXF.DXFData
        data_0.Clear()
        data_0.color = 2
        ' With X and Y swapped against Column1, the web edges become vertical lines at x ± tw/2.
        data_0.point.Y = y + (-h / 2 + tf + r)
        data_0.point.X = x + (tw / 2)
        data_0.point1.Y = y + (+h / 2 - tf - r)
        data_0.point1.X = x + (tw / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2 + tf + r)
        data_0.point.X = x + (-tw / 2)
        data_0.point1.Y = y + (+h / 2 - tf - r)
        data_0.point1.X = x + (-tw / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        ' The flange outer faces now run horizontally at y = ±h/2, each spanning b.
        data_0.point.Y = y + (-h / 2)
        data_0.point.X = x + (+b / 2)
        data_0.point1.Y = y + (-h / 2)
        data_0.point1.X = x + (-b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (+h / 2)
        data_0.point.X = x + (+b / 2)
        data_0.point1.Y = y + (+h / 2)
        data_0.point1.X = x + (-b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2)
        data_0.point.X = x + (+b / 2)
        data_0.point1.Y = y + (-h / 2 + tf)
        data_0.point1.X = x + (+b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2)
        data_0.point.X = x + (-b / 2)
        data_0.point1.Y = y + (-h / 2 + tf)
        data_0.point1.X = x + (-b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2 + h - tf)
        data_0.point.X = x + (+b / 2)
        data_0.point1.Y = y + (-h / 2 + tf + h - tf)
        data_0.point1.X = x + (+b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2 + h - tf)
        data_0.point.X = x + (-b / 2)
        data_0.point1.Y = y + (-h / 2 + tf + h - tf)
        data_0.point1.X = x + (-b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        ' The inner face of the bottom flange is split around the web. This part runs from b/2 in
        ' to tw/2 + r, and the next reduces to -(tw/2 + r) through -b/2.
        data_0.point.Y = y + (-h / 2 + tf)
        data_0.point.X = x + (+b / 2)
        data_0.point1.Y = y + (-h / 2 + tf)
        data_0.point1.X = x + (tw / 2 + r)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2 + tf)
        data_0.point.X = x + (b / 2 - tw / 2 - b / 2 - r)
        data_0.point1.Y = y + (-h / 2 + tf)
        data_0.point1.X = x + (tw / 2 - tw / 2 - b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2 + tf - 2 * tf + h)
        data_0.point.X = x + (+b / 2)
        data_0.point1.Y = y + (-h / 2 + tf - 2 * tf + h)
        data_0.point1.X = x + (tw / 2 + r)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2 + tf - 2 * tf + h)
        data_0.point.X = x + (b / 2 - tw / 2 - b / 2 - r)
        data_0.point1.Y = y + (-h / 2 + tf - 2 * tf + h)
        data_0.point1.X = x + (tw / 2 - tw / 2 - b / 2)
        vDXF.AddLine(data_0)
        data_0.Clear()
        data_0.color = 2
        ' The four fillets use the same centres as Column1 with the axes swapped. The centres left
        ' of the web use x - tw/2 - r, which matches the reduced line ends.
        data_0.point.Y = y + (-h / 2 + tf + r)
        data_0.point.X = x + (tw / 2 + r)
        data_0.startAngle = 180
        data_0.endAngle = 270
        data_0.radius = r
        vDXF.AddArc(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (-h / 2 + tf + r)
        ' 270 to 0 joins the flange face point (x - tw/2 - r, y - h/2 + tf) to the web edge point
        ' (x - tw/2, y - h/2 + tf + r).
        data_0.point.X = x - (tw / 2) - r
        data_0.startAngle = 270
        data_0.endAngle = 0
        data_0.radius = r
        vDXF.AddArc(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (+h / 2 - tf - r)
        data_0.point.X = x - (tw / 2) - r
        data_0.startAngle = 0
        data_0.endAngle = 90
        data_0.radius = r
        vDXF.AddArc(data_0)
        data_0.Clear()
        data_0.color = 2
        data_0.point.Y = y + (+h / 2 - tf - r)
        data_0.point.X = x + (tw / 2 + r)
        data_0.startAngle = 90
        data_0.endAngle = 180
        data_0.radius = r
        vDXF.AddArc(data_0)
        ' Declared As Object, so the .X and .Y assignments below are resolved at run time, not
        ' checked at compile time.
        Dim sPts As Object = New DXF.DXFPoint
        data_0.Clear()
        data_0.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        ' Each hatch gets one boundary: points holds a single inner ArrayList of four corner
        ' points, and count is set to 1 to match.
        data_0.count = 1
        data_0.points = New ArrayList
        data_0.points.Add(New ArrayList)
        sPts = New DXF.DXFPoint
        ' The first boundary is the top flange rectangle. Its Y values reduce to h/2 - tf and h/2,
        ' and X spans ±b/2.
        sPts.Y = y + (-h / 2 + h - tf)
        sPts.X = x + (-b / 2)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (-h / 2 + h - tf)
        sPts.X = x + (+b / 2)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (-h / 2 + tf + h - tf)
        sPts.X = x + (+b / 2)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (-h / 2 + tf + h - tf)
        sPts.X = x + (-b / 2)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        ' Style 5 and fOffset = 80 are set again before each AddHatch. fOffset is a field of the
        ' exporter, so its value still holds after this method returns.
        data_0.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(data_0)
        data_0.Clear()
        data_0.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        data_0.count = 1
        data_0.points = New ArrayList
        data_0.points.Add(New ArrayList)
        sPts = New DXF.DXFPoint
        ' The second boundary is the bottom flange rectangle, from -h/2 to -h/2 + tf.
        sPts.Y = y + (-h / 2)
        sPts.X = x + (-b / 2)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (-h / 2)
        sPts.X = x + (+b / 2)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (-h / 2 + tf)
        sPts.X = x + (+b / 2)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (-h / 2 + tf)
        sPts.X = x + (-b / 2)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        data_0.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(data_0)

        data_0.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        data_0.count = 1
        data_0.points = New ArrayList
        data_0.points.Add(New ArrayList)
        sPts = New DXF.DXFPoint
        ' The ±r terms cancel, so the web hatch is the plain rectangle x ± tw/2 between the inner
        ' flange faces. The fillet areas between the arcs and these rectangles are not hatched.
        sPts.Y = y + (+h / 2 - tf - r + r)
        sPts.X = x + (+tw / 2 + r - r)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (-h / 2 + tf + r - r)
        sPts.X = x + (+tw / 2 + r - r)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (-h / 2 + tf + r - r)
        sPts.X = x + (-tw / 2 - r + r)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        sPts = New DXF.DXFPoint
        sPts.Y = y + (+h / 2 - tf - r + r)
        sPts.X = x + (-tw / 2 - r + r)
        CType(data_0.points.Item(0), ArrayList).Add(sPts)
        data_0.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(data_0)
    End Sub
    ''' <summary>
    ''' Centres every shape on (x, y) and uses colour 1 throughout. The two circles take d_bolt and
    ''' dw_bolt as diameters, and dn_bolt sets the hexagon.
    ''' </summary>
    Private Sub Bolt1(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal x As Double, _
                      ByVal y As Double)
        Dim data_0 As New DXF.DXFData
        data_0.Clear()
        data_0.color = 1
        data_0.point.X = x
        data_0.point.Y = y
        ' Radius is half the given diameter; d_bolt = 20 gives a circle of radius 10.
        data_0.radius = d_bolt / 2
        vDXF.AddCircle(data_0)
        data_0.Clear()
        data_0.color = 1
        data_0.point.X = x
        data_0.point.Y = y
        data_0.radius = dw_bolt / 2
        vDXF.AddCircle(data_0)
        data_0.color = 1
        ' Six chained lines trace a regular hexagon with flat top and bottom edges dn_bolt apart.
        ' Its corners lie on the X axis at ±dn_bolt/√3. Example: dn_bolt = 24 gives the top flat
        ' at y + 12, from x - 6.93 to x + 6.93, and side corners at x ± 13.86. Every side is 13.86
        ' long, and each line starts where the previous one ended, so the loop closes.
        data_0.point.X = x - dn_bolt / 2 / Math.Sqrt(3)
        data_0.point.Y = y - dn_bolt / 2
        data_0.point1.X = x + dn_bolt / 2 / Math.Sqrt(3)
        data_0.point1.Y = y - dn_bolt / 2
        vDXF.AddLine(data_0)
        data_0.color = 1
        data_0.point.X = x + dn_bolt / 2 / Math.Sqrt(3)
        data_0.point.Y = y - dn_bolt / 2
        data_0.point1.X = x + 2 * (dn_bolt / 2) / Math.Sqrt(3)
        data_0.point1.Y = y
        vDXF.AddLine(data_0)
        data_0.color = 1
        data_0.point.X = x + 2 * (dn_bolt / 2) / Math.Sqrt(3)
        data_0.point.Y = y
        data_0.point1.X = x + dn_bolt / 2 / Math.Sqrt(3)
        data_0.point1.Y = y + dn_bolt / 2
        vDXF.AddLine(data_0)
        data_0.color = 1
        data_0.point.X = x + dn_bolt / 2 / Math.Sqrt(3)
        data_0.point.Y = y + dn_bolt / 2
        data_0.point1.X = x - dn_bolt / 2 / Math.Sqrt(3)
        data_0.point1.Y = y + dn_bolt / 2
        vDXF.AddLine(data_0)
        data_0.color = 1
        data_0.point.X = x - dn_bolt / 2 / Math.Sqrt(3)
        data_0.point.Y = y + dn_bolt / 2
        data_0.point1.X = x - 2 * (dn_bolt / 2) / Math.Sqrt(3)
        data_0.point1.Y = y
        vDXF.AddLine(data_0)
        data_0.color = 1
        data_0.point.X = x - 2 * (dn_bolt / 2) / Math.Sqrt(3)
        data_0.point.Y = y
        data_0.point1.X = x - dn_bolt / 2 / Math.Sqrt(3)
        data_0.point1.Y = y - dn_bolt / 2
        vDXF.AddLine(data_0)
    End Sub

End Class
