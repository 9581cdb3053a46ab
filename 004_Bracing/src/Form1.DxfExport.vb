Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DXF Export"

    ''' <summary>
    ''' Draws the connection into the .dxf file picked in SaveDXFFile: the section through the
    ''' brace at the steel plate (with the bolts in side view when bolted), the steel plate with its
    ''' bolt holes and dimensions, and the sections of the column and beam the plate is welded to
    ''' (column and beam for types 1 and 1b, beam for type 2). Sizes are in mm.
    ''' </summary>
    Friend Sub Export_to_DXF()
        If SaveDXFFile.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim vDXF As New DXF.DXFExport
        Dim txt As New DXF.DXFData
        Dim i, j As Integer
        Dim tp, H, B, t, hp, wp, ytop, dh, dv, x0, x1, yb As Double

        With Connection.Data
            tp = .Thickness
            B = .Brace.b
            ' H is the brace depth at the plate, t the thickness of the part bolted to the plate
            ' and ytop the level of the plate's top edge, where e2 is measured from.
            If .Brace.L Or .Brace.L2 Then
                H = .Brace.d
                t = .Brace.t
                ytop = H / 2 - t
                L(vDXF, H, B, t, t, .Brace.r, tp, H / 2, 2, "up", False)
                If .Brace.L2 Then L(vDXF, H, B, t, t, .Brace.r, -B, H / 2, 1, "up", False)
            ElseIf .Brace.U Or .Brace.U2 Then
                H = .Brace.d
                t = .Brace.tw
                ytop = H / 2 - .Brace.tf
                U(vDXF, H, B, .Brace.tf, .Brace.tw, .Brace.r, tp, H / 2, 2)
                If .Brace.U2 Then U(vDXF, H, B, .Brace.tf, .Brace.tw, .Brace.r, -B, H / 2, 1)
            ElseIf .Brace.RHS Then
                H = .Brace.h
                Tubo1(vDXF, H, B, .Brace.tf, .Brace.tw, .Brace.r, tp / 2 - B / 2, H / 2)
            ElseIf .Brace.CHS Then
                H = .Brace.d
                B = .Brace.d
                O(vDXF, H, .Brace.t, tp / 2, 0)
            End If

            ' The steel plate, cut across, runs 20 mm past the brace on each side.
            txt.Clear()
            txt.color = 3
            txt.point.X = 0
            txt.point.Y = H / 2 + 20
            txt.point1.X = tp
            txt.point1.Y = -H / 2 - 20
            vDXF.AddRectangle(txt)
            VerDimLine(vDXF, tp + B + 40, -H / 2, tp + B + 40, H / 2, CStr(Math.Round(H, 1)))
            DXFText(vDXF, "Brace " & .Brace.SectionName, -B, -H / 2 - 80)

            hp = .Plate.height
            If .WeldedConnection Then
                wp = .width
                DXFText(vDXF, "a = " & .aMember & " mm", -B, -H / 2 - 110)
            Else
                wp = .Plate.width
                If .Plate.Columns > 1 Then dh = (.Plate.width - .Plate.e1 - .Plate.e1tonos) / (.Plate.Columns - 1)
                If .Plate.Rows > 1 Then dv = (.Plate.height - .Plate.e2 - .Plate.e2tonos) / (.Plate.Rows - 1)
                ' Each bolt row crosses the plate and the brace part on one side, or on both sides
                ' for a double section. The nut sits on the left.
                If .Brace.L2 Or .Brace.U2 Then x1 = -t Else x1 = 0
                For i = 0 To .Plate.Rows - 1
                    yb = ytop - .Plate.e2 - i * dv
                    Bolt3(vDXF, .Bolts.dw, .Bolts.dn, .Bolts.d, .Bolts.tw, .Bolts.tn, .Bolts.th, yb, -x1, yb, -(tp + t), 0, 0, 1)
                Next
            End If

            ' The steel plate in elevation: width along the brace, height across it, with the bolt
            ' holes e1 from its left and e2 from its top edge.
            x0 = tp + B + 200
            txt.Clear()
            txt.color = 3
            txt.point.X = x0
            txt.point.Y = hp
            txt.point1.X = x0 + wp
            txt.point1.Y = 0
            vDXF.AddRectangle(txt)
            HorDimLine(vDXF, x0, -40, x0 + wp, -40, CStr(Math.Round(wp, 1)))
            VerDimLine(vDXF, x0 - 40, 0, x0 - 40, hp, CStr(Math.Round(hp, 1)))
            If Not .WeldedConnection Then
                For i = 0 To .Plate.Rows - 1
                    For j = 0 To .Plate.Columns - 1
                        Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, x0 + .Plate.e1 + j * dh, hp - .Plate.e2 - i * dv)
                    Next
                Next
                HorDimLine(vDXF, x0, hp + 40, x0 + .Plate.e1, hp + 40, CStr(.Plate.e1))
                VerDimLine(vDXF, x0 + wp + 40, hp - .Plate.e2, x0 + wp + 40, hp, CStr(.Plate.e2))
            End If
            DXFText(vDXF, "Steel plate t = " & tp & " mm, " & .PlateSteelQuality, x0, -110)

            ' The sections of the members the plate is welded to.
            x0 = x0 + wp + 200
            If .Type1 Or .Type1b Then
                Column1(vDXF, .Column.h, .Column.b, .Column.tw, .Column.tf, .Column.r, x0 + .Column.h / 2, 0)
                DXFText(vDXF, "Column " & .Column.SectionName, x0, -.Column.b / 2 - 80)
                x0 = x0 + .Column.h + 200
            End If
            If .Type1 Or .Type1b Or .Type2 Then
                Column2(vDXF, .Beam.h, .Beam.b, .Beam.tw, .Beam.tf, .Beam.r, 0, x0 + .Beam.b / 2)
                DXFText(vDXF, "Beam " & .Beam.SectionName, x0, -.Beam.h / 2 - 80)
            End If

            If .Type1 Then
                DXFText(vDXF, "Bracing connection - Type 1, angle " & .Angle & " deg", -B, H / 2 + 200)
            ElseIf .Type1b Then
                DXFText(vDXF, "Bracing connection - Type 1b, angle " & .Angle & " deg", -B, H / 2 + 200)
            ElseIf .Type2 Then
                DXFText(vDXF, "Bracing connection - Type 2, angle " & .Angle & " deg", -B, H / 2 + 200)
            Else
                DXFText(vDXF, "Bracing connection - Type 3, angle " & .Angle & " deg", -B, H / 2 + 200)
            End If
        End With

        vDXF.SaveToFile(SaveDXFFile.FileName)
    End Sub

    Private Sub DXFText(ByRef vDXF As DXF.DXFExport, ByVal text As String, ByVal x As Double, ByVal y As Double)
        Dim d As New DXF.DXFData
        d.Clear()
        d.color = 7
        d.point.X = x
        d.point.Y = y
        d.height = 14
        d.text = text
        vDXF.AddText(d)
    End Sub

#End Region

End Class
