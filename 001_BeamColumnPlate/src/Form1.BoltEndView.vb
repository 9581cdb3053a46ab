' Draws the end view of one bolt into a DXF export: the shank and the washer as circles centred on
' (x, y), and the nut as a regular hexagon made of six line segments. One DXFData record is reused
' for every entity, so each one's coordinates are set before its Add call.
Imports EvlaVo
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security
Imports BeamColumnPlate.CreateBeamColumnPlate
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Bolt1(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal x As Double, ByVal y As Double)
        Dim vLine As New DXF.DXFData
        vLine.Clear()
        vLine.color = 1
        vLine.point.X = x
        vLine.point.Y = y
        ' The circle diameters are halved into radii, so d_bolt and dw_bolt are full diameters.
        vLine.radius = d_bolt / 2
        vDXF.AddCircle(vLine)
        vLine.Clear()
        vLine.color = 1
        vLine.point.X = x
        vLine.point.Y = y
        vLine.radius = dw_bolt / 2
        vDXF.AddCircle(vLine)

        vLine.color = 1
        ' dn_bolt is the hexagon's width across flats, with the flats at the top and bottom. Each
        ' flat's half-length is (dn/2)/√3; for dn = 24 it runs from x−6.93 to x+6.93 at y−12.
        vLine.point.X = x - (dn_bolt / 2 / Math.Sqrt(3))
        vLine.point.Y = y - (dn_bolt / 2)
        vLine.point1.X = x + (dn_bolt / 2 / Math.Sqrt(3))
        vLine.point1.Y = y - (dn_bolt / 2)
        vDXF.AddLine(vLine)

        vLine.color = 1
        vLine.point.X = x + (dn_bolt / 2 / Math.Sqrt(3))
        vLine.point.Y = y - (dn_bolt / 2)
        ' The side corners lie at a distance of dn/√3 from the centre, which is 13.86 for dn = 24.
        ' That is twice the flat's half-length, which keeps all six edges equal.
        vLine.point1.X = x + (2 * (dn_bolt / 2) / Math.Sqrt(3))
        vLine.point1.Y = y
        vDXF.AddLine(vLine)

        vLine.color = 1
        vLine.point.X = x + (2 * (dn_bolt / 2) / Math.Sqrt(3))
        vLine.point.Y = y
        vLine.point1.X = x + (dn_bolt / 2 / Math.Sqrt(3))
        vLine.point1.Y = y + (dn_bolt / 2)
        vDXF.AddLine(vLine)

        vLine.color = 1
        vLine.point.X = x + (dn_bolt / 2 / Math.Sqrt(3))
        vLine.point.Y = y + (dn_bolt / 2)
        vLine.point1.X = x - (dn_bolt / 2 / Math.Sqrt(3))
        vLine.point1.Y = y + (dn_bolt / 2)
        vDXF.AddLine(vLine)

        vLine.color = 1
        vLine.point.X = x - (dn_bolt / 2 / Math.Sqrt(3))
        vLine.point.Y = y + (dn_bolt / 2)
        vLine.point1.X = x - (2 * (dn_bolt / 2) / Math.Sqrt(3))
        vLine.point1.Y = y
        vDXF.AddLine(vLine)

        vLine.color = 1
        vLine.point.X = x - (2 * (dn_bolt / 2) / Math.Sqrt(3))
        vLine.point.Y = y
        vLine.point1.X = x - (dn_bolt / 2 / Math.Sqrt(3))
        vLine.point1.Y = y - (dn_bolt / 2)
        vDXF.AddLine(vLine)
    End Sub

End Class
