' Adds a bolt plan symbol to a DXF drawing: two concentric circles and a hexagon around a centre
' point, all appended as color 1 entities to the DXFExport passed in.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports Tao.OpenGl.Gl
Imports Tao.OpenGl.Glu
Imports Tao.OpenGl.Glut
Imports Tao.OpenGl.Glaux
Imports Tao.Platform.Windows.Wgl
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Functions for DXF"

    ''' <summary>
    ''' Draws the bolt symbol centred at (x, y) by reusing one DXFData record for every entity,
    ''' refilling its points before each AddCircle or AddLine call.
    ''' </summary>
    Private Sub Bolt1(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, _
           ByVal dw_bolt As Double, ByVal dn_bolt As Double, _
           ByVal x As Double, ByVal y As Double)

        Dim L As New DXF.DXFData
        L.Clear()
        L.color = 1
        L.point.X = x
        L.point.Y = y
        ' Diameters are halved to radii, so d_bolt = 20 gives a circle of radius 10.
        L.radius = d_bolt / 2
        vDXF.AddCircle(L)

        L.Clear()
        L.color = 1
        L.point.X = x
        L.point.Y = y
        L.radius = dw_bolt / 2
        vDXF.AddCircle(L)

        ' The hexagon has flats dn_bolt apart. With h = dn_bolt / 2, the flat ends sit at x ± h/√3
        ' and the corners at x ± 2h/√3. For dn_bolt = 24 that gives ±6.93 and ±13.86.
        L.color = 1
        L.point.X = x - (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point.Y = y - (dn_bolt / 2)
        L.point1.X = x + (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point1.Y = y - (dn_bolt / 2)
        vDXF.AddLine(L)

        L.color = 1
        L.point.X = x + (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point.Y = y - (dn_bolt / 2)
        L.point1.X = x + 2 * (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point1.Y = y
        vDXF.AddLine(L)

        L.color = 1
        L.point.X = x + 2 * (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point.Y = y
        L.point1.X = x + (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point1.Y = y + (dn_bolt / 2)
        vDXF.AddLine(L)

        L.color = 1
        L.point.X = x + (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point.Y = y + (dn_bolt / 2)
        L.point1.X = x - (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point1.Y = y + (dn_bolt / 2)
        vDXF.AddLine(L)

        L.color = 1
        L.point.X = x - (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point.Y = y + (dn_bolt / 2)
        L.point1.X = x - 2 * (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point1.Y = y
        vDXF.AddLine(L)

        ' The sixth edge returns to the first vertex, so the six lines form a closed outline.
        L.color = 1
        L.point.X = x - 2 * (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point.Y = y
        L.point1.X = x - (dn_bolt / 2) / System.Math.Sqrt(3)
        L.point1.Y = y - (dn_bolt / 2)
        vDXF.AddLine(L)
    End Sub


#End Region

End Class
