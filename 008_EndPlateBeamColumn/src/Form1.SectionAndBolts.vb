' Draws section and bolt outlines as DXF entities into a DXFExport supplied by the caller. The
' shapes are a flanged section with hatching, a bolt seen end-on with a hexagon, and a stack of
' plate, nut and shank seen side-on, growing either up or down. Each routine makes its own
' DXFData, clears and refills it for each entity, and passes it to the export's Add methods, so
' entities pile up in the order the routines are called. Every shape is placed relative to the
' caller's anchor point, but Column20 takes y before x while the bolt routines take x before y. No
' size is checked, so zero or negative sizes give degenerate geometry.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DXF
Imports System.Math
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centred on (x, y), one flange spans y-h/2 to y-h/2+tf over width b, and a web of thickness
    ''' tw rises from the fillets to y+h/2, where it is left open. Fillets of radius r join web and
    ''' flange. For example, with h=300, b=150, tw=10, tf=15, r=12 at (0,0), the flange spans y
    ''' -150..-135, the fillet centres sit at x=±17, y=-123, and the web lines run at x=±5 up to
    ''' y=150.
    ''' </summary>
    Private Sub Column20(ByRef vDXF As DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, _
    ByVal y As Double, ByVal x As Double)
        With vDXF
            Dim Dxfd As New DXFData
            ' Clear runs before each entity so that no field set for the previous entity carries
            ' over into the next one.
            Dxfd.Clear()
            Dxfd.color = 2

            ' The web lines begin at the fillet tangent height (flange top plus r), not at the
            ' flange, so the arcs below can close the corners.
            Dxfd.point.Y = y + (-h / 2) + tf + r
            Dxfd.point.X = x + (tw / 2)

            Dxfd.point1.Y = y + (h / 2)
            Dxfd.point1.X = x + (tw / 2)
            .AddLine(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 2
            Dxfd.point.Y = y + (-h / 2) + tf + r
            Dxfd.point.X = x + (-tw / 2)

            Dxfd.point1.Y = y + (h / 2)
            Dxfd.point1.X = x + (-tw / 2)
            .AddLine(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 2
            Dxfd.point.Y = y + (-h / 2)
            Dxfd.point.X = x + (b / 2)

            Dxfd.point1.Y = y + (-h / 2)
            Dxfd.point1.X = x + (-b / 2)
            .AddLine(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 2
            Dxfd.point.Y = y + (-h / 2)
            Dxfd.point.X = x + (b / 2)

            Dxfd.point1.Y = y + (-h / 2) + tf
            Dxfd.point1.X = x + (b / 2)
            .AddLine(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 2
            Dxfd.point.Y = y + (-h / 2)
            Dxfd.point.X = x + (-b / 2)

            Dxfd.point1.Y = y + (-h / 2) + tf
            Dxfd.point1.X = x + (-b / 2)
            .AddLine(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 2
            Dxfd.point.Y = y + (-h / 2) + tf
            Dxfd.point.X = x + (b / 2)

            Dxfd.point1.Y = y + (-h / 2) + tf
            Dxfd.point1.X = x + (tw / 2) + r
            .AddLine(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 2
            Dxfd.point.Y = y + (-h / 2) + tf
            ' This expression reduces to x - tw/2 - r, and point1 reduces to x - b/2, mirroring
            ' the right-hand flange top line.
            Dxfd.point.X = x + (b / 2) - (tw / 2) - (b / 2) - r

            Dxfd.point1.Y = y + (-h / 2) + tf
            Dxfd.point1.X = x + (tw / 2) - (tw / 2) - (b / 2)
            .AddLine(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 2

            Dxfd.point.Y = y + (-h / 2) + tf + r
            Dxfd.point.X = x + (tw / 2) + r
            ' The arc is centred on the right fillet, and the angles run counterclockwise. The 180
            ' to 270 sweep is the lower-left quarter, from the web tangent at x+tw/2 down to the
            ' flange top at y-h/2+tf.
            Dxfd.startAngle = 180
            Dxfd.endAngle = 270
            Dxfd.radius = r
            .AddArc(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 2

            Dxfd.point.Y = y + (-h / 2) + tf + r
            Dxfd.point.X = x - (tw / 2) - r
            ' The 270 to 0 sweep is the lower-right quarter about the left fillet centre, joining
            ' the left flange top line to the left web line.
            Dxfd.startAngle = 270
            Dxfd.endAngle = 0
            Dxfd.radius = r
            .AddArc(Dxfd)


            '--------------------- CONCRETO---------------------
            Dim DxfP As Object = New DXFPoint
            ' The hatch boundary is a single loop (count = 1), held as an ArrayList inside points.
            ' Each vertex is a new DXFPoint, so the loop never holds the same object twice.
            Dxfd.Clear()
            Dxfd.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            Dxfd.count = 1
            Dxfd.points = New ArrayList
            Dxfd.points.Add(New ArrayList)
            DxfP = New DXFPoint
            DxfP.Y = y + (-h / 2)
            DxfP.X = x + (-b / 2)
            CType(Dxfd.points(0), ArrayList).Add(DxfP)

            DxfP = New DXFPoint
            DxfP.Y = y + (-h / 2)
            DxfP.X = x + (b / 2)
            CType(Dxfd.points(0), ArrayList).Add(DxfP)

            DxfP = New DXFPoint
            DxfP.Y = y + (-h / 2) + tf
            DxfP.X = x + (b / 2)
            CType(Dxfd.points(0), ArrayList).Add(DxfP)

            DxfP = New DXFPoint
            DxfP.Y = y + (-h / 2) + tf
            DxfP.X = x + (-b / 2)
            CType(Dxfd.points(0), ArrayList).Add(DxfP)
            Dxfd.style = HatchStyle.DiagonalCross
            ' fOffset is set on the export object rather than on Dxfd, and is set again before
            ' each AddHatch.
            .fOffset = 80
            .AddHatch(Dxfd)

            ' The second hatch reuses Dxfd without Clear, replacing only colour, count and points.
            ' Its +r-r terms cancel, so the boundary is x±tw/2 from the flange top to y+h/2, and
            ' the fillet corners stay unhatched.
            Dxfd.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            Dxfd.count = 1
            Dxfd.points = New ArrayList
            Dxfd.points.Add(New ArrayList)

            DxfP = New DXFPoint
            DxfP.Y = y + (h / 2)
            DxfP.X = x + (tw / 2) + r - r
            CType(Dxfd.points(0), ArrayList).Add(DxfP)

            DxfP = New DXFPoint
            DxfP.Y = y + (-h / 2) + tf + r - r
            DxfP.X = x + (tw / 2) + r - r
            CType(Dxfd.points(0), ArrayList).Add(DxfP)


            DxfP = New DXFPoint
            DxfP.Y = y + (-h / 2) + tf + r - r
            DxfP.X = x + (-tw / 2) - r + r
            CType(Dxfd.points(0), ArrayList).Add(DxfP)

            DxfP = New DXFPoint
            DxfP.Y = y + (h / 2)
            DxfP.X = x + (-tw / 2) - r + r
            CType(Dxfd.points(0), ArrayList).Add(DxfP)

            Dxfd.style = HatchStyle.DiagonalCross
            .fOffset = 80
            .AddHatch(Dxfd)
        End With
    End Sub

    ''' <summary>
    ''' Draws, centred on (x, y), a circle of diameter d_bolt, a circle of diameter dw_bolt and a
    ''' regular hexagon whose distance between flats is dn_bolt. The flats are horizontal.
    ''' </summary>
    Private Sub Bolt1(ByRef vDXF As DXFExport, ByVal d_bolt As Double, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal x As Double, ByVal y As Double)
        With vDXF
            Dim Dxfd As New DXFData
            'circulo diametro perno
            Dxfd.Clear()
            Dxfd.color = 1
            Dxfd.point.X = x
            Dxfd.point.Y = y
            Dxfd.radius = d_bolt / 2
            .AddCircle(Dxfd)

            'circulo diametro cabeza
            Dxfd.Clear()
            Dxfd.color = 1
            Dxfd.point.X = x
            Dxfd.point.Y = y
            Dxfd.radius = dw_bolt / 2
            .AddCircle(Dxfd)

            'acceso                                 'lado
            Dxfd.color = 1                               '1
            ' Half a side equals the apothem dn_bolt/2 divided by √3, and the corner distance is
            ' twice that. For dn_bolt=30 the corners sit at x±8.66 on the flats y±15 and at
            ' x±17.32 on y. The six lines below run around the perimeter in order.
            Dxfd.point.X = x - (dn_bolt / 2) / Sqrt(3)
            Dxfd.point.Y = y - dn_bolt / 2
            Dxfd.point1.X = x + (dn_bolt / 2) / Sqrt(3)
            Dxfd.point1.Y = y - dn_bolt / 2
            .AddLine(Dxfd)


            'acceso                                 'lado
            Dxfd.color = 1                               '2
            Dxfd.point.X = x + (dn_bolt / 2) / Sqrt(3)
            Dxfd.point.Y = y - dn_bolt / 2
            Dxfd.point1.X = x + 2 * (dn_bolt / 2) / Sqrt(3)
            Dxfd.point1.Y = y
            .AddLine(Dxfd)

            'acceso                                 'lado
            Dxfd.color = 1                               '3
            Dxfd.point.X = x + 2 * (dn_bolt / 2) / Sqrt(3)
            Dxfd.point.Y = y
            Dxfd.point1.X = x + (dn_bolt / 2) / Sqrt(3)
            Dxfd.point1.Y = y + dn_bolt / 2
            .AddLine(Dxfd)

            'acceso                                 'lado
            Dxfd.color = 1                               '4
            Dxfd.point.X = x + (dn_bolt / 2) / Sqrt(3)
            Dxfd.point.Y = y + dn_bolt / 2
            Dxfd.point1.X = x - (dn_bolt / 2) / Sqrt(3)
            Dxfd.point1.Y = y + dn_bolt / 2
            .AddLine(Dxfd)

            'acceso                                 'lado
            Dxfd.color = 1                               '5
            Dxfd.point.X = x - (dn_bolt / 2) / Sqrt(3)
            Dxfd.point.Y = y + dn_bolt / 2
            Dxfd.point1.X = x - 2 * (dn_bolt / 2) / Sqrt(3)
            Dxfd.point1.Y = y
            .AddLine(Dxfd)

            'acceso                                 'lado
            Dxfd.color = 1                               '6
            Dxfd.point.X = x - 2 * (dn_bolt / 2) / Sqrt(3)
            Dxfd.point.Y = y
            Dxfd.point1.X = x - (dn_bolt / 2) / Sqrt(3)
            Dxfd.point1.Y = y - dn_bolt / 2
            .AddLine(Dxfd)
        End With
    End Sub

    ''' <summary>
    ''' Stacks three rectangles upward from y, centred on x: a t_rodela-thick band d_bolt+17 wide,
    ''' then a t_nut-thick band d_bolt+8 wide, then a shank stub d_bolt wide and 30 long. For
    ''' d_bolt=20 the widths are 37, 28 and 20.
    ''' </summary>
    Private Sub Bolt2(ByRef vDXF As DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        With vDXF
            Dim Dxfd As New DXFData
            Dxfd.Clear()
            Dxfd.color = 74
            ' AddRectangle takes two opposite corners, point and point1, so each band is given as
            ' its lower-left and upper-right corners.
            Dxfd.point.X = x - ((d_bolt + 17) / 2)
            Dxfd.point.Y = y
            Dxfd.point1.X = x + ((d_bolt + 17) / 2)
            Dxfd.point1.Y = y + t_rodela
            .AddRectangle(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 74
            Dxfd.point.X = x - ((d_bolt + 8) / 2)
            Dxfd.point.Y = y + t_rodela
            Dxfd.point1.X = x + ((d_bolt + 8) / 2)
            Dxfd.point1.Y = y + t_rodela + t_nut
            .AddRectangle(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 74
            Dxfd.point.X = x - ((d_bolt) / 2)
            Dxfd.point.Y = y + t_rodela + t_nut
            Dxfd.point1.X = x + ((d_bolt) / 2)
            ' The shank length is a fixed 30 and does not depend on any parameter.
            Dxfd.point1.Y = y + t_rodela + t_nut + 30
            .AddRectangle(Dxfd)


        End With
    End Sub

    ''' <summary>
    ''' Bolt5 mirrors Bolt2 about the line y, stacking the same three bands downward, so each Y
    ''' offset is subtracted instead of added.
    ''' </summary>
    Private Sub Bolt5(ByRef vDXF As DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        With vDXF
            Dim Dxfd As New DXFData
            Dxfd.Clear()
            Dxfd.color = 74
            Dxfd.point.X = x - ((d_bolt + 17) / 2)
            Dxfd.point.Y = y
            Dxfd.point1.X = x + ((d_bolt + 17) / 2)
            Dxfd.point1.Y = y - t_rodela
            .AddRectangle(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 74
            Dxfd.point.X = x - ((d_bolt + 8) / 2)
            Dxfd.point.Y = y - t_rodela
            Dxfd.point1.X = x + ((d_bolt + 8) / 2)
            Dxfd.point1.Y = y - t_rodela - t_nut
            .AddRectangle(Dxfd)

            Dxfd.Clear()
            Dxfd.color = 74
            Dxfd.point.X = x - ((d_bolt) / 2)
            Dxfd.point.Y = y - t_rodela - t_nut
            Dxfd.point1.X = x + ((d_bolt) / 2)
            Dxfd.point1.Y = y - t_rodela - t_nut - 30
            .AddRectangle(Dxfd)

        End With
    End Sub

End Class
