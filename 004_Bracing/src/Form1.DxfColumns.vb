' Draws one I-shaped cross-section centred on (x, y) into a DXF export, as outline lines,
' quarter-circle fillets and three filled quadrilaterals. The outer flange faces are h apart, each
' flange is b wide and tf thick, the web is tw thick, and r is the fillet radius where web meets
' flange. Column1 lays the web along X with the flanges upright, while Column2 draws the same
' shape turned a quarter turn, with the web along Y. Each method reuses one DXFData record for
' every entity and clears it before filling in each new one. Column1 wraps its entities in a
' block, but Column2 adds them to whatever vDXF currently has open.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The web runs horizontally here: it spans X between the inner flange faces and is tw thick in
    ''' Y, and the two flanges are vertical strips at x - h/2 and x + h/2. Worked example used
    ''' below: h=200, b=100, tw=6, tf=10, r=12 at x=y=0.
    ''' </summary>
    Private Sub Column1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
        ' A single record is reused for every line, arc and hatch, so each entity starts with
        ' Clear to stop points, angles or radius from the previous entity carrying over.
        Dim Data As New DXF.DXFData

        ' Everything up to EndBlock goes into one unnamed block, so the two calls must stay
        ' paired.
        vDXF.BeginBlock("")

        ' The two web edges at y ± tw/2 stop r short of the inner flange faces so the fillet arcs
        ' can close the gap; in the example they run from x=-78 to 78 at y=±3.
        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + tf + r
        Data.point.Y = y + tw / 2
        Data.point1.X = x + h / 2 - tf - r
        Data.point1.Y = y + tw / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + tf + r
        Data.point.Y = y + -tw / 2
        Data.point1.X = x + h / 2 - tf - r
        Data.point1.Y = y + -tw / 2
        vDXF.AddLine(Data)

        ' Outer faces of the two flanges, each spanning the full width b (y from 50 to -50 in the
        ' example).
        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2
        Data.point.Y = y + b / 2
        Data.point1.X = x + -h / 2
        Data.point1.Y = y + -b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.X = x + h / 2
        Data.point.Y = y + b / 2
        Data.point1.X = x + h / 2
        Data.point1.Y = y + -b / 2
        vDXF.AddLine(Data)

        ' Short end caps across the flange thickness: the left flange's caps run from x - h/2 to x
        ' - h/2 + tf at y ± b/2.
        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2
        Data.point.Y = y + b / 2
        Data.point1.X = x + -h / 2 + tf
        Data.point1.Y = y + b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2
        Data.point.Y = y - b / 2
        Data.point1.X = x + -h / 2 + tf
        Data.point1.Y = y + -b / 2
        vDXF.AddLine(Data)

        ' x - h/2 + h - tf reduces to x + h/2 - tf and the end point to x + h/2, so this caps the
        ' right flange from x=90 to 100 in the example.
        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + h - tf
        Data.point.Y = y + b / 2
        Data.point1.X = x + -h / 2 + tf + h - tf
        Data.point1.Y = y + b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + h - tf
        Data.point.Y = y + -b / 2
        Data.point1.X = x + -h / 2 + tf + h - tf
        Data.point1.Y = y + -b / 2
        vDXF.AddLine(Data)

        ' The inner flange face is split around the web. The upper part runs from the flange tip
        ' down to y + tw/2 + r, where the fillet begins (50 to 15 in the example).
        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + tf
        Data.point.Y = y + b / 2
        Data.point1.X = x + -h / 2 + tf
        Data.point1.Y = y + tw / 2 + r
        vDXF.AddLine(Data)

        ' The start Y reduces to y - tw/2 - r and the end Y to y - b/2, giving the lower part of
        ' the inner face (-15 to -50 in the example).
        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + tf
        Data.point.Y = y + b / 2 - tw / 2 - b / 2 - r
        Data.point1.X = x + -h / 2 + tf
        Data.point1.Y = y + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(Data)

        ' x - h/2 + tf - 2*tf + h reduces to x + h/2 - tf, the right flange's inner face (x=90),
        ' split around the web the same way.
        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + tf - 2 * tf + h
        Data.point.Y = y + b / 2
        Data.point1.X = x + -h / 2 + tf - 2 * tf + h
        Data.point1.Y = y + tw / 2 + r
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + tf - 2 * tf + h
        Data.point.Y = y + b / 2 - tw / 2 - b / 2 - r
        Data.point1.X = x + -h / 2 + tf - 2 * tf + h
        Data.point1.Y = y + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(Data)


        ' Fillets are quarter arcs running counter-clockwise from startAngle to endAngle. This one
        ' is centred at (-78, 15) in the example and sweeps 180 to 270, from (-90, 15) on the
        ' flange face to (-78, 3) on the web edge.
        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + tf + r
        Data.point.Y = y + tw / 2 + r
        Data.startAngle = 180
        Data.endAngle = 270
        Data.radius = r
        vDXF.AddArc(Data)

        Data.Clear()
        Data.color = 2
        Data.point.X = x + -h / 2 + tf + r
        Data.point.Y = y - tw / 2 - r
        Data.startAngle = 90
        Data.endAngle = 180
        Data.radius = r
        vDXF.AddArc(Data)

        Data.Clear()
        Data.color = 2
        Data.point.X = x + h / 2 - tf - r
        Data.point.Y = y - tw / 2 - r
        Data.startAngle = 0
        Data.endAngle = 90
        Data.radius = r
        vDXF.AddArc(Data)

        ' 270 to 0 is the quarter from the bottom of the circle round to its right side, joining
        ' the upper web edge to the right flange face.
        Data.Clear()
        Data.color = 2
        Data.point.X = x + h / 2 - tf - r
        Data.point.Y = y + tw / 2 + r
        Data.startAngle = 270
        Data.endAngle = 0
        Data.radius = r
        vDXF.AddArc(Data)

        ' point0 is typed Object, so X and Y are set on it by late binding, and each corner gets
        ' its own new DXFPoint before being appended.
        Dim point0 As Object = New DXF.DXFPoint
        Data.Clear()
        Data.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        ' Each hatch has one boundary loop: points holds one inner ArrayList whose four corners
        ' are listed in order round the rectangle.
        Data.count = 1
        Data.points = New ArrayList()
        Data.points.Add(New ArrayList())
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2
        point0.Y = y + b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2 + tf
        point0.Y = y + b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2 + tf
        point0.Y = y + -b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2
        point0.Y = y - b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        ' The same style value and fOffset are set before every hatch in both methods.
        Data.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Data)

        ' Fill for the right flange, from x + h/2 - tf to x + h/2 across the full width b.
        Data.Clear()
        Data.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        Data.count = 1
        Data.points = New ArrayList()
        Data.points.Add(New ArrayList())
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2 + h - tf
        point0.Y = y + b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2 + tf + h - tf
        point0.Y = y + b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2 + tf + h - tf
        point0.Y = y + -b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2 + h - tf
        point0.Y = y + -b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        Data.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Data)

        ' The +r - r terms cancel, so the web fill is the plain rectangle from x - h/2 + tf to x +
        ' h/2 - tf and between y ± tw/2. The fillet areas are outlined but not filled.
        Data.Clear()
        Data.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        Data.count = 1
        Data.points = New ArrayList()
        Data.points.Add(New ArrayList())
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2 + tf + r - r
        point0.Y = y + tw / 2 + r - r
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + -h / 2 + tf + r - r
        point0.Y = y - tw / 2 - r + r
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + h / 2 - tf - r + r
        point0.Y = y - tw / 2 - r + r
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.X = x + h / 2 - tf - r + r
        point0.Y = y + tw / 2 + r - r
        CType(Data.points(0), ArrayList).Add(point0)
        Data.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Data)

        ' Closes the block opened at the top of the method.
        vDXF.EndBlock()

    End Sub



    ''' <summary>
    ''' Parameters come in the order y, x, the reverse of Column1, so a positional caller must pass
    ''' y before x. The web is vertical here: its edges are at x ± tw/2, and the flanges lie
    ''' horizontally at y ± h/2.
    ''' </summary>
    Private Sub Column2(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal y As Double, ByVal x As Double)
        Dim Data As New DXF.DXFData


        ' The web edges run along Y and stop r short of each flange's inner face, which lies at y
        ' ± (h/2 - tf).
        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + tf + r
        Data.point.X = x + tw / 2
        Data.point1.Y = y + h / 2 - tf - r
        Data.point1.X = x + tw / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + tf + r
        Data.point.X = x + -tw / 2
        Data.point1.Y = y + h / 2 - tf - r
        Data.point1.X = x + -tw / 2
        vDXF.AddLine(Data)

        ' Outer faces of the bottom and top flanges, each spanning the full width b in X.
        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2
        Data.point.X = x + b / 2
        Data.point1.Y = y + -h / 2
        Data.point1.X = x + -b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.Y = y + h / 2
        Data.point.X = x + b / 2
        Data.point1.Y = y + h / 2
        Data.point1.X = x + -b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2
        Data.point.X = x + b / 2
        Data.point1.Y = y + -h / 2 + tf
        Data.point1.X = x + b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2
        Data.point.X = x + -b / 2
        Data.point1.Y = y + -h / 2 + tf
        Data.point1.X = x + -b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + h - tf
        Data.point.X = x + b / 2
        Data.point1.Y = y + -h / 2 + tf + h - tf
        Data.point1.X = x + b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + h - tf
        Data.point.X = x + -b / 2
        Data.point1.Y = y + -h / 2 + tf + h - tf
        Data.point1.X = x + -b / 2
        vDXF.AddLine(Data)

        ' The lower flange's inner face is split at the web. This part runs from the right tip in
        ' to x + tw/2 + r, where the fillet starts.
        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + tf
        Data.point.X = x + b / 2
        Data.point1.Y = y + -h / 2 + tf
        Data.point1.X = x + tw / 2 + r
        vDXF.AddLine(Data)

        ' The start X reduces to x - tw/2 - r and the end X to x - b/2, giving the left part of
        ' the same inner face.
        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + tf
        Data.point.X = x + b / 2 - tw / 2 - b / 2 - r
        Data.point1.Y = y + -h / 2 + tf
        Data.point1.X = x + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        ' y - h/2 + tf - 2*tf + h reduces to y + h/2 - tf, the top flange's inner face.
        Data.point.Y = y + -h / 2 + tf - 2 * tf + h
        Data.point.X = x + b / 2
        Data.point1.Y = y + -h / 2 + tf - 2 * tf + h
        Data.point1.X = x + tw / 2 + r
        vDXF.AddLine(Data)

        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + tf - 2 * tf + h
        Data.point.X = x + b / 2 - tw / 2 - b / 2 - r
        Data.point1.Y = y + -h / 2 + tf - 2 * tf + h
        Data.point1.X = x + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(Data)

        ' Lower-right fillet, centred just beside the web and just above the bottom flange.
        ' Sweeping 180 to 270 joins (x + tw/2, y - h/2 + tf + r) on the web to (x + tw/2 + r, y -
        ' h/2 + tf) on the flange.
        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + tf + r
        Data.point.X = x + tw / 2 + r
        Data.startAngle = 180
        Data.endAngle = 270
        Data.radius = r
        vDXF.AddArc(Data)

        ' Lower-left fillet: 270 to 0 runs from the flange face below the centre round to the web
        ' edge at x - tw/2.
        Data.Clear()
        Data.color = 2
        Data.point.Y = y + -h / 2 + tf + r
        Data.point.X = x - tw / 2 - r
        Data.startAngle = 270
        Data.endAngle = 0
        Data.radius = r
        vDXF.AddArc(Data)


        Data.Clear()
        Data.color = 2
        Data.point.Y = y + h / 2 - tf - r
        Data.point.X = x - tw / 2 - r
        Data.startAngle = 0
        Data.endAngle = 90
        Data.radius = r
        vDXF.AddArc(Data)

        Data.Clear()
        Data.color = 2
        Data.point.Y = y + h / 2 - tf - r
        Data.point.X = x + tw / 2 + r
        Data.startAngle = 90
        Data.endAngle = 180
        Data.radius = r
        vDXF.AddArc(Data)
        Dim point0 As Object = New DXF.DXFPoint

        ' Fill for the top flange, between y + h/2 - tf and y + h/2 across the full width b.
        Data.Clear()
        Data.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        Data.count = 1
        Data.points = New ArrayList()
        Data.points.Add(New ArrayList())
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2 + h - tf
        point0.X = x + -b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2 + h - tf
        point0.X = x + b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2 + tf + h - tf
        point0.X = x + b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2 + tf + h - tf
        point0.X = x + -b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        Data.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Data)


        ' Fill for the bottom flange, between y - h/2 and y - h/2 + tf.
        Data.Clear()
        Data.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        Data.count = 1
        Data.points = New ArrayList()
        Data.points.Add(New ArrayList())
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2
        point0.X = x + -b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2
        point0.X = x + b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2 + tf
        point0.X = x + b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2 + tf
        point0.X = x + -b / 2
        CType(Data.points(0), ArrayList).Add(point0)
        Data.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Data)


        ' No Clear precedes this hatch. It assigns the same color, count, points and style fields
        ' as the previous one, so none of that hatch's values are left behind.
        Data.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        Data.count = 1
        Data.points = New ArrayList()
        Data.points.Add(New ArrayList())
        point0 = New DXF.DXFPoint()
        ' The ± r terms cancel, so the web fill spans x ± tw/2 between the two inner flange faces.
        ' As in Column1, the fillet corners are left unfilled.
        point0.Y = y + h / 2 - tf - r + r
        point0.X = x + tw / 2 + r - r
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2 + tf + r - r
        point0.X = x + tw / 2 + r - r
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + -h / 2 + tf + r - r
        point0.X = x - tw / 2 - r + r
        CType(Data.points(0), ArrayList).Add(point0)
        point0 = New DXF.DXFPoint()
        point0.Y = y + h / 2 - tf - r + r
        point0.X = x - tw / 2 - r + r
        CType(Data.points(0), ArrayList).Add(point0)
        Data.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(Data)


    End Sub


End Class
