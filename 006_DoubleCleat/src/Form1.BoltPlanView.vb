' Draws a bolt in plan view into the DXF export as two circles around one centre, plus a hexagonal
' nut outline on the same point.
Imports System
Imports System.io
Imports uilibrary
Imports EvlaVo
Imports DXF
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' d_bolt and dw_bolt are diameters and are halved into circle radii, while dn_bolt is the
    ''' nut's width across flats, so the top and bottom flats lie at y ± dn_bolt/2.
    ''' </summary>
    Private Sub Bolt1(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal x As Double, ByVal y As Double)
        '--- Bolt 1 ---
        Dim bolt_1 As New DXF.DXFData
        bolt_1.Clear()
        bolt_1.color = 1
        bolt_1.point.X = x
        bolt_1.point.Y = y
        bolt_1.radius = d_bolt / 2
        vDXF.AddCircle(bolt_1)

        ' The record is cleared again before the second circle, which shares the centre but takes
        ' the dw_bolt radius.
        bolt_1.Clear()
        bolt_1.color = 1
        bolt_1.point.X = x
        bolt_1.point.Y = y
        bolt_1.radius = dw_bolt / 2
        vDXF.AddCircle(bolt_1)

        ' The six edges run counter-clockwise starting with the bottom flat; with dn_bolt = 10 the
        ' corners fall at x ± 2.887, y ± 5 and at x ± 5.774, y = 0.
        bolt_1.color = 1
        bolt_1.point.X = x - dn_bolt / 2 / Sqrt(3)
        bolt_1.point.Y = y - dn_bolt / 2
        bolt_1.point1.X = x + dn_bolt / 2 / Sqrt(3)
        bolt_1.point1.Y = y - dn_bolt / 2
        vDXF.AddLine(bolt_1)

        bolt_1.color = 1
        bolt_1.point.X = x + dn_bolt / 2 / Sqrt(3)
        bolt_1.point.Y = y - dn_bolt / 2
        bolt_1.point1.X = x + 2 * (dn_bolt / 2) / Sqrt(3)
        bolt_1.point1.Y = y
        vDXF.AddLine(bolt_1)

        bolt_1.color = 1
        bolt_1.point.X = x + 2 * (dn_bolt / 2) / Sqrt(3)
        bolt_1.point.Y = y
        bolt_1.point1.X = x + dn_bolt / 2 / Sqrt(3)
        bolt_1.point1.Y = y + dn_bolt / 2
        vDXF.AddLine(bolt_1)

        bolt_1.color = 1
        bolt_1.point.X = x + dn_bolt / 2 / Sqrt(3)
        bolt_1.point.Y = y + dn_bolt / 2
        bolt_1.point1.X = x - dn_bolt / 2 / Sqrt(3)
        bolt_1.point1.Y = y + dn_bolt / 2
        vDXF.AddLine(bolt_1)

        bolt_1.color = 1
        bolt_1.point.X = x - dn_bolt / 2 / Sqrt(3)
        bolt_1.point.Y = y + dn_bolt / 2
        bolt_1.point1.X = x - 2 * (dn_bolt / 2) / Sqrt(3)
        bolt_1.point1.Y = y
        vDXF.AddLine(bolt_1)

        ' This closing edge ends at the first corner of the bottom flat, which closes the hexagon.
        bolt_1.color = 1
        bolt_1.point.X = x - 2 * (dn_bolt / 2) / Sqrt(3)
        bolt_1.point.Y = y
        bolt_1.point1.X = x - dn_bolt / 2 / Sqrt(3)
        bolt_1.point1.Y = y - dn_bolt / 2
        vDXF.AddLine(bolt_1)

    End Sub
End Class
