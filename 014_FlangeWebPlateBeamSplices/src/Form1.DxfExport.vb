Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DXF Export"
    ''' <summary>
    ''' Writes the splice to a .dxf file chosen in SaveDXFFile: a side view (both beams, the web
    ''' and flange cover plates, the web bolts end on and the flange bolts' nuts) and, to its
    ''' right, the section through the beam at the bolts (web plates on both faces, flange plates,
    ''' web bolts from the side), with dimension lines. The splice lies at x = 0 and the beam axis
    ''' at y = 0. With LeftWelds the first (left) side's plates are welded and get no bolts.
    ''' </summary>
    Private Sub Export_to_DXF()
        GroupBox1.Focus()
        If SaveDXFFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            WriteDXF(SaveDXFFile.FileName)
        End If
    End Sub

    Private Sub WriteDXF(ByVal fileName As String)
        Dim vDXF As New DXF.DXFExport
        Dim oLine As New DXF.DXFData
        With Connection.Data
            Dim h As Double = .Beam.h
            Dim tf As Double = .Beam.tf
            Dim L As Double = Max(2 * h, Max(.aplate_flange, .aplate_web))
            Dim g As Double = .gap / 2
            Dim tfp As Double = .tplate_flange
            Dim twp As Double = .tplate_web

            ' ---------- side view ----------
            For Each s As Integer In New Integer() {-1, 1}
                For Each yl As Double In New Double() {h / 2, h / 2 - tf, -h / 2 + tf, -h / 2}
                    oLine.Clear()
                    oLine.color = 2
                    oLine.point.X = s * g
                    oLine.point.Y = yl
                    oLine.point1.X = s * (g + L)
                    oLine.point1.Y = yl
                    vDXF.AddLine(oLine)
                Next
                For Each xl As Double In New Double() {g, g + L}
                    oLine.Clear()
                    oLine.color = 2
                    oLine.point.X = s * xl
                    oLine.point.Y = h / 2
                    oLine.point1.X = s * xl
                    oLine.point1.Y = -h / 2
                    vDXF.AddLine(oLine)
                Next
            Next
            ' Web plate (in front of the web) and the two flange plates.
            SpliceRectangle(vDXF, -.aplate_web / 2, .bplate_web / 2, .aplate_web / 2, -.bplate_web / 2, 3)
            SpliceRectangle(vDXF, -.aplate_flange / 2, h / 2 + tfp, .aplate_flange / 2, h / 2, 3)
            SpliceRectangle(vDXF, -.aplate_flange / 2, -h / 2, .aplate_flange / 2, -h / 2 - tfp, 3)

            Dim sides() As Integer
            If .LeftWelds Then
                sides = New Integer() {1}
            Else
                sides = New Integer() {-1, 1}
            End If
            For Each s As Integer In sides
                ' Web bolts end on, flange bolts as their nut stacks under each flange plate and
                ' under the top flange.
                For Each xb As Double In SpliceColumns(.WebPlate)
                    For Each yb As Double In SpliceRows(.WebPlate)
                        Bolt1(vDXF, .WebBolts.d, .WebBolts.dw, .WebBolts.dn, s * (g + xb), .bplate_web / 2 - yb)
                    Next
                Next
                For Each xb As Double In SpliceColumns(.FlangePlate)
                    Bolt5(vDXF, .FlangeBolts.d, .FlangeBolts.tn, .FlangeBolts.tw, s * (g + xb), h / 2 - tf)
                    Bolt5(vDXF, .FlangeBolts.d, .FlangeBolts.tn, .FlangeBolts.tw, s * (g + xb), -h / 2 - tfp)
                Next
            Next

            HorDimLine(vDXF, -.aplate_flange / 2, h / 2 + tfp + 60, .aplate_flange / 2, h / 2 + tfp + 60, CStr(Round(.aplate_flange, 1)))
            HorDimLine(vDXF, -.aplate_web / 2, -h / 2 - tfp - 80, .aplate_web / 2, -h / 2 - tfp - 80, CStr(Round(.aplate_web, 1)))
            HorDimLine(vDXF, -g, -h / 2 - tfp - 140, g, -h / 2 - tfp - 140, CStr(Round(.gap, 1)))
            VerDimLine(vDXF, -g - L - 60, h / 2, -g - L - 60, -h / 2, CStr(Round(h, 1)))
            VerDimLine(vDXF, .aplate_web / 2 + 40, .bplate_web / 2, .aplate_web / 2 + 40, -.bplate_web / 2, CStr(Round(.bplate_web, 1)))

            ' ---------- section at the bolts ----------
            Dim x0 As Double = g + L + 2 * Max(.Beam.b, .bplate_flange)
            Column2(vDXF, h, .Beam.b, .Beam.tw, tf, .Beam.r, 0, x0)
            SpliceRectangle(vDXF, x0 + .Beam.tw / 2, .bplate_web / 2, x0 + .Beam.tw / 2 + twp, -.bplate_web / 2, 3)
            SpliceRectangle(vDXF, x0 - .Beam.tw / 2 - twp, .bplate_web / 2, x0 - .Beam.tw / 2, -.bplate_web / 2, 3)
            SpliceRectangle(vDXF, x0 - .bplate_flange / 2, h / 2 + tfp, x0 + .bplate_flange / 2, h / 2, 3)
            SpliceRectangle(vDXF, x0 - .bplate_flange / 2, -h / 2, x0 + .bplate_flange / 2, -h / 2 - tfp, 3)
            ' Web bolts from the side, nut on the left plate and head on the right.
            For Each yb As Double In SpliceRows(.WebPlate)
                Dim y As Double = .bplate_web / 2 - yb
                Bolt3(vDXF, .WebBolts.dw, .WebBolts.dn, .WebBolts.d, .WebBolts.tw, .WebBolts.tn, .WebBolts.th, y, -(x0 - .Beam.tw / 2 - twp), y, -(x0 + .Beam.tw / 2 + twp), 0, 0, .WebBolts.Type)
            Next
            For Each zb As Double In SpliceRows(.FlangePlate)
                Bolt5(vDXF, .FlangeBolts.d, .FlangeBolts.tn, .FlangeBolts.tw, x0 - .bplate_flange / 2 + zb, h / 2 - tf)
                Bolt5(vDXF, .FlangeBolts.d, .FlangeBolts.tn, .FlangeBolts.tw, x0 - .bplate_flange / 2 + zb, -h / 2 - tfp)
            Next
            HorDimLine(vDXF, x0 - .bplate_flange / 2, h / 2 + tfp + 60, x0 + .bplate_flange / 2, h / 2 + tfp + 60, CStr(Round(.bplate_flange, 1)))
            VerDimLine(vDXF, x0 + Max(.Beam.b, .bplate_flange) / 2 + 60, h / 2 + tfp, x0 + Max(.Beam.b, .bplate_flange) / 2 + 60, h / 2, CStr(Round(tfp, 1)))

            oLine.Clear()
            oLine.color = 7
            oLine.point.X = -g - L
            oLine.point.Y = -h / 2 - tfp - 220
            oLine.text = Connection.ProjectName & " - " & Connection.ConnectionName & " : " & .Beam.SectionName & ", " & .WebBolts.Type & " / " & .FlangeBolts.Type
            oLine.height = 20
            vDXF.AddText(oLine)
        End With

        vDXF.SaveToFile(fileName)
    End Sub

    Private Sub SpliceRectangle(ByRef vDXF As DXF.DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal color As Integer)
        Dim oLine As New DXF.DXFData
        oLine.Clear()
        oLine.color = color
        oLine.point.X = x1
        oLine.point.Y = y1
        oLine.point1.X = x2
        oLine.point1.Y = y2
        vDXF.AddRectangle(oLine)
    End Sub

    ''' <summary>
    ''' Distances of a plate's bolt columns from the splice edge of that side's plate: the first
    ''' e1tonos in, the last e1 from the outer end of a plate width long.
    ''' </summary>
    Private Function SpliceColumns(ByVal p As UILibrary.PlateBoltsValues) As ArrayList
        Dim l As New ArrayList
        For i As Integer = 1 To p.Columns
            If p.Columns = 1 Then
                l.Add(p.e1tonos)
            Else
                l.Add(p.e1tonos + (i - 1) * (p.width - p.e1 - p.e1tonos) / (p.Columns - 1))
            End If
        Next
        Return l
    End Function

    ''' <summary>
    ''' Distances of a plate's bolt rows from its first long edge: the first e2 in, the last
    ''' e2tonos from the other edge of a plate height across.
    ''' </summary>
    Private Function SpliceRows(ByVal p As UILibrary.PlateBoltsValues) As ArrayList
        Dim l As New ArrayList
        For i As Integer = 1 To p.Rows
            If p.Rows = 1 Then
                l.Add(p.e2)
            Else
                l.Add(p.e2 + (i - 1) * (p.height - p.e2 - p.e2tonos) / (p.Rows - 1))
            End If
        Next
        Return l
    End Function
#End Region

End Class
