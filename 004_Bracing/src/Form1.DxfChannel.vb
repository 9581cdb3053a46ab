' Draws a channel (U-shaped) cross-section as DXF geometry into one block on a shared
' DXF.DXFExport. The outline is drawn as colour-2 lines and fillet arcs, and the solid parts are
' drawn as yellow hatched rectangles. The caller passes the top-left corner (x, y), and the shape
' extends right by b and down by h. The type argument chooses which side the vertical web sits on
' and which way the section opens. All entities go through one reused DXFData, so each is built
' from a cleared record.
Imports System.Windows.Forms
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the section with its outer box spanning x..x+b and y-h..y. Horizontal plates are tw
    ''' thick, measured in Y, and the web is tf thick, measured in X. Type 2 puts the web on the
    ''' left edge, type 1 on the right edge, and r is the inner fillet radius. Any other type value
    ''' draws only the outer top and bottom lines and the two plate hatches. For example, with x=0,
    ''' y=0, b=50, h=100, tw=8, tf=6, r=5 and type 1, the web occupies x 44..50.
    ''' </summary>
    Private Sub U(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double, ByVal type As Integer)
        Dim vData As New DXF.DXFData

        ' Every entity up to EndBlock lands in this unnamed block, so the section can be handled
        ' as one unit in the drawing.
        vDXF.BeginBlock("")

        ' Clear runs before every entity so that no point, angle, radius or hatch list from the
        ' previous entity carries over into the next one.
        vData.Clear()
        vData.color = 2
        ' The expressions are written relative to the centre line x+b/2 and reduce to x and x+b,
        ' so this is the full-width outer top edge.
        vData.point.X = CSng(x + b / 2.0 - b / 2.0)
        vData.point.Y = CSng(y)
        vData.point1.X = CSng(x + b / 2.0 + b / 2.0)
        vData.point1.Y = CSng(y)
        vDXF.AddLine(vData)

        vData.Clear()
        vData.color = 2
        vData.point.X = CSng(x + b / 2.0 - b / 2.0)
        vData.point.Y = CSng(y - h)
        vData.point1.X = CSng(x + b / 2.0 + b / 2.0)
        vData.point1.Y = CSng(y - h)
        vDXF.AddLine(vData)

        ' Both orientations draw the same two outer vertical edges at x and x+b, spanning y down
        ' to y-h. Only the order in which they are drawn differs.
        If type = 2 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - b / 2.0)
            vData.point.Y = CSng(y - h / 2.0 + h / 2.0)
            vData.point1.X = CSng(x + b / 2.0 - b / 2.0)
            vData.point1.Y = CSng(y - h / 2.0 - h / 2.0)
            vDXF.AddLine(vData)

            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 + b / 2.0)
            vData.point.Y = CSng(y - h / 2.0 + h / 2.0)
            vData.point1.X = CSng(x + b / 2.0 + b / 2.0)
            vData.point1.Y = CSng(y - h / 2.0 - h / 2.0)
            vDXF.AddLine(vData)
        End If

        If type = 1 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 + b / 2.0)
            vData.point.Y = CSng(y - h / 2.0 + h / 2.0)
            vData.point1.X = CSng(x + b / 2.0 + b / 2.0)
            vData.point1.Y = CSng(y - h / 2.0 - h / 2.0)
            vDXF.AddLine(vData)

            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - b / 2.0)
            vData.point.Y = CSng(y - h / 2.0 + h / 2.0)
            vData.point1.X = CSng(x + b / 2.0 - b / 2.0)
            vData.point1.Y = CSng(y - h / 2.0 - h / 2.0)
            vDXF.AddLine(vData)
        End If

        ' The inner face of the top plate at y-tw stops short of the web by tf+r, leaving room for
        ' the fillet arc. In the example this face runs from 0 to 50-6-5 = 39.
        If type = 1 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - b / 2.0)
            vData.point.Y = CSng(y - tw)
            vData.point1.X = CSng(x + b / 2.0 + (b - 2 * tf - 2 * r) / 2.0)
            vData.point1.Y = CSng(y - tw)
            vDXF.AddLine(vData)
        End If
        ' Mirror image for a left-hand web: the inner face starts at x+tf+r and runs to the outer
        ' right edge.
        If type = 2 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - (b - 2 * tf - 2 * r) / 2.0)
            vData.point.Y = CSng(y - tw)
            vData.point1.X = CSng(x + b / 2.0 + b / 2.0)
            vData.point1.Y = CSng(y - tw)
            vDXF.AddLine(vData)
        End If

        ' The bottom plate's inner face sits at y-h+tw and uses the same horizontal limits as the
        ' top one.
        If type = 1 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - b / 2.0)
            vData.point.Y = CSng(y - h + tw)
            vData.point1.X = CSng(x + b / 2.0 + (b - 2 * tf - 2 * r) / 2.0)
            vData.point1.Y = CSng(y - h + tw)
            vDXF.AddLine(vData)
        End If
        If type = 2 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - (b - 2 * tf - 2 * r) / 2.0)
            vData.point.Y = CSng(y - h + tw)
            vData.point1.X = CSng(x + b / 2.0 + b / 2.0)
            vData.point1.Y = CSng(y - h + tw)
            vDXF.AddLine(vData)
        End If


        ' The inner web face lies at x+tf and spans vertically between the two fillets, from
        ' y-tw-r down to y-h+tw+r. In the example with a right-hand web this face would run from
        ' -13 to -87 at x=44.
        If type = 2 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - b / 2.0 + tf)
            vData.point.Y = CSng(y - h / 2.0 + (h - 2 * tw - 2 * r) / 2.0)
            vData.point1.X = CSng(x + b / 2.0 - b / 2.0 + tf)
            vData.point1.Y = CSng(y - h / 2.0 - (h - 2 * tw - 2 * r) / 2.0)
            vDXF.AddLine(vData)
        End If

        If type = 1 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 + b / 2.0 - tf)
            vData.point.Y = CSng(y - h / 2.0 + (h - 2 * tw - 2 * r) / 2.0)
            vData.point1.X = CSng(x + b / 2.0 + b / 2.0 - tf)
            vData.point1.Y = CSng(y - h / 2.0 - (h - 2 * tw - 2 * r) / 2.0)
            vDXF.AddLine(vData)
        End If

        ' The fillet centre is offset by r from both inner faces, at (x+tf+r, y-tw-r). The 90 to
        ' 180 degree arc therefore meets the top plate face and the web face tangentially.
        If type = 2 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - (b - 2 * tf) / 2.0 + r)
            vData.point.Y = CSng(y - tw - r)
            vData.startAngle = 90
            vData.endAngle = 180
            vData.radius = CSng(r)
            vDXF.AddArc(vData)
        End If

        ' For a right-hand web the centre is at (x+b-tf-r, y-tw-r). In the example that gives (39,
        ' -13), and the 0 to 90 degree quadrant joins the top plate face to the web face.
        If type = 1 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 + (b - 2 * tf) / 2.0 - r)
            vData.point.Y = CSng(y - tw - r)
            vData.startAngle = 0
            vData.endAngle = 90
            vData.radius = CSng(r)
            vDXF.AddArc(vData)
        End If

        If type = 2 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 - (b - 2 * tf) / 2.0 + r)
            vData.point.Y = CSng(y - h + tw + r)
            vData.startAngle = 180
            vData.endAngle = 270
            vData.radius = CSng(r)
            vDXF.AddArc(vData)
        End If

        ' The arc runs from 270 degrees round to 0, which is the lower-right quadrant. In the
        ' example its centre (39, -87) is r above the bottom plate face at -92 and r left of the
        ' web face at 44.
        If type = 1 Then
            vData.Clear()
            vData.color = 2
            vData.point.X = CSng(x + b / 2.0 + (b - 2 * tf) / 2.0 - r)
            vData.point.Y = CSng(y - h + tw + r)
            vData.startAngle = 270
            vData.endAngle = 0
            vData.radius = CSng(r)
            vDXF.AddArc(vData)
        End If


        ' add covers
        Dim vPoint As Object = New DXF.DXFPoint
        ' The web hatch is a four-corner rectangle of width tf over the full height h. It overlaps
        ' the plate hatches at the corners and does not follow the fillets.
        If type = 2 Then
            vData.Clear()
            vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData.count = 1
            vData.points = New ArrayList
            vData.points.Add(New ArrayList)
            vPoint = New DXF.DXFPoint : vPoint.X = x : vPoint.Y = y
            CType(vData.points(0), ArrayList).Add(vPoint) ' add PBD back
            vPoint = New DXF.DXFPoint : vPoint.X = x + tf : vPoint.Y = y
            CType(vData.points(0), ArrayList).Add(vPoint) ' add cut to web

            vPoint = New DXF.DXFPoint : vPoint.X = x + tf : vPoint.Y = y - h
            CType(vData.points(0), ArrayList).Add(vPoint) ' add web cut
            vPoint = New DXF.DXFPoint : vPoint.X = x : vPoint.Y = y - h
            CType(vData.points(0), ArrayList).Add(vPoint) ' add back

            vData.style = 5
            ' fOffset is set on the exporter itself before each hatch call, alongside style 5 on
            ' the data record.
            vDXF.fOffset = 80
            vDXF.AddHatch(vData)
        End If

        ' For a right-hand web the hatch rectangle spans x+b-tf to x+b.
        If type = 1 Then
            vData.Clear()
            vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
            vData.count = 1
            vData.points = New ArrayList
            vData.points.Add(New ArrayList)
            vPoint = New DXF.DXFPoint : vPoint.X = x + b - tf : vPoint.Y = y
            CType(vData.points(0), ArrayList).Add(vPoint) ' add cut to web
            vPoint = New DXF.DXFPoint : vPoint.X = x + b : vPoint.Y = y
            CType(vData.points(0), ArrayList).Add(vPoint) ' add PBD back

            vPoint = New DXF.DXFPoint : vPoint.X = x + b : vPoint.Y = y - h
            CType(vData.points(0), ArrayList).Add(vPoint) ' add back
            vPoint = New DXF.DXFPoint : vPoint.X = x + b - tf : vPoint.Y = y - h
            CType(vData.points(0), ArrayList).Add(vPoint) ' add back
            vData.style = 5
            vDXF.fOffset = 80
            vDXF.AddHatch(vData)
        End If


        ' The bottom plate hatch is a full-width strip from y-h up to y-h+tw, drawn whatever the
        ' type value.
        vData.Clear()
        vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vData.count = 1
        vData.points = New ArrayList
        vData.points.Add(New ArrayList)
        vPoint = New DXF.DXFPoint : vPoint.X = x : vPoint.Y = y + tw - h
        CType(vData.points(0), ArrayList).Add(vPoint) ' add cut to web
        vPoint = New DXF.DXFPoint : vPoint.X = x : vPoint.Y = y - h
        CType(vData.points(0), ArrayList).Add(vPoint) ' add back

        vPoint = New DXF.DXFPoint : vPoint.X = x + b : vPoint.Y = y - h
        CType(vData.points(0), ArrayList).Add(vPoint) ' add PBD back

        vPoint = New DXF.DXFPoint : vPoint.X = x + b : vPoint.Y = y + tw - h
        CType(vData.points(0), ArrayList).Add(vPoint) ' add back
        vData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vData)

        ' The top plate hatch is a full-width strip from y down to y-tw. Together with the web
        ' hatch it fills the U shape apart from the fillet areas.
        vData.Clear()
        vData.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vData.count = 1
        vData.points = New ArrayList
        vData.points.Add(New ArrayList)
        vPoint = New DXF.DXFPoint : vPoint.X = x : vPoint.Y = y
        CType(vData.points(0), ArrayList).Add(vPoint) ' add PBD back
        vPoint = New DXF.DXFPoint : vPoint.X = x : vPoint.Y = y - tw
        CType(vData.points(0), ArrayList).Add(vPoint) ' add back

        vPoint = New DXF.DXFPoint : vPoint.X = x + b : vPoint.Y = y - tw
        CType(vData.points(0), ArrayList).Add(vPoint) ' add back
        vPoint = New DXF.DXFPoint : vPoint.X = x + b : vPoint.Y = y
        CType(vData.points(0), ArrayList).Add(vPoint) ' add back
        vData.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vData)

        ' EndBlock closes the block opened at the start, and must run after the last hatch so that
        ' all entities belong to the block.
        vDXF.EndBlock()
    End Sub
End Class
