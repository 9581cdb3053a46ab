Imports System.Math
Imports DXF
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DXF export"

    ''' <summary>
    ''' Draws the joint into a DXF file chosen with SaveDXFFile: the elevation (column, end plates,
    ''' beams, haunches, stiffeners, backing plates and bolts in section, with dimensions), the
    ''' column section above it, the right beam section and the right end plate seen from the
    ''' front with its bolts. Lengths are in mm; the right beam's top flange lies on y = 0.
    ''' </summary>
    Private Sub Export_to_DXF()
        SaveDXFFile.Filter = "DXF files|*.dxf"
        SaveDXFFile.DefaultExt = ".dxf"
        SaveDXFFile.AddExtension = True
        If SaveDXFFile.ShowDialog() <> DialogResult.OK Then Exit Sub
        WriteDXF(SaveDXFFile.FileName)
    End Sub

    Private Sub WriteDXF(ByVal FileName As String)
        Dim vDXF As New DXFExport
        With Connection.Data
            Dim hc As Double = .Column.h, tfc As Double = .Column.tf
            Dim yTop As Double = .Extend_col_over_fbeam
            Dim yBot As Double = -Max(.EndPlateRight.height, .EndPlateLeft.height) - 300
            Dim hh As Double

            'column in elevation: flange faces and the web between them
            vDXF.BeginBlock("")
            For Each xs As Double In New Double() {-1, 1}
                DxfLine(vDXF, xs * hc / 2, yBot, xs * hc / 2, yTop, 7)
                DxfLine(vDXF, xs * (hc / 2 - tfc), yBot, xs * (hc / 2 - tfc), yTop, 7)
            Next
            DxfLine(vDXF, -hc / 2, yTop, hc / 2, yTop, 7)
            DxfLine(vDXF, -hc / 2, yBot, hc / 2, yBot, 7)
            'column stiffeners at the beam flanges
            If .Stiffener_over Then DxfRect(vDXF, -(hc / 2 - tfc), -.BeamRight.tf / 2 - .tst / 2, hc / 2 - tfc, -.BeamRight.tf / 2 + .tst / 2, 3)
            If .Stiffener_below Then
                hh = 0
                If .Haunch_right Then hh = .h_haunch_right
                DxfRect(vDXF, -(hc / 2 - tfc), -.BeamRight.h - hh + .BeamRight.tf / 2 - .tst / 2, hc / 2 - tfc, -.BeamRight.h - hh + .BeamRight.tf / 2 + .tst / 2, 3)
            End If
            vDXF.EndBlock()

            DxfSide(vDXF, 1, .BeamRight, .HaunchRight, .EndPlateRight, .BoltsRight, .Haunch_right, .h_haunch_right, .Theta_right, .BackingPlateUp_right, .BackingPlateDown_right, .Lb_right)
            If .Left_Connection Then
                DxfSide(vDXF, -1, .BeamLeft, .HaunchLeft, .EndPlateLeft, .BoltsLeft, .Haunch_left, .h_haunch_left, .Theta_left, .BackingPlateUp_left, .BackingPlateDown_left, .Lb_left)
            End If

            'dimensions: column depth and the extension over the beam
            HorDimLine(vDXF, -hc / 2, yTop + 60, hc / 2, yTop + 60, "hc = " & Round(hc, 1))
            VerDimLine(vDXF, -hc / 2 - 150, 0, -hc / 2 - 150, yTop, CStr(Round(yTop, 1)))

            'column section above the elevation
            Column1(vDXF, hc, .Column.b, .Column.tw, tfc, .Column.r, 0, yTop + 200 + .Column.b / 2)

            'right beam section and right end plate front view, beside the elevation
            Dim xs2 As Double = hc / 2 + .EndPlateRight.thickness + 1000 + .EndPlateRight.width
            vDXF.BeginBlock("")
            Column2(vDXF, .BeamRight.h, .BeamRight.b, .BeamRight.tw, .BeamRight.tf, .BeamRight.r, -.BeamRight.h / 2, xs2)
            vDXF.EndBlock()
            Dim xf As Double = xs2 + .EndPlateRight.width + 200
            vDXF.BeginBlock("")
            DxfRect(vDXF, xf - .EndPlateRight.width / 2, .EndPlateRight.h_over - .EndPlateRight.height, xf + .EndPlateRight.width / 2, .EndPlateRight.h_over, 4)
            Dim rowDistances() As Double = FindBoltsDistances_Endplate(.EndPlateRight, .BeamRight)
            For i As Integer = 0 To rowDistances.GetLength(0) - 1
                For Each xb As Double In BoltColumns(.EndPlateRight, .BeamRight, i)
                    Bolt1(vDXF, .BoltsRight.d, .BoltsRight.dw, .BoltsRight.dn, xf + xb, .EndPlateRight.h_over - rowDistances(i))
                Next
            Next
            vDXF.EndBlock()
            HorDimLine(vDXF, xf - .EndPlateRight.width / 2, .EndPlateRight.h_over + 60, xf + .EndPlateRight.width / 2, .EndPlateRight.h_over + 60, "b = " & Round(.EndPlateRight.width, 1))
        End With
        vDXF.SaveToFile(FileName)
    End Sub

    ''' <summary>
    ''' One side of the elevation; s = 1 draws the right side, s = -1 mirrors it to the left.
    ''' </summary>
    Private Sub DxfSide(ByRef vDXF As DXFExport, ByVal s As Integer, ByVal beam As UILibrary.Membervalues, ByVal haunch As UILibrary.Membervalues, _
                        ByVal ep As UILibrary.EndplateBoltsvalues, ByVal bolts As UILibrary.Boltvalues, ByVal UseHaunch As Boolean, _
                        ByVal h_haunch As Double, ByVal Theta As Double, ByVal bpUp As Boolean, ByVal bpDown As Boolean, ByVal Lb As Double)
        With Connection.Data
            Dim hc As Double = .Column.h, tfc As Double = .Column.tf
            Dim x0 As Double = s * hc / 2
            Dim x1 As Double = s * (hc / 2 + ep.thickness)
            Dim L As Double = Min(Lb * 1000, Max(3 * beam.h, 1000))
            Dim x2 As Double = x1 + s * L

            vDXF.BeginBlock("")
            'end plate
            DxfRect(vDXF, Min(x0, x1), ep.h_over - ep.height, Max(x0, x1), ep.h_over, 4)
            'beam: flanges, web end and cut end
            DxfLine(vDXF, x1, 0, x2, 0, 7)
            DxfLine(vDXF, x1, -beam.tf, x2, -beam.tf, 7)
            DxfLine(vDXF, x1, -beam.h + beam.tf, x2, -beam.h + beam.tf, 7)
            DxfLine(vDXF, x1, -beam.h, x2, -beam.h, 7)
            DxfLine(vDXF, x2, 0, x2, -beam.h, 7)
            'haunch under the beam: its flange runs from h_haunch below the beam at the end plate
            'up to the beam's bottom flange at the angle Theta
            If UseHaunch And Theta > 0 Then
                Dim Lh As Double = h_haunch / Tan(PI * Theta / 180)
                DxfLine(vDXF, x1, -beam.h - h_haunch, x1 + s * Lh, -beam.h, 5)
                DxfLine(vDXF, x1, -beam.h - h_haunch + haunch.tf / Cos(PI * Theta / 180), x1 + s * (Lh - haunch.tf / Sin(PI * Theta / 180)), -beam.h, 5)
            End If
            'backing plates behind the column flange
            If bpUp Then DxfRect(vDXF, x0 - s * (tfc + .tbp), ep.h_over + .ebp - .hbp, x0 - s * tfc, ep.h_over + .ebp, 6)
            If bpDown Then DxfRect(vDXF, x0 - s * (tfc + .tbp), ep.h_over - ep.height - .ebp, x0 - s * tfc, ep.h_over - ep.height - .ebp + .hbp, 6)
            vDXF.EndBlock()

            'bolts in section through the end plate and the column flange (and backing plate)
            Dim rowDistances() As Double = FindBoltsDistances_Endplate(ep, beam)
            Dim xa As Double = Min(x0 - s * tfc, x1)
            Dim xb As Double = Max(x0 - s * tfc, x1)
            For i As Integer = 0 To rowDistances.GetLength(0) - 1
                vDXF.BeginBlock("")
                Bolt3(vDXF, bolts.dw, bolts.dn, bolts.d, bolts.tw, bolts.th, bolts.tn, ep.h_over - rowDistances(i), -xa, ep.h_over - rowDistances(i), -xb, 0, 0, "M" & CStr(CInt(bolts.d)))
                vDXF.EndBlock()
            Next

            'end plate height and thickness
            VerDimLine(vDXF, x1 + s * 80, ep.h_over - ep.height, x1 + s * 80, ep.h_over, "hp = " & Round(ep.height, 1))
            HorDimLine(vDXF, Min(x0, x1), ep.h_over + 60, Max(x0, x1), ep.h_over + 60, "tp = " & Round(ep.thickness, 1))
        End With
    End Sub

    ''' <summary>
    ''' Horizontal bolt positions of row i from the end plate's centre line: the row's group
    ''' (above, beside or below the beam) gives the number of columns, spread between the e1 edge
    ''' distances; one column stands on the centre line.
    ''' </summary>
    Private Function BoltColumns(ByVal ep As UILibrary.EndplateBoltsvalues, ByVal beam As UILibrary.Membervalues, ByVal i As Integer) As Double()
        Dim cols As Integer
        If i < ep.RowsUp Then
            cols = ep.ColumnsUp
        ElseIf i < ep.RowsUp + ep.RowsBeside Then
            cols = ep.ColumnsBeside
        Else
            cols = ep.ColumnsBelow
        End If
        Dim xs(Max(cols, 1) - 1) As Double
        For j As Integer = 0 To cols - 1
            If cols > 1 Then xs(j) = -ep.width / 2 + ep.e1 + j * (ep.width - 2 * ep.e1) / (cols - 1)
        Next
        Return xs
    End Function

    Private Sub DxfLine(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal color As Integer)
        Dim D As New DXFData
        D.Clear()
        D.color = color
        D.point.X = x1
        D.point.Y = y1
        D.point1.X = x2
        D.point1.Y = y2
        vDXF.AddLine(D)
    End Sub

    Private Sub DxfRect(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal color As Integer)
        Dim D As New DXFData
        D.Clear()
        D.color = color
        D.point.X = x1
        D.point.Y = y1
        D.point1.X = x2
        D.point1.Y = y2
        vDXF.AddRectangle(D)
    End Sub

#End Region

End Class
