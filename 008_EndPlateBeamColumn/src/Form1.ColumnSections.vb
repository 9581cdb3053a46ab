' Writes the outline and solid fill of an I-shaped column cross-section into a DXF export, at a
' chosen centre and from the section's depth h, flange width b, web thickness tw, flange thickness
' tf and root radius r. Column1 draws the section with its depth along X, so the flanges stand
' parallel to Y, and wraps the result in a block. Column2 draws the same shape turned a quarter
' turn, with the flanges horizontal, and adds no block of its own. Each method first adds the
' outline as lines and fillet arcs, then adds three yellow hatches for the two flanges and the
' web.
Imports Tao.OpenGl
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Centred on (x, y): the flanges span X from x - h/2 to x - h/2 + tf and from x + h/2 - tf to
    ''' x + h/2, each b wide in Y, and the web lies between y - tw/2 and y + tw/2. Example: h = 300,
    ''' tf = 10, r = 15, tw = 7 puts the web's top edge from X = -125 to 125 at Y = 3.5, relative to
    ''' the centre.
    ''' </summary>
    Private Sub Column1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
        ' pnt is declared As Object, so its X and Y assignments below are late-bound, and each
        ' hatch corner gets its own new DXFPoint.
        Dim vData As New DXF.DXFData(), pnt As Object = New DXF.DXFPoint()
        ' Everything up to EndBlock at the end of the method goes into this one block, including
        ' the hatches.
        vDXF.BeginBlock("")

        ' Web faces stop r short of each flange's inner face, which leaves room for the fillet
        ' arcs drawn further down.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + tf + r
        vData.point.Y = y + tw / 2
        vData.point1.X = x + h / 2 - tf - r
        vData.point1.Y = y + tw / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + tf + r
        vData.point.Y = y - tw / 2
        vData.point1.X = x + h / 2 - tf - r
        vData.point1.Y = y - tw / 2
        vDXF.AddLine(vData)

        ' Outer faces of the two flanges, each running the full width b.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2
        vData.point.Y = y + b / 2
        vData.point1.X = x - h / 2
        vData.point1.Y = y - b / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.X = x + h / 2
        vData.point.Y = y + b / 2
        vData.point1.X = x + h / 2
        vData.point1.Y = y - b / 2
        vDXF.AddLine(vData)

        ' Flange tips: short lines tf long that close each flange end from its outer face to its
        ' inner face.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2
        vData.point.Y = y + b / 2
        vData.point1.X = x - h / 2 + tf
        vData.point1.Y = y + b / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2
        vData.point.Y = y - b / 2
        vData.point1.X = x - h / 2 + tf
        vData.point1.Y = y - b / 2
        vDXF.AddLine(vData)

        ' x - h/2 + h - tf reduces to x + h/2 - tf, the right flange's inner face, and the end
        ' point reduces to x + h/2.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + h - tf
        vData.point.Y = y + b / 2
        vData.point1.X = x - h / 2 + tf + h - tf
        vData.point1.Y = y + b / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + h - tf
        vData.point.Y = y - b / 2
        vData.point1.X = x - h / 2 + tf + h - tf
        vData.point1.Y = y - b / 2
        vDXF.AddLine(vData)

        ' Inner face of the left flange is split in two by the web. This upper part runs from the
        ' flange tip down to y + tw/2 + r, where the fillet arc takes over.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + tf
        vData.point.Y = y + b / 2
        vData.point1.X = x - h / 2 + tf
        vData.point1.Y = y + tw / 2 + r
        vDXF.AddLine(vData)

        ' The start reduces to y - tw/2 - r and the end to y - b/2, giving the lower part of the
        ' same inner face below the web and its fillet.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + tf
        vData.point.Y = y + b / 2 - tw / 2 - b / 2 - r
        vData.point1.X = x - h / 2 + tf
        vData.point1.Y = y + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(vData)

        ' x - h/2 + tf - 2*tf + h reduces to x + h/2 - tf, so these two lines are the right
        ' flange's inner face above and below the web.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + tf - 2 * tf + h
        vData.point.Y = y + b / 2
        vData.point1.X = x - h / 2 + tf - 2 * tf + h
        vData.point1.Y = y + tw / 2 + r
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + tf - 2 * tf + h
        vData.point.Y = y + b / 2 - tw / 2 - b / 2 - r
        vData.point1.X = x - h / 2 + tf - 2 * tf + h
        vData.point1.Y = y + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(vData)

        ' Fillets: each arc centre sits r in from both a flange inner face and a web face, so the
        ' arc meets both lines tangentially. This one sweeps from (x - h/2 + tf, y + tw/2 + r) at
        ' 180° to (x - h/2 + tf + r, y + tw/2) at 270°.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + tf + r
        vData.point.Y = y + tw / 2 + r
        vData.startAngle = 180
        vData.endAngle = 270
        vData.radius = r
        vDXF.AddArc(vData)

        ' Lower-left fillet, from the web's lower face at 90° to the left flange's inner face at
        ' 180°.
        vData.Clear()
        vData.color = 2
        vData.point.X = x - h / 2 + tf + r
        vData.point.Y = y - tw / 2 - r
        vData.startAngle = 90
        vData.endAngle = 180
        vData.radius = r
        vDXF.AddArc(vData)

        ' Lower-right fillet, from the right flange's inner face at 0° to the web's lower face at
        ' 90°.
        vData.Clear()
        vData.color = 2
        vData.point.X = x + h / 2 - tf - r
        vData.point.Y = y - tw / 2 - r
        vData.startAngle = 0
        vData.endAngle = 90
        vData.radius = r
        vDXF.AddArc(vData)

        ' Upper-right fillet. The sweep runs 270° to 0°, counter-clockwise through 360°, so it
        ' covers the quarter between the web top and the right flange's inner face.
        vData.Clear()
        vData.color = 2
        vData.point.X = x + h / 2 - tf - r
        vData.point.Y = y + tw / 2 + r
        vData.startAngle = 270
        vData.endAngle = 0
        vData.radius = r
        vDXF.AddArc(vData)
        '---------------------

        vData.Clear()
        ' Fills use a colour converted from Color.Yellow by the exporter, while the outline above
        ' uses the fixed index 2.
        vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        ' count = 1 matches the single boundary loop stored in points(0). The four corners that
        ' follow trace the left flange rectangle in order.
        vData.count = 1
        vData.points = New ArrayList()
        vData.points.Add(New ArrayList())
        '------------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2
        pnt.Y = y + b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-------------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2 + tf
        pnt.Y = y + b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-------------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2 + tf
        pnt.Y = y - b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '------------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2
        pnt.Y = y - b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-------------------------
        vData.style = 5
        vDXF.fOffset = 80

        vDXF.AddHatch(vData)

        '-------------
        vData.Clear()
        ' Second loop: the right flange rectangle, from X = x + h/2 - tf to x + h/2 across the
        ' full width b.
        vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vData.count = 1
        vData.points = New ArrayList()
        vData.points.Add(New ArrayList())
        '-----------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2 + h - tf
        pnt.Y = y + b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-------------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2 + tf + h - tf
        pnt.Y = y + b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-------------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2 + tf + h - tf
        pnt.Y = y - b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-----------------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2 + h - tf
        pnt.Y = y - b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-----------------------
        vData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vData)

        ' Third loop: the web, as a plain rectangle between the two flange inner faces.
        vData.Clear()
        vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vData.count = 1
        vData.points = New ArrayList()
        vData.points.Add(New ArrayList())
        '-------------------
        pnt = New DXF.DXFPoint()
        ' The +r - r and -r + r terms cancel, so the corners are x ± (h/2 - tf) and y ± tw/2. The
        ' fillet areas between the arcs and these corners are left unfilled.
        pnt.X = x - h / 2 + tf + r - r
        pnt.Y = y + tw / 2 + r - r
        CType(vData.points(0), ArrayList).Add(pnt)
        '------------------------------
        pnt = New DXF.DXFPoint()
        pnt.X = x - h / 2 + tf + r - r
        pnt.Y = y - tw / 2 - r + r
        CType(vData.points(0), ArrayList).Add(pnt)
        '-----------------------
        pnt = New DXF.DXFPoint()
        pnt.X = x + h / 2 - tf - r + r
        pnt.Y = y - tw / 2 - r + r
        CType(vData.points(0), ArrayList).Add(pnt)
        '-------------------------------
        pnt = New DXF.DXFPoint()
        pnt.X = x + h / 2 - tf - r + r
        pnt.Y = y + tw / 2 + r - r
        CType(vData.points(0), ArrayList).Add(pnt)

        vData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vData)
        ' Closes the block opened at the start, after the last hatch has been added.
        vDXF.EndBlock()
    End Sub

    ''' <summary>
    ''' Same section turned a quarter turn: the depth h runs along Y, the flanges are horizontal
    ''' bands b wide, and the web is vertical between x - tw/2 and x + tw/2. The sixth argument is y
    ''' and the seventh is x, the reverse of Column1's order.
    ''' </summary>
    Private Sub Column2(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal y As Double, ByVal x As Double)
        Dim vData As New DXF.DXFData(), pnt As Object = New DXF.DXFPoint()

        ' Web faces run from y - h/2 + tf + r to y + h/2 - tf - r, which leaves r at each end for
        ' the fillets.
        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + tf + r
        vData.point.X = x + tw / 2
        vData.point1.Y = y + h / 2 - tf - r
        vData.point1.X = x + tw / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + tf + r
        vData.point.X = x - tw / 2
        vData.point1.Y = y + h / 2 - tf - r
        vData.point1.X = x - tw / 2
        vDXF.AddLine(vData)

        ' Outer faces of the bottom and top flanges, both spanning x - b/2 to x + b/2.
        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2
        vData.point.X = x + b / 2
        vData.point1.Y = y - h / 2
        vData.point1.X = x - b / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.Y = y + h / 2
        vData.point.X = x + b / 2
        vData.point1.Y = y + h / 2
        vData.point1.X = x - b / 2
        vDXF.AddLine(vData)

        ' Flange tips, each tf tall. The top pair's coordinates reduce to y + h/2 - tf and y +
        ' h/2.
        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2
        vData.point.X = x + b / 2
        vData.point1.Y = y - h / 2 + tf
        vData.point1.X = x + b / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2
        vData.point.X = x - b / 2
        vData.point1.Y = y - h / 2 + tf
        vData.point1.X = x - b / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + h - tf
        vData.point.X = x + b / 2
        vData.point1.Y = y - h / 2 + tf + h - tf
        vData.point1.X = x + b / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + h - tf
        vData.point.X = x - b / 2
        vData.point1.Y = y - h / 2 + tf + h - tf
        vData.point1.X = x - b / 2
        vDXF.AddLine(vData)

        ' The bottom flange's inner face at y - h/2 + tf is split by the web. The right part runs
        ' from the tip to x + tw/2 + r.
        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + tf
        vData.point.X = x + b / 2
        vData.point1.Y = y - h / 2 + tf
        vData.point1.X = x + tw / 2 + r
        vDXF.AddLine(vData)

        ' The start reduces to x - tw/2 - r and the end to x - b/2, giving the left part of the
        ' same face.
        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + tf
        vData.point.X = x + b / 2 - tw / 2 - b / 2 - r
        vData.point1.Y = y - h / 2 + tf
        vData.point1.X = x + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        ' y - h/2 + tf - 2*tf + h reduces to y + h/2 - tf, the top flange's inner face, split
        ' around the web in the same way.
        vData.point.Y = y - h / 2 + tf - 2 * tf + h
        vData.point.X = x + b / 2
        vData.point1.Y = y - h / 2 + tf - 2 * tf + h
        vData.point1.X = x + tw / 2 + r
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + tf - 2 * tf + h
        vData.point.X = x + b / 2 - tw / 2 - b / 2 - r
        vData.point1.Y = y - h / 2 + tf - 2 * tf + h
        vData.point1.X = x + tw / 2 - tw / 2 - b / 2
        vDXF.AddLine(vData)

        ' Bottom-right fillet, centred r from the right web face and r above the bottom flange's
        ' inner face. It sweeps from the web face at 180° to the flange face at 270°.
        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + tf + r
        vData.point.X = x + tw / 2 + r
        vData.startAngle = 180
        vData.endAngle = 270
        vData.radius = r
        vDXF.AddArc(vData)

        ' Bottom-left fillet, from the flange face at 270° around through 360° to the left web
        ' face at 0°.
        vData.Clear()
        vData.color = 2
        vData.point.Y = y - h / 2 + tf + r
        vData.point.X = x - tw / 2 - r
        vData.startAngle = 270
        vData.endAngle = 0
        vData.radius = r
        vDXF.AddArc(vData)

        vData.Clear()
        vData.color = 2
        vData.point.Y = y + h / 2 - tf - r
        vData.point.X = x - tw / 2 - r
        vData.startAngle = 0
        vData.endAngle = 90
        vData.radius = r
        vDXF.AddArc(vData)

        vData.Clear()
        vData.color = 2
        vData.point.Y = y + h / 2 - tf - r
        vData.point.X = x + tw / 2 + r
        vData.startAngle = 90
        vData.endAngle = 180
        vData.radius = r
        vDXF.AddArc(vData)
        '---------------------

        vData.Clear()
        ' First loop: the top flange, from y + h/2 - tf up to y + h/2 (y - h/2 + tf + h - tf
        ' reduces to that).
        vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vData.count = 1
        vData.points = New ArrayList()
        vData.points.Add(New ArrayList())
        '-----------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2 + h - tf
        pnt.X = x - b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2 + h - tf
        pnt.X = x + b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-----------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2 + tf + h - tf
        pnt.X = x + b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '--------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2 + tf + h - tf
        pnt.X = x - b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-----------------
        vData.style = 5
        vDXF.fOffset = 80

        vDXF.AddHatch(vData)
        vData.Clear()
        vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vData.count = 1
        vData.points = New ArrayList()
        vData.points.Add(New ArrayList())
        '------------------------------
        pnt = New DXF.DXFPoint()
        ' Second loop: the bottom flange, from y - h/2 up to y - h/2 + tf.
        pnt.Y = y - h / 2
        pnt.X = x - b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '---------------------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2
        pnt.X = x + b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-----------------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2 + tf
        pnt.X = x + b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '-----------------------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2 + tf
        pnt.X = x - b / 2
        CType(vData.points(0), ArrayList).Add(pnt)
        '------------------------
        vData.style = 5
        vDXF.fOffset = 80

        vDXF.AddHatch(vData)
        '---------------------
        vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vData.count = 1
        vData.points = New ArrayList()
        vData.points.Add(New ArrayList())
        '---------------
        pnt = New DXF.DXFPoint()
        ' The r terms cancel, leaving a web rectangle of X = x ± tw/2 and Y = y ± (h/2 - tf),
        ' which excludes the fillet areas.
        pnt.Y = y + h / 2 - tf - r + r
        pnt.X = x + tw / 2 + r - r
        CType(vData.points(0), ArrayList).Add(pnt)
        '---------------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2 + tf + r - r
        pnt.X = x + tw / 2 + r - r
        CType(vData.points(0), ArrayList).Add(pnt)
        '------------------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y - h / 2 + tf + r - r
        pnt.X = x - tw / 2 - r + r
        CType(vData.points(0), ArrayList).Add(pnt)
        '---------------------
        pnt = New DXF.DXFPoint()
        pnt.Y = y + h / 2 - tf - r + r
        pnt.X = x - tw / 2 - r + r
        CType(vData.points(0), ArrayList).Add(pnt)
        '----------------
        vData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vData)

    End Sub


End Class
