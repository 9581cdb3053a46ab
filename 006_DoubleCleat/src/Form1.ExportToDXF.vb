Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the connection, in mm, into the .dxf file picked in SaveDXFFile: the beam section with
    ''' the cleats' column legs and their bolts, the side view of the beam web with the beam legs and
    ''' their bolts, and the plan with the column section. The cleats sit at mid-depth of the beam, as
    ''' CreateKnot4 places them.
    ''' </summary>
    Private Sub Export_to_DXF()
        If SaveDXFFile.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim vDXF As New DXFExport
        Dim data As New DXFData
        Dim Rect = Sub(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
                       data.Clear()
                       data.color = 44
                       data.point.X = x1
                       data.point.Y = y1
                       data.point1.X = x2
                       data.point1.Y = y2
                       vDXF.AddRectangle(data)
                   End Sub
        Dim Line = Sub(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
                       data.Clear()
                       data.color = 2
                       data.point.X = x1
                       data.point.Y = y1
                       data.point1.X = x2
                       data.point1.Y = y2
                       vDXF.AddLine(data)
                   End Sub

        With Connection.Data
            Dim L As Double = .LegChannel.L
            Dim t As Double = .LegChannel.t
            Dim halfTw As Double = .Beam.tw / 2
            Dim i, j As Integer
            Dim prb, pcb, prc, pcc As Double
            If .BoltsOnBeam.Rows > 1 Then prb = (L - .BoltsOnBeam.e2 - .BoltsOnBeam.e2tonos) / (.BoltsOnBeam.Rows - 1)
            If .BoltsOnBeam.Columns > 1 Then pcb = (.LegChannel.b - .BoltsOnBeam.e1 - .BoltsOnBeam.e1tonos) / (.BoltsOnBeam.Columns - 1)
            If .BoltsOnColumn.Rows > 1 Then prc = (L - .BoltsOnColumn.e2 - .BoltsOnColumn.e2tonos) / (.BoltsOnColumn.Rows - 1)
            If .BoltsOnColumn.Columns > 1 Then pcc = (.LegChannel.d - .BoltsOnColumn.e1 - .BoltsOnColumn.e1tonos) / (.BoltsOnColumn.Columns - 1)
            ' Half the width of the column face the cleats bear on: the flange, or the web between the flanges.
            Dim face As Double = .Column.b / 2
            If Not Connection.ConnectionOnFlange Then face = .Column.h / 2 - .Column.tf

            '--- View 1: beam section, cleat legs on the column face with their bolts
            Line(-face, .Beam.h / 2 + 200, -face, -.Beam.h / 2 - 200)
            Line(face, .Beam.h / 2 + 200, face, -.Beam.h / 2 - 200)
            Column2(vDXF, .Beam.h, .Beam.b, .Beam.tw, .Beam.tf, .Beam.r, 0, 0)
            Rect(halfTw, L / 2, halfTw + .LegChannel.d, -L / 2)
            Rect(-halfTw, L / 2, -halfTw - .LegChannel.d, -L / 2)
            For i = 0 To .BoltsOnColumn.Rows - 1
                For j = 0 To .BoltsOnColumn.Columns - 1
                    Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, halfTw + .BoltsOnColumn.e1tonos + j * pcc, L / 2 - .BoltsOnColumn.e2 - i * prc)
                    Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, -halfTw - .BoltsOnColumn.e1tonos - j * pcc, L / 2 - .BoltsOnColumn.e2 - i * prc)
                Next
            Next
            HorDimLine(vDXF, halfTw, -.Beam.h / 2 - 60, halfTw + .LegChannel.d, -.Beam.h / 2 - 60, CStr(.LegChannel.d))
            VerDimLine(vDXF, face + 60, -L / 2, face + 60, L / 2, CStr(L))

            '--- View 2: side of the beam web, the cleat leg on it with its bolts
            Dim x0 As Double = face + 400
            Line(x0, .Beam.h / 2 + 200, x0, -.Beam.h / 2 - 200)
            Line(x0 + 10, .Beam.h / 2, x0 + 600, .Beam.h / 2)
            Line(x0 + 10, .Beam.h / 2 - .Beam.tf, x0 + 600, .Beam.h / 2 - .Beam.tf)
            Line(x0 + 10, -.Beam.h / 2, x0 + 600, -.Beam.h / 2)
            Line(x0 + 10, -.Beam.h / 2 + .Beam.tf, x0 + 600, -.Beam.h / 2 + .Beam.tf)
            Line(x0 + 10, .Beam.h / 2, x0 + 10, -.Beam.h / 2)
            Rect(x0, L / 2, x0 + .LegChannel.b, -L / 2)
            Rect(x0, L / 2, x0 + t, -L / 2)
            For i = 0 To .BoltsOnBeam.Rows - 1
                For j = 0 To .BoltsOnBeam.Columns - 1
                    Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, x0 + .BoltsOnBeam.e1 + j * pcb, L / 2 - .BoltsOnBeam.e2 - i * prb)
                Next
            Next
            HorDimLine(vDXF, x0, -.Beam.h / 2 - 60, x0 + .LegChannel.b, -.Beam.h / 2 - 60, CStr(.LegChannel.b))

            '--- View 3: plan, the column section with the beam and both cleats
            Dim y3 As Double = -.Beam.h / 2 - 300 - .Column.h
            Dim xf As Double
            If Connection.ConnectionOnFlange Then
                Column1(vDXF, .Column.h, .Column.b, .Column.tw, .Column.tf, .Column.r, 0, y3)
                xf = .Column.h / 2
            Else
                Column2(vDXF, .Column.h, .Column.b, .Column.tw, .Column.tf, .Column.r, y3, 0)
                xf = .Column.tw / 2
            End If
            Line(xf + 10, y3 + .Beam.b / 2, xf + 600, y3 + .Beam.b / 2)
            Line(xf + 10, y3 - .Beam.b / 2, xf + 600, y3 - .Beam.b / 2)
            Line(xf + 10, y3 + halfTw, xf + 600, y3 + halfTw)
            Line(xf + 10, y3 - halfTw, xf + 600, y3 - halfTw)
            For Each s As Integer In New Integer() {1, -1}
                Rect(xf, y3 + s * halfTw, xf + t, y3 + s * (halfTw + .LegChannel.d))
                Rect(xf, y3 + s * halfTw, xf + .LegChannel.b, y3 + s * (halfTw + t))
            Next
        End With

        vDXF.SaveToFile(SaveDXFFile.FileName)
    End Sub

End Class
