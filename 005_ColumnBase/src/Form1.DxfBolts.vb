' Draws anchor-bolt symbols into a DXF export, with all three routines following the same pattern:
' fill a DXFData record with colour and points, then hand it to the DXFExport passed in. Bolt1
' draws a plan view: the bolt circle, a washer circle and a hexagonal nut, all centred on (x, y).
' Bolt2 and Bolt5 draw the same side view of washer, nut and protruding shank as stacked
' rectangles. Bolt2 stacks them upward from y and Bolt5 stacks them downward, as its mirror image.
' Each routine makes its own DXFData, so the calls can run in any order.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADOX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Xml.XPath
Imports System.Xml.Serialization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Plan view of one bolt centred at (x, y), drawn in colour 1; d_bolt and dw_bolt are
    ''' diameters, and dn_bolt is the width across the nut's flats.
    ''' </summary>
    Private Sub Bolt1(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal dw_bolt As Double, _
        ByVal dn_bolt As Double, ByVal x As Double, ByVal y As Double)

        Dim dxfData As New DXF.DXFData

        ' 画螺栓的圆
        dxfData.Clear()
        ' 设置颜色
        dxfData.color = 1
        dxfData.point.X = x
        dxfData.point.Y = y
        ' Radius is half the diameter given; the second circle does the same with dw_bolt.
        dxfData.radius = d_bolt / 2
        vDXF.AddCircle(dxfData)

        ' 画螺栓六边形外线圆
        dxfData.Clear()
        ' 设置颜色
        dxfData.color = 1
        dxfData.point.X = x
        dxfData.point.Y = y
        dxfData.radius = dw_bolt / 2
        vDXF.AddCircle(dxfData)

        '画螺栓六边形
        '首先画上面4条线
        dxfData.color = 1
        ' Vertices are (x ± dn_bolt/(2√3), y ± dn_bolt/2) and (x ± dn_bolt/√3, y), so opposite
        ' flats are dn_bolt apart. For dn_bolt = 24, the flats lie at y ± 12, their ends at x ±
        ' 6.93, and the side corners at x ± 13.86. The record is not cleared between segments,
        ' because every segment overwrites both point and point1.
        dxfData.point.X = x - dn_bolt / 2 / Math.Sqrt(3)
        dxfData.point.Y = y - dn_bolt / 2
        dxfData.point1.X = x + dn_bolt / 2 / Math.Sqrt(3)
        dxfData.point1.Y = y - dn_bolt / 2
        vDXF.AddLine(dxfData)

        dxfData.color = 1
        dxfData.point.X = x + dn_bolt / 2 / Math.Sqrt(3)
        dxfData.point.Y = y - dn_bolt / 2
        ' 2 * (dn_bolt / 2) / √3 is the corner distance dn_bolt/√3, twice the half-length of a
        ' flat.
        dxfData.point1.X = x + 2 * (dn_bolt / 2) / Math.Sqrt(3)
        dxfData.point1.Y = y
        vDXF.AddLine(dxfData)

        dxfData.color = 1
        dxfData.point.X = x + 2 * (dn_bolt / 2) / Math.Sqrt(3)
        dxfData.point.Y = y
        dxfData.point1.X = x + dn_bolt / 2 / Math.Sqrt(3)
        dxfData.point1.Y = y + dn_bolt / 2
        vDXF.AddLine(dxfData)

        dxfData.color = 1
        dxfData.point.X = x + dn_bolt / 2 / Math.Sqrt(3)
        dxfData.point.Y = y + dn_bolt / 2
        dxfData.point1.X = x - dn_bolt / 2 / Math.Sqrt(3)
        dxfData.point1.Y = y + dn_bolt / 2
        vDXF.AddLine(dxfData)

        '再画下面2条线
        dxfData.color = 1
        dxfData.point.X = x - dn_bolt / 2 / Math.Sqrt(3)
        dxfData.point.Y = y + dn_bolt / 2
        dxfData.point1.X = x - 2 * (dn_bolt / 2) / Math.Sqrt(3)
        dxfData.point1.Y = y
        vDXF.AddLine(dxfData)

        dxfData.color = 1
        dxfData.point.X = x - 2 * (dn_bolt / 2) / Math.Sqrt(3)
        dxfData.point.Y = y
        dxfData.point1.X = x - dn_bolt / 2 / Math.Sqrt(3)
        dxfData.point1.Y = y - dn_bolt / 2
        vDXF.AddLine(dxfData)

    End Sub

    ''' <summary>
    ''' Rectangles are given by two opposite corners, point and point1, and are stacked upward from
    ''' base line y, all in colour 74.
    ''' </summary>
    Private Sub Bolt2(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, _
        ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        Dim dxfData As New DXF.DXFData

        ' 画螺帽以上的部分
        dxfData.Clear()
        dxfData.color = 74
        ' The washer is d_bolt + 17 wide and t_rodela tall; the nut is d_bolt + 8 wide. With
        ' d_bolt = 20, t_rodela = 4 and t_nut = 16, the washer spans y to y+4 at width 37, the nut
        ' spans y+4 to y+20 at width 28, and the shank spans y+20 to y+50.
        dxfData.point.X = x - (d_bolt + 17) / 2
        dxfData.point.Y = y
        dxfData.point1.X = x + (d_bolt + 17) / 2
        dxfData.point1.Y = y + t_rodela
        vDXF.AddRectangle(dxfData)

        ' 画螺帽
        dxfData.Clear()
        dxfData.color = 74
        dxfData.point.X = x - (d_bolt + 8) / 2
        dxfData.point.Y = y + t_rodela
        dxfData.point1.X = x + (d_bolt + 8) / 2
        dxfData.point1.Y = y + t_rodela + t_nut
        vDXF.AddRectangle(dxfData)


        ' 画螺栓，30表示露出的长度
        dxfData.Clear()
        dxfData.color = 74
        dxfData.point.X = x - d_bolt / 2
        dxfData.point.Y = y + t_rodela + t_nut
        dxfData.point1.X = x + d_bolt / 2
        ' The shank always sticks out a fixed 30 units above the nut, whatever the bolt size.
        dxfData.point1.Y = y + t_rodela + t_nut + 30
        vDXF.AddRectangle(dxfData)

    End Sub

    ''' <summary>
    ''' Same parts and sizes as Bolt2, but every Y offset is subtracted, so the stack hangs below y.
    ''' </summary>
    Private Sub Bolt5(ByRef vDXF As DXF.DXFExport, ByVal d_bolt As Double, ByVal t_nut As Double, _
        ByVal t_rodela As Double, ByVal x As Double, ByVal y As Double)
        Dim dxfData As New DXF.DXFData

        ' 画螺帽以上的部分
        dxfData.Clear()
        dxfData.color = 74
        dxfData.point.X = x - (d_bolt + 17) / 2
        dxfData.point.Y = y
        dxfData.point1.X = x + (d_bolt + 17) / 2
        ' The washer runs from y down to y − t_rodela, and the nut starts where it ends.
        dxfData.point1.Y = y - t_rodela
        vDXF.AddRectangle(dxfData)

        ' 画螺帽
        dxfData.Clear()
        dxfData.color = 74
        dxfData.point.X = x - (d_bolt + 8) / 2
        dxfData.point.Y = y - t_rodela
        dxfData.point1.X = x + (d_bolt + 8) / 2
        dxfData.point1.Y = y - t_rodela - t_nut
        vDXF.AddRectangle(dxfData)


        ' 画螺栓，30表示露出的长度
        dxfData.Clear()
        dxfData.color = 74
        dxfData.point.X = x - d_bolt / 2
        dxfData.point.Y = y - t_rodela - t_nut
        dxfData.point1.X = x + d_bolt / 2
        ' The shank again extends a fixed 30 units, here below the nut.
        dxfData.point1.Y = y - t_rodela - t_nut - 30
        vDXF.AddRectangle(dxfData)

    End Sub


End Class
