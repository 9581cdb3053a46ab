' Writes the outline and fill of an I-shaped steel section as DXF entities into an exporter
' supplied by the caller, centred on a given point. Column1 lays the depth h along X, so its
' flanges are upright strips, and it wraps its entities in a block that it opens and closes on
' vDXF. Column2 lays h along Y, with flat flanges, and calls neither BeginBlock nor EndBlock. Both
' reuse one DXFData buffer and build the shape from h, b, tw, tf and the fillet radius r: straight
' edges first, then four quarter-circle fillets, then three four-corner yellow hatches. Column2
' takes y before x, so callers must pass the centre in that order.
Imports UILibrary
Partial Public Class Form1
    Inherits System.Windows.Forms.Form



#Region "       add DXF blocks"
    ''' <summary>
    ''' Outer flange faces sit at x ± h/2 and web faces at y ± tw/2. Example: h=300, b=200, tw=10,
    ''' tf=15, r=20 at (0,0) gives flanges over x -150..-135 and 135..150, and a web from y -5 to 5.
    ''' </summary>
    Private Sub Column1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, _
                        ByVal tw As Double, ByVal tf As Double, ByVal r As Double, _
                        ByVal x As Double, ByVal y As Double)
        Dim vDXFData As New DXF.DXFData
        ' Every entity added before EndBlock at the end goes into this block, so the two calls
        ' must stay paired.
        vDXF.BeginBlock("")

        '//flanges

        vDXFData.Clear()
        vDXFData.color = 2
        ' Web edges stop where the fillets meet them, at x - h/2 + tf + r and x + h/2 - tf - r;
        ' with the example that is -115 to 115.
        vDXFData.point.X = x - h / 2 + tf + r
        vDXFData.point.Y = y + tw / 2
        vDXFData.point1.X = x + h / 2 - tf - r
        vDXFData.point1.Y = y + tw / 2
        vDXF.AddLine(vDXFData)
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x - h / 2 + tf + r
        vDXFData.point.Y = y - tw / 2
        vDXFData.point1.X = x + h / 2 - tf - r
        vDXFData.point1.Y = y - tw / 2
        vDXF.AddLine(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' Outer flange faces run the full width b, from y + b/2 to y - b/2.
        vDXFData.point.X = x - h / 2
        vDXFData.point.Y = y + b / 2
        vDXFData.point1.X = x - h / 2
        vDXFData.point1.Y = y - b / 2
        vDXF.AddLine(vDXFData)
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x + h / 2
        vDXFData.point.Y = y + b / 2
        vDXFData.point1.X = x + h / 2
        vDXFData.point1.Y = y - b / 2
        vDXF.AddLine(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' Flange tips are short lines tf long at y = ±b/2 that close each flange rectangle.
        vDXFData.point.X = x - h / 2
        vDXFData.point.Y = y + b / 2
        vDXFData.point1.X = x - h / 2 + tf
        vDXFData.point1.Y = y + b / 2
        vDXF.AddLine(vDXFData)
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x - h / 2
        vDXFData.point.Y = y - b / 2
        vDXFData.point1.X = x - h / 2 + tf
        vDXFData.point1.Y = y - b / 2
        vDXF.AddLine(vDXFData)
        vDXFData.Clear()
        vDXFData.color = 2
        ' x - h/2 + h - tf reduces to x + h/2 - tf, and the end point to x + h/2, so this is the
        ' right flange's tip: 135 to 150 in the example.
        vDXFData.point.X = x - h / 2 + h - tf
        vDXFData.point.Y = y + b / 2
        vDXFData.point1.X = x - h / 2 + tf + h - tf
        vDXFData.point1.Y = y + b / 2
        vDXF.AddLine(vDXFData)
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x - h / 2 + h - tf
        vDXFData.point.Y = y - b / 2
        vDXFData.point1.X = x - h / 2 + tf + h - tf
        vDXFData.point1.Y = y - b / 2
        vDXF.AddLine(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' The left flange's inner face is drawn in two pieces. They leave a gap from y - tw/2 - r
        ' to y + tw/2 + r where the web and fillets join.
        vDXFData.point.X = x - h / 2 + tf
        vDXFData.point.Y = y + b / 2
        vDXFData.point1.X = x - h / 2 + tf
        vDXFData.point1.Y = y + tw / 2 + r
        vDXF.AddLine(vDXFData)
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x - h / 2 + tf
        ' These reduce to y - tw/2 - r and y - b/2, giving -25 to -100 in the example.
        vDXFData.point.Y = y + b / 2 - tw / 2 - b / 2 - r
        vDXFData.point1.X = x - h / 2 + tf
        vDXFData.point1.Y = y + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(vDXFData)

        vDXFData.Clear()
        vDXFData.color = 2
        ' x - h/2 + tf - 2 * tf + h reduces to x + h/2 - tf, the right flange's inner face, which
        ' has the same gap as the left.
        vDXFData.point.X = x - h / 2 + tf - 2 * tf + h
        vDXFData.point.Y = y + b / 2
        vDXFData.point1.X = x - h / 2 + tf - 2 * tf + h
        vDXFData.point1.Y = y + tw / 2 + r
        vDXF.AddLine(vDXFData)
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x - h / 2 + tf - 2 * tf + h
        vDXFData.point.Y = y + b / 2 - tw / 2 - b / 2 - r
        vDXFData.point1.X = x - h / 2 + tf - 2 * tf + h
        vDXFData.point1.Y = y + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' Each fillet centre sits r from both the flange inner face and the web face, so the
        ' quarter arc touches both. DXF arcs sweep counterclockwise from startAngle to endAngle,
        ' so 180 to 270 runs from the flange face to the web's upper edge.
        vDXFData.point.X = x - h / 2 + tf + r
        vDXFData.point.Y = y + tw / 2 + r
        vDXFData.startAngle = 180
        vDXFData.endAngle = 270
        vDXFData.radius = r
        vDXF.AddArc(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x - h / 2 + tf + r
        vDXFData.point.Y = y - tw / 2 - r
        vDXFData.startAngle = 90
        vDXFData.endAngle = 180
        vDXFData.radius = r
        vDXF.AddArc(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x + h / 2 - tf - r
        vDXFData.point.Y = y - tw / 2 - r
        vDXFData.startAngle = 0
        vDXFData.endAngle = 90
        vDXFData.radius = r
        vDXF.AddArc(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.X = x + h / 2 - tf - r
        vDXFData.point.Y = y + tw / 2 + r
        ' Going counterclockwise from 270 to 0 passes through 360, so this arc joins the web's
        ' upper edge to the right flange's inner face.
        vDXFData.startAngle = 270
        vDXFData.endAngle = 0
        vDXFData.radius = r
        vDXF.AddArc(vDXFData)

        '//add hatch pattern
        'top
        Dim pt As Object = New DXF.DXFPoint

        ' Each hatch is one closed boundary: count is 1, and points holds a single inner ArrayList
        ' of four corners in order. This one fills the left flange strip from x - h/2 to x - h/2 +
        ' tf across the full width b.
        vDXFData.Clear()
        vDXFData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vDXFData.count = 1
        vDXFData.points = New ArrayList
        vDXFData.points.Add(New ArrayList)

        ' pt is declared as Object, so its X and Y assignments are late-bound.
        pt = New DXF.DXFPoint
        pt.X = x - h / 2
        pt.Y = y + b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x - h / 2 + tf
        pt.Y = y + b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x - h / 2 + tf
        pt.Y = y - b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x - h / 2
        pt.Y = y - b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        vDXFData.style = 5

        ' fOffset is set on the exporter, not on vDXFData, so it is set again before every
        ' AddHatch.
        vDXF.fOffset = 80.0F
        vDXF.AddHatch(vDXFData)
        '//bottom
        vDXFData.Clear()
        vDXFData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vDXFData.count = 1
        vDXFData.points = New ArrayList
        vDXFData.points.Add(New ArrayList)

        pt = New DXF.DXFPoint
        ' This fill is the right flange strip, from x + h/2 - tf to x + h/2.
        pt.X = x - h / 2 + h - tf
        pt.Y = y + b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x - h / 2 + tf + h - tf
        pt.Y = y + b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x - h / 2 + tf + h - tf
        pt.Y = y - b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x - h / 2 + h - tf
        pt.Y = y - b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        vDXFData.style = 5

        vDXF.fOffset = 80.0F
        vDXF.AddHatch(vDXFData)

        '//sides
        vDXFData.Clear()
        vDXFData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vDXFData.count = 1
        vDXFData.points = New ArrayList
        vDXFData.points.Add(New ArrayList)

        pt = New DXF.DXFPoint
        ' The + r - r terms cancel, so this rectangle is the web between the flange inner faces
        ' and y ± tw/2. The fillet corners outside it stay unfilled.
        pt.X = x - h / 2 + tf + r - r
        pt.Y = y + tw / 2 + r - r
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x - h / 2 + tf + r - r
        pt.Y = y - tw / 2 - r + r
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x + h / 2 - tf - r + r
        pt.Y = y - tw / 2 - r + r
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.X = x + h / 2 - tf - r + r
        pt.Y = y + tw / 2 + r - r
        CType(vDXFData.points(0), ArrayList).Add(pt)

        vDXFData.style = 5

        vDXF.fOffset = 80.0F
        vDXF.AddHatch(vDXFData)

        ' Closes the block opened at BeginBlock.
        vDXF.EndBlock()

    End Sub
    ''' <summary>
    ''' Draws the same section turned a quarter turn: h runs along Y, b along X, and the web faces
    ''' sit at x ± tw/2. The last two parameters are y then x, the reverse of Column1.
    ''' </summary>
    Private Sub Column2(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, _
                        ByVal tw As Double, ByVal tf As Double, ByVal r As Double, _
                        ByVal y As Double, ByVal x As Double)
        Dim vDXFData As New DXF.DXFData
        '//flanges

        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y - h / 2 + tf + r
        ' Web faces run from y - h/2 + tf + r to y + h/2 - tf - r, stopping where the fillets
        ' begin.
        vDXFData.point.X = x + tw / 2
        vDXFData.point1.Y = y + h / 2 - tf - r
        vDXFData.point1.X = x + tw / 2
        vDXF.AddLine(vDXFData)
        '
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y - h / 2 + tf + r
        vDXFData.point.X = x - tw / 2
        vDXFData.point1.Y = y + h / 2 - tf - r
        vDXFData.point1.X = x - tw / 2
        vDXF.AddLine(vDXFData)

        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' Outer flange faces lie at y ± h/2 and span the full width b.
        vDXFData.point.Y = y - h / 2
        vDXFData.point.X = x + b / 2
        vDXFData.point1.Y = y - h / 2
        vDXFData.point1.X = x - b / 2
        vDXF.AddLine(vDXFData)
        '
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y + h / 2
        vDXFData.point.X = x + b / 2
        vDXFData.point1.Y = y + h / 2
        vDXFData.point1.X = x - b / 2
        vDXF.AddLine(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' Flange tips are lines tf long at x = ±b/2.
        vDXFData.point.Y = y - h / 2
        vDXFData.point.X = x + b / 2
        vDXFData.point1.Y = y - h / 2 + tf
        vDXFData.point1.X = x + b / 2
        vDXF.AddLine(vDXFData)
        '
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y - h / 2
        vDXFData.point.X = x - b / 2
        vDXFData.point1.Y = y - h / 2 + tf
        vDXFData.point1.X = x - b / 2
        vDXF.AddLine(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' These reduce to y + h/2 - tf and y + h/2, the upper flange's tips.
        vDXFData.point.Y = y - h / 2 + h - tf
        vDXFData.point.X = x + b / 2
        vDXFData.point1.Y = y - h / 2 + tf + h - tf
        vDXFData.point1.X = x + b / 2
        vDXF.AddLine(vDXFData)
        '
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y - h / 2 + h - tf
        vDXFData.point.X = x - b / 2
        vDXFData.point1.Y = y - h / 2 + tf + h - tf
        vDXFData.point1.X = x - b / 2
        vDXF.AddLine(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' The lower flange's inner face is split to leave x - tw/2 - r to x + tw/2 + r open for
        ' the web and fillets.
        vDXFData.point.Y = y - h / 2 + tf
        vDXFData.point.X = x + b / 2
        vDXFData.point1.Y = y - h / 2 + tf
        vDXFData.point1.X = x + tw / 2 + r
        vDXF.AddLine(vDXFData)
        '
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y - h / 2 + tf
        ' These reduce to x - tw/2 - r and x - b/2.
        vDXFData.point.X = x + b / 2 - tw / 2 - b / 2 - r
        vDXFData.point1.Y = y - h / 2 + tf
        vDXFData.point1.X = x + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(vDXFData)

        '//
        vDXFData.Clear()
        vDXFData.color = 2
        ' y - h/2 + tf - 2 * tf + h reduces to y + h/2 - tf, the upper flange's inner face.
        vDXFData.point.Y = y - h / 2 + tf - 2 * tf + h
        vDXFData.point.X = x + b / 2
        vDXFData.point1.Y = y - h / 2 + tf - 2 * tf + h
        vDXFData.point1.X = x + tw / 2 + r
        vDXF.AddLine(vDXFData)
        '
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y - h / 2 + tf - 2 * tf + h
        vDXFData.point.X = x + b / 2 - tw / 2 - b / 2 - r
        vDXFData.point1.Y = y - h / 2 + tf - 2 * tf + h
        vDXFData.point1.X = x + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(vDXFData)

        '//
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y - h / 2 + tf + r
        ' The centre lies r right of the web and r above the lower flange's inner face, so 180 to
        ' 270 touches the web at 180 and the flange at 270.
        vDXFData.point.X = x + tw / 2 + r
        vDXFData.startAngle = 180
        vDXFData.endAngle = 270
        vDXFData.radius = r
        vDXF.AddArc(vDXFData)
        '
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y - h / 2 + tf + r
        vDXFData.point.X = x - tw / 2 - r
        vDXFData.startAngle = 270
        ' 270 to 0 sweeps through 360, touching the lower flange and then the web's left face.
        vDXFData.endAngle = 0
        vDXFData.radius = r
        vDXF.AddArc(vDXFData)
        '//
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y + h / 2 - tf - r
        vDXFData.point.X = x - tw / 2 - r
        vDXFData.startAngle = 0
        vDXFData.endAngle = 90
        vDXFData.radius = r
        vDXF.AddArc(vDXFData)
        '
        vDXFData.Clear()
        vDXFData.color = 2
        vDXFData.point.Y = y + h / 2 - tf - r
        vDXFData.point.X = x + tw / 2 + r
        vDXFData.startAngle = 90
        vDXFData.endAngle = 180
        vDXFData.radius = r
        vDXF.AddArc(vDXFData)

        '//add hatch pattern
        'left
        Dim pt As Object = New DXF.DXFPoint

        vDXFData.Clear()
        vDXFData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vDXFData.count = 1
        vDXFData.points = New ArrayList
        vDXFData.points.Add(New ArrayList)

        pt = New DXF.DXFPoint
        ' This fill covers the upper flange, from y + h/2 - tf up to y + h/2, across the full
        ' width b.
        pt.Y = y - h / 2 + h - tf
        pt.X = x - b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y - h / 2 + h - tf
        pt.X = x + b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y - h / 2 + tf + h - tf
        pt.X = x + b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y - h / 2 + tf + h - tf
        pt.X = x - b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        vDXFData.style = 5

        vDXF.fOffset = 80.0F
        vDXF.AddHatch(vDXFData)
        '//right
        vDXFData.Clear()
        vDXFData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        vDXFData.count = 1
        vDXFData.points = New ArrayList
        vDXFData.points.Add(New ArrayList)

        pt = New DXF.DXFPoint
        ' This fill covers the lower flange, from y - h/2 to y - h/2 + tf.
        pt.Y = y - h / 2
        pt.X = x - b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y - h / 2
        pt.X = x + b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y - h / 2 + tf
        pt.X = x + b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y - h / 2 + tf
        pt.X = x - b / 2
        CType(vDXFData.points(0), ArrayList).Add(pt)
        vDXFData.style = 5

        vDXF.fOffset = 80.0F
        vDXF.AddHatch(vDXFData)

        '//sides
        vDXFData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        ' No Clear precedes this hatch. Color, count, points and style are set again, but any
        ' other field keeps the value from the previous hatch.
        vDXFData.count = 1
        vDXFData.points = New ArrayList
        vDXFData.points.Add(New ArrayList)

        pt = New DXF.DXFPoint
        ' The r terms cancel, so this is the web rectangle at x ± tw/2, spanning from y - h/2 + tf
        ' to y + h/2 - tf.
        pt.Y = y + h / 2 - tf - r + r
        pt.X = x + tw / 2 + r - r
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y - h / 2 + tf + r - r
        pt.X = x + tw / 2 + r - r
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y - h / 2 + tf + r - r
        pt.X = x - tw / 2 - r + r
        CType(vDXFData.points(0), ArrayList).Add(pt)

        pt = New DXF.DXFPoint
        pt.Y = y + h / 2 - tf - r + r
        pt.X = x - tw / 2 - r + r
        CType(vDXFData.points(0), ArrayList).Add(pt)

        vDXFData.style = 5

        vDXF.fOffset = 80.0F
        vDXF.AddHatch(vDXFData)

    End Sub
#End Region

End Class
