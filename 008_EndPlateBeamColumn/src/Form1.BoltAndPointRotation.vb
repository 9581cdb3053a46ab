' Draws a bolt assembly as DXF rectangles and rotates points a quarter turn about a centre.
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Draw functions AutoCad"

    ''' <summary>
    ''' Draws three rectangles, each centred vertically on y, stepping leftward from x: washer, then
    ''' nut, then a 25-unit shank; for d_bolt 20 their heights are 37, 28 and 20.
    ''' </summary>
    Private Sub Bolt4(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, t_nut As Double, t_rodela As Double, x As Double, y As Double)
        Dim DXFDatos As New DXF.DXFData

        'Rodela
        DXFDatos.Clear()
        DXFDatos.color = 74
        DXFDatos.point.X = x
        DXFDatos.point.Y = y - (d_bolt + 17.0#) / 2
        DXFDatos.point1.X = x - t_rodela
        DXFDatos.point1.Y = y + (d_bolt + 17.0#) / 2
        vDXF.AddRectangle(DXFDatos)
        'tuerca
        DXFDatos.Clear()
        DXFDatos.color = 74
        DXFDatos.point.X = x - t_rodela
        DXFDatos.point.Y = y - (d_bolt + 8.0#) / 2
        DXFDatos.point1.X = x - t_rodela - t_nut
        DXFDatos.point1.Y = y + (d_bolt + 8.0#) / 2
        vDXF.AddRectangle(DXFDatos)
        'vastago
        DXFDatos.Clear()
        DXFDatos.color = 74
        DXFDatos.point.X = x - t_rodela - t_nut
        DXFDatos.point.Y = y - d_bolt / 2
        DXFDatos.point1.X = x - t_rodela - t_nut - 25
        DXFDatos.point1.Y = y + d_bolt / 2
        vDXF.AddRectangle(DXFDatos)
    End Sub


#End Region

#Region "TransformPoint"
    'Cambiar el nulo y valor de coordenada
    Private Function Transform_x(xp As Double, yp As Double, xc As Double, yc As Double) As Double
        ' Paired with Transform_y, this rotates (xp, yp) 90 degrees counterclockwise about (xc,
        ' yc); for centre (0, 0), point (1, 0) maps to (0, 1).
        Return -(yp - yc) + xc
    End Function
    ''' <summary>
    ''' Needs the same arguments as Transform_x so both coordinates come from one rotation.
    ''' </summary>
    Private Function Transform_y(xp As Double, yp As Double, xc As Double, yc As Double) As Double
        Return xp - xc + yc
    End Function
#End Region

End Class
