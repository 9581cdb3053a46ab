Option Strict Off
Option Explicit On

Imports System.Math
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DXF Export"
    ''' <summary>
    ''' Writes the splice to a .dxf file chosen in SaveDXFFile: a side view (both beams, both end
    ''' plates, the bolts through them and the haunches) and, to its right, the end plate seen
    ''' face on (beam and haunch sections, bolt heads), with dimension lines. The plate's top edge
    ''' lies at y = 0 and the splice plane at x = 0; depths run downward.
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
            ' Depths along the plate, as GetInputErrors measures them for an inclined beam.
            Dim h As Double = .Beam.h / Cos(PI * .degrees / 180)
            Dim tf As Double = .Beam.tf / Cos(PI * .degrees / 180)
            Dim t As Double = .EndPlate.thickness
            Dim L As Double = Max(2 * .Beam.h, 400)
            Dim ytop As Double = -.EndPlate.h_over
            Dim ybot As Double = ytop - h
            Dim xi As Double

            ' ---------- side view ----------
            ' End plates, one each side of the splice plane.
            oLine.Clear()
            oLine.color = 3
            oLine.point.X = -t
            oLine.point.Y = 0
            oLine.point1.X = 0
            oLine.point1.Y = -.EndPlate.height
            vDXF.AddRectangle(oLine)
            oLine.Clear()
            oLine.color = 3
            oLine.point.X = 0
            oLine.point.Y = 0
            oLine.point1.X = t
            oLine.point1.Y = -.EndPlate.height
            vDXF.AddRectangle(oLine)

            ' Beams: outer flange faces and inner flange faces, left and right.
            For Each s As Integer In New Integer() {-1, 1}
                For Each yl As Double In New Double() {ytop, ytop - tf, ybot + tf, ybot}
                    oLine.Clear()
                    oLine.color = 2
                    oLine.point.X = s * t
                    oLine.point.Y = yl
                    oLine.point1.X = s * (t + L)
                    oLine.point1.Y = yl
                    vDXF.AddLine(oLine)
                Next
                oLine.Clear()
                oLine.color = 2
                oLine.point.X = s * (t + L)
                oLine.point.Y = ytop
                oLine.point1.X = s * (t + L)
                oLine.point1.Y = ybot
                vDXF.AddLine(oLine)

                ' Haunch: its flange runs from h_haunch below the beam at the plate up to the beam's
                ' lower flange, at Theta to it.
                If .UseOfHaunch Then
                    Dim lh As Double = .h_haunch / Tan(PI * Max(.Theta, 1) / 180)
                    oLine.Clear()
                    oLine.color = 4
                    oLine.point.X = s * t
                    oLine.point.Y = ybot - .h_haunch
                    oLine.point1.X = s * (t + lh)
                    oLine.point1.Y = ybot
                    vDXF.AddLine(oLine)
                    oLine.Clear()
                    oLine.color = 4
                    oLine.point.X = s * t
                    oLine.point.Y = ybot - .h_haunch + .Haunch.tf
                    oLine.point1.X = s * (t + lh - .Haunch.tf / Sin(PI * Max(.Theta, 1) / 180))
                    oLine.point1.Y = ybot
                    vDXF.AddLine(oLine)
                End If
            Next

            ' Bolts through both plates, nut on the left and head on the right.
            Dim rows As ArrayList = SpliceBoltRows()
            For Each r As Double() In rows
                Bolt3(vDXF, .Bolts.dw, .Bolts.dn, .Bolts.d, .Bolts.tw, .Bolts.tn, .Bolts.th, -r(0), t, -r(0), -t, 0, 0)
            Next

            ' Plate height and row distances from its top edge.
            VerDimLine(vDXF, -t - L - 60, 0, -t - L - 60, -.EndPlate.height, CStr(Round(.EndPlate.height, 1)))
            Dim ylast As Double = 0
            For Each r As Double() In rows
                If r(0) > ylast Then
                    VerDimLine(vDXF, t + L + 60, -ylast, t + L + 60, -r(0), CStr(Round(r(0) - ylast, 1)))
                    ylast = r(0)
                End If
            Next
            HorDimLine(vDXF, -t, 60, t, 60, CStr(Round(2 * t, 1)))

            ' ---------- end plate face on ----------
            Dim x0 As Double = 2 * (t + L) + .EndPlate.width
            oLine.Clear()
            oLine.color = 3
            oLine.point.X = x0 - .EndPlate.width / 2
            oLine.point.Y = 0
            oLine.point1.X = x0 + .EndPlate.width / 2
            oLine.point1.Y = -.EndPlate.height
            vDXF.AddRectangle(oLine)

            If .Beam.isO Or .Beam.isO2 Then
                Tubo1(vDXF, h, .Beam.b, .Beam.tf, .Beam.tw, .Beam.r, x0 - .Beam.b / 2, ytop)
            Else
                Column2(vDXF, h, .Beam.b, .Beam.tw, tf, .Beam.r, ytop - h / 2, x0)
            End If
            If .UseOfHaunch Then
                Column20(vDXF, .h_haunch, .Haunch.b, .Haunch.tw, .Haunch.tf, .Haunch.r, ybot - .h_haunch / 2, x0)
            End If

            For Each r As Double() In rows
                For xi = 1 To r(1)
                    Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, x0 - .EndPlate.width / 2 + SpliceBoltColumnX(CInt(r(1)), CInt(xi)), -r(0))
                Next
            Next

            HorDimLine(vDXF, x0 - .EndPlate.width / 2, 60, x0 + .EndPlate.width / 2, 60, CStr(Round(.EndPlate.width, 1)))
            If .EndPlate.ColumnsUp > 1 Or .EndPlate.ColumnsBelow > 1 Then
                HorDimLine(vDXF, x0 - .EndPlate.width / 2, 110, x0 - .EndPlate.width / 2 + .EndPlate.e1, 110, CStr(Round(.EndPlate.e1, 1)))
            End If
            VerDimLine(vDXF, x0 + .EndPlate.width / 2 + 60, 0, x0 + .EndPlate.width / 2 + 60, ytop, CStr(Round(.EndPlate.h_over, 1)))
            VerDimLine(vDXF, x0 + .EndPlate.width / 2 + 60, ytop, x0 + .EndPlate.width / 2 + 60, ybot, CStr(Round(h, 1)))

            oLine.Clear()
            oLine.color = 7
            oLine.point.X = -t - L
            oLine.point.Y = -.EndPlate.height - 120
            oLine.text = Connection.ProjectName & " - " & Connection.ConnectionName & " : " & .Beam.SectionName & ", " & .Bolts.Type & " " & .Bolts.Quality & ", t = " & t
            oLine.height = 20
            vDXF.AddText(oLine)
        End With

        vDXF.SaveToFile(fileName)
    End Sub

    ''' <summary>
    ''' One entry per bolt row that has bolts: {distance from the plate's top edge, columns},
    ''' rows above the beam first, then beside the web, then below, as
    ''' GeneralMethods.FindBoltsDistances_Endplate orders them.
    ''' </summary>
    Private Function SpliceBoltRows() As ArrayList
        Dim rows As New ArrayList
        With Connection.Data
            Dim beam As New UILibrary.Membervalues
            .Beam.CopyTo(beam)
            beam.h = .Beam.h / Cos(PI * .degrees / 180)
            beam.tf = .Beam.tf / Cos(PI * .degrees / 180)
            Dim d() As Double = GeneralMethods.FindBoltsDistances_Endplate(.EndPlate, beam)
            Dim pos As Integer = 0
            Dim groups(,) As Integer = {{.EndPlate.RowsUp, .EndPlate.ColumnsUp}, {.EndPlate.RowsBeside, .EndPlate.ColumnsBeside}, {.EndPlate.RowsBelow, .EndPlate.ColumnsBelow}}
            For g As Integer = 0 To 2
                If groups(g, 0) * groups(g, 1) > 0 Then
                    For i As Integer = 1 To groups(g, 0)
                        rows.Add(New Double() {d(pos), groups(g, 1)})
                        pos += 1
                    Next
                End If
            Next
        End With
        Return rows
    End Function

    ''' <summary>
    ''' Distance of column i (1-based) of n from the plate's left edge: one column sits in the
    ''' middle, more are spread evenly between the two e1 edge distances.
    ''' </summary>
    Private Function SpliceBoltColumnX(ByVal n As Integer, ByVal i As Integer) As Double
        With Connection.Data.EndPlate
            If n = 1 Then Return .width / 2
            Return .e1 + (i - 1) * (.width - 2 * .e1) / (n - 1)
        End With
    End Function
#End Region

End Class
