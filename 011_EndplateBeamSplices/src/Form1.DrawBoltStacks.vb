' Draws side views of bolt assemblies into a DXF export as three stacked rectangles: a rodela, a
' nut and a protruding bolt shank, each centred on x. Bolt2 stacks them upward from y and Bolt5
' mirrors the same stack downward. Each call adds three rectangles to the passed exporter.
Imports System.Math
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "draw bolts"
    ''' <summary>
    ''' Each layer starts where the previous one ends. Widths narrow from d_bolt+17 to d_bolt+8 to
    ''' d_bolt, and the shank always sticks out 30. For d_bolt=20, t_rodela=4, t_nut=16 and y=0, the
    ''' rodela spans x±18.5 over 0..4, the nut spans x±14 over 4..20, and the shank spans x±10 over
    ''' 20..50.
    ''' </summary>
    Private Sub Bolt2(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        'Rodela
        Dim rectangle As DXF.DXFData
        rectangle = New DXF.DXFData
        rectangle.Clear()
        rectangle.color = 74
        rectangle.point.X = x - (d_bolt + 17) / 2
        rectangle.point.Y = y
        rectangle.point1.X = x + (d_bolt + 17) / 2
        rectangle.point1.Y = y + t_rodela
        vDXF.AddRectangle(rectangle)
        'nut
        rectangle.Clear()
        rectangle.color = 74
        rectangle.point.X = x - (d_bolt + 8) / 2
        rectangle.point.Y = y + +t_rodela
        rectangle.point1.X = x + (d_bolt + 8) / 2
        rectangle.point1.Y = y + t_rodela + t_nut
        vDXF.AddRectangle(rectangle)
        'bolt
        rectangle.Clear()
        rectangle.color = 74
        rectangle.point.X = x - d_bolt / 2
        rectangle.point.Y = y + t_rodela + t_nut
        rectangle.point1.X = x + d_bolt / 2
        rectangle.point1.Y = y + t_rodela + t_nut + 30
        vDXF.AddRectangle(rectangle)
    End Sub


    ''' <summary>
    ''' Same three layers and widths as Bolt2, but every Y offset is subtracted, so the stack grows
    ''' below y. With the inputs shown for Bolt2, the shank ends at y-50.
    ''' </summary>
    Private Sub Bolt5(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        'Rodela
        Dim rectangle As DXF.DXFData
        rectangle = New DXF.DXFData
        rectangle.Clear()
        rectangle.color = 74
        rectangle.point.X = x - (d_bolt + 17) / 2
        rectangle.point.Y = y
        rectangle.point1.X = x + (d_bolt + 17) / 2
        rectangle.point1.Y = y - t_rodela
        vDXF.AddRectangle(rectangle)
        'nut
        rectangle.Clear()
        rectangle.color = 74
        rectangle.point.X = x - (d_bolt + 8) / 2
        rectangle.point.Y = y - t_rodela
        rectangle.point1.X = x + (d_bolt + 8) / 2
        rectangle.point1.Y = y - t_rodela - t_nut
        vDXF.AddRectangle(rectangle)
        'bolt
        rectangle.Clear()
        rectangle.color = 74
        rectangle.point.X = x - d_bolt / 2
        ' The shank begins at the nut's far face, so zero thicknesses collapse the rodela and nut
        ' to flat rectangles at y.
        rectangle.point.Y = y - t_rodela - t_nut
        rectangle.point1.X = x + d_bolt / 2
        rectangle.point1.Y = y - t_rodela - t_nut - 30
        vDXF.AddRectangle(rectangle)
    End Sub
#End Region

End Class
