Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the connection, in mm, into FileName. Left: elevation, the column with the beam, the
    ''' plate welded to the column face and its bolts end-on. Middle: section through the beam,
    ''' with the plate edge-on beside the web and the bolts in side view. Right: plan, the column
    ''' in section (I/H or tube) with the beam web, the plate and the bolts from above.
    ''' </summary>
    Public Sub Export_to_DXF(ByVal FileName As String)
        Dim vDXF As New DXFExport
        Dim data As New DXFData
        Dim Line = Sub(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
                       data.Clear()
                       data.color = 44
                       data.point.X = x1
                       data.point.Y = y1
                       data.point1.X = x2
                       data.point1.Y = y2
                       vDXF.AddLine(data)
                   End Sub
        Dim Rect = Sub(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
                       data.Clear()
                       data.color = 44
                       data.point.X = x1
                       data.point.Y = y1
                       data.point1.X = x2
                       data.point1.Y = y2
                       vDXF.AddRectangle(data)
                   End Sub

        With Connection.Data
            Dim i, j As Integer
            ' The plate is welded to the column face (x = 0) and centred on the beam depth; bolt
            ' columns are counted from the e1 edge at the weld, rows from the e2 edge at the top.
            Dim yt As Double = .Plate.height / 2
            Dim s1, s2 As Double
            If .Plate.Columns > 1 Then s1 = (.Plate.width - .Plate.e1 - .Plate.e1tonos) / (.Plate.Columns - 1)
            If .Plate.Rows > 1 Then s2 = (.Plate.height - .Plate.e2 - .Plate.e2tonos) / (.Plate.Rows - 1)
            Dim gap As Double = 10
            Dim xe As Double = .Plate.width + 300
            Dim yc As Double = .Beam.h / 2 + 300
            Dim wall As Double = .Column.tf
            If .Column.isO Then wall = .Column.tw

            '--- View 1: elevation
            Line(0, yc, 0, -yc)
            Line(-wall, yc, -wall, -yc)
            Line(-.Column.h + wall, yc, -.Column.h + wall, -yc)
            Line(-.Column.h, yc, -.Column.h, -yc)
            Rect(gap, .Beam.h / 2, xe, -.Beam.h / 2)
            Line(gap, .Beam.h / 2 - .Beam.tf, xe, .Beam.h / 2 - .Beam.tf)
            Line(gap, -.Beam.h / 2 + .Beam.tf, xe, -.Beam.h / 2 + .Beam.tf)
            Rect(0, yt, .Plate.width, -yt)
            For i = 0 To .Plate.Rows - 1
                For j = 0 To .Plate.Columns - 1
                    Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, .Plate.e1 + j * s1, yt - .Plate.e2 - i * s2)
                Next
            Next
            HorDimLine(vDXF, 0, -.Beam.h / 2 - 60, .Plate.width, -.Beam.h / 2 - 60, CStr(.Plate.width))
            VerDimLine(vDXF, xe + 60, -yt, xe + 60, yt, CStr(.Plate.height))

            '--- View 2: section through the beam, looking at the column face
            Dim x2 As Double = xe + 300 + .Column.b / 2
            Dim xw As Double = x2 + .Beam.tw / 2
            Rect(x2 - .Column.b / 2, yc, x2 + .Column.b / 2, -yc)
            Column2(vDXF, .Beam.h, .Beam.b, .Beam.tw, .Beam.tf, .Beam.r, 0, x2)
            Rect(xw, yt, xw + .Plate.thickness, -yt)
            For i = 0 To .Plate.Rows - 1
                Dim yb As Double = yt - .Plate.e2 - i * s2
                ' Bolt3 turns a side-view bolt 90 degrees about (x2, yb), so it runs from the far
                ' web face to the outer plate face.
                Bolt3(vDXF, .Bolts.dw, .Bolts.dn, .Bolts.d, .Bolts.tw, .Bolts.tn, .Bolts.th, x2, yb + .Beam.tw / 2, x2, yb - .Beam.tw / 2 - .Plate.thickness, x2, yb)
            Next
            VerDimLine(vDXF, x2 + .Column.b / 2 + 60, -.Beam.h / 2, x2 + .Column.b / 2 + 60, .Beam.h / 2, CStr(.Beam.h))

            '--- View 3: plan, the column in section
            Dim x3 As Double = x2 + .Column.b / 2 + 300 + .Column.h
            If .Column.isO Then
                Tubo1(vDXF, .Column.h, .Column.b, .Column.tw, .Column.tf, .Column.r, x3 - .Column.h, .Column.b / 2)
            Else
                Column1(vDXF, .Column.h, .Column.b, .Column.tw, .Column.tf, .Column.r, x3 - .Column.h / 2, 0)
            End If
            Rect(x3 + gap, .Beam.tw / 2, x3 + xe, -.Beam.tw / 2)
            Rect(x3, .Beam.tw / 2, x3 + .Plate.width, .Beam.tw / 2 + .Plate.thickness)
            For j = 0 To .Plate.Columns - 1
                Bolt2(vDXF, .Bolts.dw, .Bolts.dn, .Bolts.d, .Bolts.tw, .Bolts.tn, .Bolts.th, x3 + .Plate.e1 + j * s1, .Beam.tw / 2 + .Plate.thickness, x3 + .Plate.e1 + j * s1, -.Beam.tw / 2)
            Next
            HorDimLine(vDXF, x3, -.Column.b / 2 - 60, x3 + .Plate.width, -.Column.b / 2 - 60, CStr(.Plate.width))
        End With

        vDXF.SaveToFile(FileName)
    End Sub

End Class
