' Adds a bolt stack to a DXF export as three rectangles drawn downward from a top point: washer,
' then nut, then a shank stub.
Imports LicenseValidator.Validator
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports EvlaVo
Imports System.Drawing.Printing
Imports UILibrary
Imports Microsoft.Win32


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Form Methods"


#Region "DXF Export"

    ''' <summary>
    ''' One DXFData is cleared and reused for each rectangle; y is the washer's top face, and each
    ''' lower edge is measured down from it.
    ''' </summary>
    Private Sub Bolt5(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        'rodela cima esquerda
        Dim recta As New DXF.DXFData
        recta.Clear()
        recta.color = 74
        ' The washer is d_bolt+17 wide, so a d_bolt of 20 spans x-18.5 to x+18.5.
        recta.point.X = x - (d_bolt + 17) / 2
        recta.point.Y = y
        recta.point1.X = x + (d_bolt + 17) / 2
        recta.point1.Y = y - t_rodela
        vDXF.AddRectangle(recta)

        'nut cima esquerda
        recta.Clear()
        recta.color = 74
        recta.point.X = x - (d_bolt + 8) / 2
        recta.point.Y = y - t_rodela
        recta.point1.X = x + (d_bolt + 8) / 2
        recta.point1.Y = y - t_rodela - t_nut
        vDXF.AddRectangle(recta)

        'parafuso cima esquerda
        recta.Clear()
        recta.color = 74
        recta.point.X = x - (d_bolt) / 2
        recta.point.Y = y - t_rodela - t_nut
        recta.point1.X = x + (d_bolt) / 2
        ' The shank stub always extends a fixed 30 units below the nut's underside.
        recta.point1.Y = y - t_rodela - t_nut - 30
        vDXF.AddRectangle(recta)

    End Sub

#End Region




#End Region


End Class
