' Draws steel cross-section sketches into a DXF export: L builds an angle section from outline
' lines, inner fillet arcs and hatched leg strips, and O draws a pipe section as two concentric
' circles. Each method opens an unnamed block with BeginBlock(""), adds all its entities, and
' closes it with EndBlock before returning, so one call yields one block. A single DXFData object
' is reused for every entity and cleared first each time, so fields left by a previous line, arc
' or hatch never carry into the next.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Detailing "

#Region " Sketches "
    ''' <summary>
    ''' Draws an angle inside the box x to x + b across and y - h to y down, so (x, y) is the
    ''' top-left corner. Type 1 puts the vertical leg on the right edge x + b and type 2 puts it on
    ''' the left edge x. Pos "up" puts the horizontal leg along the top y and "dn" along the bottom
    ''' y - h. tf is the vertical leg's thickness measured across, tw the horizontal leg's thickness
    ''' measured down, and r the inner fillet radius. Other values run only the blocks whose test
    ''' they pass, e.g. type 3 with "up" gives just the top edge and top hatch.
    ''' </summary>
    Private Sub L(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double, ByVal type As Integer, ByVal pos As String, ByVal stat As Boolean)
        ' Shared by every entity below; each block calls Clear() before setting color and
        ' geometry.
        Dim dxfData As New DXF.DXFData

        vDXF.BeginBlock("")

        ' Outer face of the horizontal leg across the full width; x + b / 2 - b / 2 and x + b / 2
        ' + b / 2 reduce to x and x + b.
        If pos = "up" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - b / 2
            dxfData.point.Y = y
            dxfData.point1.X = x + b / 2 + b / 2
            dxfData.point1.Y = y
            vDXF.AddLine(dxfData)
        End If
        If pos = "dn" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - b / 2
            dxfData.point.Y = y - h
            dxfData.point1.X = x + b / 2 + b / 2
            dxfData.point1.Y = y - h
            vDXF.AddLine(dxfData)
        End If

        ' Tip of the vertical leg at the end away from the horizontal leg, drawn as a short edge
        ' of length tw; with b = 80 and tw = 8 it runs from x + 72 to x + 80.
        If pos = "up" And type = 1 Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 + b / 2 - tw
            dxfData.point.Y = y - h
            dxfData.point1.X = x + b / 2 + b / 2
            dxfData.point1.Y = y - h
            vDXF.AddLine(dxfData)
        End If

        If pos = "dn" And type = 1 Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 + b / 2 - tw
            dxfData.point.Y = y
            dxfData.point1.X = x + b / 2 + b / 2
            dxfData.point1.Y = y
            vDXF.AddLine(dxfData)
        End If
        ' Mirror of the tip edge for a left-hand vertical leg, running from x + tw back to x.
        If pos = "up" And type = 2 Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + tw
            dxfData.point.Y = y - h
            dxfData.point1.X = x
            dxfData.point1.Y = y - h
            vDXF.AddLine(dxfData)
        End If
        If pos = "dn" And type = 2 Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + tw
            dxfData.point.Y = y
            dxfData.point1.X = x
            dxfData.point1.Y = y
            vDXF.AddLine(dxfData)
        End If
        ' Outer face of the left-hand vertical leg, full height h from y down to y - h.
        If type = 2 Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - b / 2
            dxfData.point.Y = y - h / 2 + h / 2
            dxfData.point1.X = x + b / 2 - b / 2
            dxfData.point1.Y = y - h / 2 - h / 2
            vDXF.AddLine(dxfData)
            ' When stat is True the edge opposite the vertical leg is drawn full height. Otherwise
            ' only a stub of length tf is drawn down from the top edge y, or, when pos is "dn", a
            ' stub of length tw up from the bottom edge y - h.
            If stat = True Then
                dxfData.Clear()
                dxfData.color = 2
                dxfData.point.X = x + b / 2 + b / 2
                dxfData.point.Y = y - h / 2 + h / 2
                dxfData.point1.X = x + b / 2 + b / 2
                dxfData.point1.Y = y - h / 2 - h / 2
                vDXF.AddLine(dxfData)
            Else
                dxfData.Clear()
                dxfData.color = 2
                dxfData.point.X = x + b / 2 + b / 2
                dxfData.point.Y = y - h / 2 + h / 2 - tf
                dxfData.point1.X = x + b / 2 + b / 2
                dxfData.point1.Y = y - h / 2 + h / 2
                If pos = "dn" Then
                    dxfData.point.Y = y - h + tw
                    dxfData.point1.Y = y - h
                End If
                vDXF.AddLine(dxfData)
            End If
        End If

        ' Outer face of the right-hand vertical leg at x + b; stat then decides whether the left
        ' edge at x is full height or only a stub, the same way as for type 2.
        If type = 1 Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 + b / 2
            dxfData.point.Y = y - h / 2 + h / 2
            dxfData.point1.X = x + b / 2 + b / 2
            dxfData.point1.Y = y - h / 2 - h / 2
            vDXF.AddLine(dxfData)
            If stat = True Then
                dxfData.Clear()
                dxfData.color = 2
                dxfData.point.X = x + b / 2 - b / 2
                dxfData.point.Y = y - h / 2 + h / 2
                dxfData.point1.X = x + b / 2 - b / 2
                dxfData.point1.Y = y - h / 2 - h / 2
                vDXF.AddLine(dxfData)
            Else
                dxfData.Clear()
                dxfData.color = 2
                dxfData.point.X = x + b / 2 - b / 2
                dxfData.point.Y = y - h / 2 + h / 2 - tf
                dxfData.point1.X = x + b / 2 - b / 2
                dxfData.point1.Y = y - h / 2 + h / 2
                If pos = "dn" Then
                    dxfData.point.Y = y - h + tw
                    dxfData.point1.Y = y - h
                End If
                vDXF.AddLine(dxfData)
            End If
        End If

        ' Inner face of the horizontal leg at depth tw, stopping where the fillet begins at x + b
        ' - tf - r. With b = 80, tf = 8, r = 10 the end is x + 40 + (80 - 16 - 20) / 2 = x + 62.
        If type = 1 And pos = "up" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - b / 2
            dxfData.point.Y = y - tw
            dxfData.point1.X = x + b / 2 + (b - 2 * tf - 2 * r) / 2
            dxfData.point1.Y = y - tw
            vDXF.AddLine(dxfData)
        End If

        ' Mirror for a left-hand vertical leg: the inner face starts after the fillet at x + tf +
        ' r and runs to x + b.
        If type = 2 And pos = "up" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - (b - 2 * tf - 2 * r) / 2
            dxfData.point.Y = y - tw
            dxfData.point1.X = x + b / 2 + b / 2
            dxfData.point1.Y = y - tw
            vDXF.AddLine(dxfData)
        End If

        ' Same inner face for a bottom leg, placed tw above the bottom edge at y - h + tw.
        If type = 1 And pos = "dn" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - b / 2
            dxfData.point.Y = y - h + tw
            dxfData.point1.X = x + b / 2 + (b - 2 * tf - 2 * r) / 2
            dxfData.point1.Y = y - h + tw
            vDXF.AddLine(dxfData)
        End If

        If type = 2 And pos = "dn" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - (b - 2 * tf - 2 * r) / 2
            dxfData.point.Y = y - h + tw
            dxfData.point1.X = x + b / 2 + b / 2
            dxfData.point1.Y = y - h + tw
            vDXF.AddLine(dxfData)
        End If

        ' Inner face of the left vertical leg at x + tf, from the fillet end down to the bottom.
        ' With h = 100, tw = 8, r = 10 the start is y - 50 + (100 - 16 - 20) / 2 = y - 18, i.e. y
        ' - tw - r.
        If type = 2 And pos = "up" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - b / 2 + tf
            dxfData.point.Y = y - h / 2 + (h - 2 * tw - 2 * r) / 2
            dxfData.point1.X = x + b / 2 - b / 2 + tf
            dxfData.point1.Y = y - h / 2 - h / 2
            vDXF.AddLine(dxfData)
        End If

        ' Same inner face for the right-hand leg, at x + b - tf.
        If type = 1 And pos = "up" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 + b / 2 - tf
            dxfData.point.Y = y - h / 2 + (h - 2 * tw - 2 * r) / 2
            dxfData.point1.X = x + b / 2 + b / 2 - tf
            dxfData.point1.Y = y - h / 2 - h / 2
            vDXF.AddLine(dxfData)
        End If

        ' With the horizontal leg at the bottom, the vertical inner face starts at the top y and
        ' stops at y - h + tw + r, where the bottom fillet begins.
        If type = 2 And pos = "dn" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - b / 2 + tf
            dxfData.point.Y = y - h / 2 + h / 2
            dxfData.point1.X = x + b / 2 - b / 2 + tf
            dxfData.point1.Y = y - h / 2 - (h - 2 * tw - 2 * r) / 2
            vDXF.AddLine(dxfData)
        End If

        If type = 1 And pos = "dn" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 + b / 2 - tf
            dxfData.point.Y = y - h / 2 + h / 2
            dxfData.point1.X = x + b / 2 + b / 2 - tf
            dxfData.point1.Y = y - h / 2 - (h - 2 * tw - 2 * r) / 2
            vDXF.AddLine(dxfData)
        End If


        ' Fillet arcs sit with their center r away from both inner faces, so a quarter arc meets
        ' the ends of the two inner lines. DXF angles are in degrees, counterclockwise; here 90 to
        ' 180 runs from (x + tf + r, y - tw) to (x + tf, y - tw - r). With tf = 8 and r = 10 the
        ' center is x + 18.
        If type = 2 And pos = "up" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - (b - 2 * tf) / 2 + r
            dxfData.point.Y = y - tw - r
            dxfData.startAngle = 90
            dxfData.endAngle = 180
            dxfData.radius = r
            vDXF.AddArc(dxfData)
        End If

        ' Right-hand leg with top flange: center at x + b - tf - r, and 0 to 90 joins the vertical
        ' inner face to the horizontal one.
        If type = 1 And pos = "up" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 + (b - 2 * tf) / 2 - r
            dxfData.point.Y = y - tw - r
            dxfData.startAngle = 0
            dxfData.endAngle = 90
            dxfData.radius = r
            vDXF.AddArc(dxfData)
        End If

        ' Bottom flange, left leg: center r above the inner face at y - h + tw, and 180 to 270
        ' covers the lower-left quarter.
        If type = 2 And pos = "dn" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 - (b - 2 * tf) / 2 + r
            dxfData.point.Y = y - h + tw + r
            dxfData.startAngle = 180
            dxfData.endAngle = 270
            dxfData.radius = r
            vDXF.AddArc(dxfData)
        End If

        ' 270 to 0 passes through 360 counterclockwise, covering the lower-right quarter from the
        ' bottom point to the point on x + b - tf.
        If type = 1 And pos = "dn" Then
            dxfData.Clear()
            dxfData.color = 2
            dxfData.point.X = x + b / 2 + (b - 2 * tf) / 2 - r
            dxfData.point.Y = y - h + tw + r
            dxfData.startAngle = 270
            dxfData.endAngle = 0
            dxfData.radius = r
            vDXF.AddArc(dxfData)
        End If

        ' Declared As Object so X and Y below are set through late binding, which Option Strict
        ' Off allows.
        Dim dxfpoint As Object = New DXF.DXFPoint

        ' Hatch for the left vertical leg: a plain rectangle x to x + tf over the full height, one
        ' loop of four corners in points(0) with count = 1. It ignores the fillet and overlaps the
        ' horizontal leg's hatch at the corner.
        If type = 2 Then

            dxfData.Clear()
            dxfData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            dxfData.count = 1
            dxfData.points = New ArrayList
            dxfData.points.Add(New ArrayList)
            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x
            dxfpoint.Y = y
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + tf
            dxfpoint.Y = y
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + tf
            dxfpoint.Y = y - h
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x
            dxfpoint.Y = y - h
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)
            ' style and fOffset are set just before every AddHatch in this method, with the same
            ' values each time.
            dxfData.style = 5
            vDXF.fOffset = 80
            vDXF.AddHatch(dxfData)

        End If

        ' Hatch for the right vertical leg, the strip x + b - tf to x + b over the full height.
        If type = 1 Then
            dxfData.Clear()
            dxfData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            dxfData.count = 1
            dxfData.points = New ArrayList
            dxfData.points.Add(New ArrayList)
            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + b - tf
            dxfpoint.Y = y
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + b
            dxfpoint.Y = y
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + b
            dxfpoint.Y = y - h
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + b - tf
            dxfpoint.Y = y - h
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)
            dxfData.style = 5
            vDXF.fOffset = 80
            vDXF.AddHatch(dxfData)
        End If

        ' Hatch for a bottom horizontal leg, the full-width strip from y - h up to y - h + tw.
        If pos = "dn" Then
            dxfData.Clear()
            dxfData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            dxfData.count = 1
            dxfData.points = New ArrayList
            dxfData.points.Add(New ArrayList)
            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x
            dxfpoint.Y = y + tw - h
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x
            dxfpoint.Y = y - h
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + b
            dxfpoint.Y = y - h
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + b
            dxfpoint.Y = y + tw - h
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfData.style = 5
            vDXF.fOffset = 80
            vDXF.AddHatch(dxfData)
        End If

        ' Hatch for a top horizontal leg, the full-width strip from y down to y - tw.
        If pos = "up" Then
            dxfData.Clear()
            dxfData.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            dxfData.count = 1
            dxfData.points = New ArrayList
            dxfData.points.Add(New ArrayList)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x
            dxfpoint.Y = y
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x
            dxfpoint.Y = y - tw
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + b
            dxfpoint.Y = y - tw
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)

            dxfpoint = New DXF.DXFPoint
            dxfpoint.X = x + b
            dxfpoint.Y = y
            CType(dxfData.points(0), ArrayList).Add(dxfpoint)
            dxfData.style = 5
            vDXF.fOffset = 80
            vDXF.AddHatch(dxfData)
        End If

        ' Closes the block opened at the start, so every entity drawn above belongs to it.
        vDXF.EndBlock()
    End Sub
    ''' <summary>
    ''' Draws a pipe section centered on (x, y) with outer diameter h and wall thickness t, as two
    ''' full-circle arcs in one unnamed block and no hatch. With h = 60 and t = 5 the radii are 30
    ''' and 25.
    ''' </summary>
    Private Sub O(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal t As Double, ByVal x As Double, ByVal y As Double)
        Dim dxfData As New DXF.DXFData

        vDXF.BeginBlock("")

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = x
        dxfData.point.Y = y
        ' A 0 to 360 arc gives a closed circle.
        dxfData.startAngle = 0
        dxfData.endAngle = 360
        dxfData.radius = h / 2
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.color = 2
        dxfData.point.X = x
        dxfData.point.Y = y
        dxfData.startAngle = 0
        dxfData.endAngle = 360
        ' Inner radius is the outer radius less the wall; t = h / 2 gives zero.
        dxfData.radius = h / 2 - t
        vDXF.AddArc(dxfData)
        Dim dxfpoint As Object = New DXF.DXFPoint

        vDXF.EndBlock()


    End Sub
#End Region

#End Region


End Class
