Imports DXF
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Anchor positions on the plate in mm, laid out as the calculation lays them: one row above
    ''' the column, rows beside the web at both plate sides, one row below. X runs along the plate
    ''' height from its upper edge (0) and Y along its width from its left edge (0).
    ''' </summary>
    Private Function AnchorPositions() As ArrayList
        ' Each point is a PointF in plate coordinates. DrawDXF reads this list twice: once for the
        ' bolts in plan and once for the anchors in elevation.
        Dim pts As New ArrayList
        With Connection.Data
            Dim H As Double = .BasePlate.height
            Dim W As Double = .BasePlate.width
            Dim e1 As Double = .BasePlate.e1
            ' span is the distance across the width from the first anchor line to the last.
            ' Example: W = 400, e1 = 50 and e1tonos = 50 give span = 300.
            Dim span As Double = W - e1 - .BasePlate.e1tonos
            If .BasePlate.RowsUp > 0 Then
                For i As Integer = 1 To .BasePlate.ColumnsUp
                    ' The divisor never falls below 1, so a single column is placed at e1 without
                    ' a division by zero. With three columns and span = 300, the Y values are 50,
                    ' 200 and 350.
                    pts.Add(New PointF(.BasePlate.e2up, e1 + (i - 1) * span / Max(.BasePlate.ColumnsUp - 1, 1)))
                Next
            End If
            If .BasePlate.ColumnsBeside > 0 Then
                Dim rowdistance As Double = 0
                ' The rows are spread over the clear web depth less both edge distances. Example:
                ' h = 300, tf = 15, e2beside = e2tonosbeside = 35 and 3 rows give (300 - 30 - 70)
                ' / 2 = 100. With one row the spacing stays 0.
                If .BasePlate.RowsBeside > 1 Then rowdistance = (.Column.h - 2 * .Column.tf - .BasePlate.e2beside - .BasePlate.e2tonosbeside) / (.BasePlate.RowsBeside - 1)
                For j As Integer = 1 To .BasePlate.RowsBeside
                    ' The first row sits e2beside below the inner face of the flange nearest the
                    ' plate's upper edge.
                    Dim x As Double = .BasePlate.h_over + .Column.tf + .BasePlate.e2beside + (j - 1) * rowdistance
                    ' Each row adds two points, at Y = e1 and Y = W - e1tonos, so this block adds
                    ' 2 × RowsBeside points.
                    pts.Add(New PointF(x, e1))
                    pts.Add(New PointF(x, W - .BasePlate.e1tonos))
                Next
            End If
            If .BasePlate.RowsBelow > 0 Then
                For i As Integer = 1 To .BasePlate.ColumnsBelow
                    pts.Add(New PointF(H - .BasePlate.e2tonosbelow, e1 + (i - 1) * span / Max(.BasePlate.ColumnsBelow - 1, 1)))
                Next
            End If
        End With
        Return pts
    End Function

    ''' <summary>
    ''' A new DXFData is cleared on each call, so no radius or text carries over from an earlier
    ''' entity.
    ''' </summary>
    Private Sub DXFRectangle(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal color As Integer)
        Dim box As New DXFData
        box.Clear()
        box.color = color
        box.point.X = x1 : box.point.Y = y1
        box.point1.X = x2 : box.point1.Y = y2
        vDXF.AddRectangle(box)
    End Sub

    Private Sub DXFTitle(ByRef vDXF As DXFExport, ByVal x As Double, ByVal y As Double, ByVal text As String)
        Dim t As New DXFData
        t.Clear()
        t.color = 7
        t.point.X = x : t.point.Y = y
        t.text = text
        t.height = 25
        vDXF.AddText(t)
    End Sub

    ''' <summary>
    ''' Writes the plan and the elevation of the column base (column section, base plate, anchors,
    ''' stiffeners, grout and footing, with their main dimensions) to a .dxf file chosen in
    ''' SaveDXFFile.
    ''' </summary>
    Private Sub Export_to_DXF()
        SaveDXFFile.Filter = "DXF files (*.dxf)|*.dxf"
        SaveDXFFile.DefaultExt = "dxf"
        ' If the dialog is cancelled, nothing is drawn and no file is written.
        If SaveDXFFile.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim vDXF As New DXFExport
        DrawDXF(vDXF)
        vDXF.SaveToFile(SaveDXFFile.FileName)
    End Sub

    Private Sub DrawDXF(ByRef vDXF As DXFExport)
        With Connection.Data
            Dim H As Double = .BasePlate.height
            Dim W As Double = .BasePlate.width
            Dim t As Double = .BasePlate.thickness
            Dim col As UILibrary.Membervalues = .Column
            Dim hc As Double = col.h, bc As Double = col.b
            ' A circular section uses its diameter for both sizes, so later offsets treat it as a
            ' d by d square.
            If col.isO2 Then hc = col.d : bc = col.d
            ' The footing runs from x0 - top to x0 + H + ar. Example: af = 1000, ar = 300 and H =
            ' 400 give top = 300.
            Dim top As Double = .af - .ar - H
            ' Plan: X along the plate height, Y along its width, plate centred at (0, 0).
            Dim x0 As Double = -H / 2, y0 As Double = W / 2
            DXFTitle(vDXF, x0 - top, y0 + .br + 60, If(LanguageIsGreek, "Κάτοψη", "Plan"))
            DXFRectangle(vDXF, x0 - top, y0 + .br, x0 - top + .af, y0 + .br - .bf, 8)
            DXFRectangle(vDXF, x0, y0, x0 + H, y0 - W, 5)
            ' (xc, yc) is the corner of the column section, offset by h_over and b_over from the
            ' plate corner.
            Dim xc As Double = x0 + .BasePlate.h_over, yc As Double = y0 - .BasePlate.b_over
            If col.isO Then
                Tubo1(vDXF, bc, hc, col.tf, col.tw, col.r, xc, yc)
            ElseIf col.isO2 Then
                Dim c As New DXFData
                ' The centre is the middle of the d by d square. The second circle reuses c and
                ' reduces the radius by the wall thickness t.
                c.Clear() : c.color = 2 : c.point.X = xc + hc / 2 : c.point.Y = yc - hc / 2 : c.radius = hc / 2
                vDXF.AddCircle(c)
                c.radius = hc / 2 - col.t
                vDXF.AddCircle(c)
            Else
                Column1(vDXF, hc, bc, col.tw, col.tf, col.r, xc + hc / 2, yc - bc / 2)
            End If
            If .UseOfStiffeners_yy Then
                ' Each stiffener runs from the plate edge to the column face, centred on the
                ' section's axis, with thickness tst.
                DXFRectangle(vDXF, x0, yc - bc / 2 - .tst / 2, xc, yc - bc / 2 + .tst / 2, 3)
                DXFRectangle(vDXF, xc + hc, yc - bc / 2 - .tst / 2, x0 + H, yc - bc / 2 + .tst / 2, 3)
            End If
            If .UseOfStiffeners_zz Then
                DXFRectangle(vDXF, xc + hc / 2 - .tst / 2, y0, xc + hc / 2 + .tst / 2, yc, 3)
                DXFRectangle(vDXF, xc + hc / 2 - .tst / 2, yc - bc, xc + hc / 2 + .tst / 2, y0 - W, 3)
            End If
            For Each p As PointF In AnchorPositions()
                Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, x0 + p.X, y0 - p.Y)
            Next
            ' The dimensions are offset 30 and 90 so the plate and footing lines do not overlap.
            ' HorDimLine draws only when both Y values are equal, which holds here.
            HorDimLine(vDXF, x0, y0 + .br + 30, x0 + H, y0 + .br + 30, CStr(H))
            HorDimLine(vDXF, x0 - top, y0 + .br + 90, x0 - top + .af, y0 + .br + 90, CStr(.af))
            VerDimLine(vDXF, x0 - top - 30, y0, x0 - top - 30, y0 - W, CStr(W))
            VerDimLine(vDXF, x0 - top - 90, y0 + .br, x0 - top - 90, y0 + .br - .bf, CStr(.bf))

            ' Elevation under the plan: footing top at yt, grout, plate, column stub and anchors.
            Dim yt As Double = y0 + .br - .bf - .hf - 400
            ' The elevation stacks upward from the footing top yt: grout of thickness tg, then the
            ' plate, then the column stub.
            Dim yp As Double = yt + .tg
            ' The stub is twice the section depth, but at least 400.
            Dim stub As Double = Max(2 * hc, 400)
            DXFTitle(vDXF, x0 - top, yt + .tg + t + stub + 40, If(LanguageIsGreek, "Όψη", "Elevation"))
            DXFRectangle(vDXF, x0 - top, yt, x0 - top + .af, yt - .hf, 8)
            DXFRectangle(vDXF, x0, yt, x0 + H, yp, 9)
            DXFRectangle(vDXF, x0, yp, x0 + H, yp + t, 5)
            DXFRectangle(vDXF, xc, yp + t, xc + hc, yp + t + stub, 2)
            ' For sections that are neither circular nor tube, an inner rectangle set in by tf on
            ' each side shows the flanges.
            If Not (col.isO Or col.isO2) Then
                DXFRectangle(vDXF, xc + col.tf, yp + t, xc + hc - col.tf, yp + t + stub, 2)
            End If
            If .UseOfStiffeners_yy Then
                DXFRectangle(vDXF, x0, yp + t, xc, yp + t + .hst, 3)
                DXFRectangle(vDXF, xc + hc, yp + t, x0 + H, yp + t + .hst, 3)
            End If
            Dim lb As Double = .Lb
            ' If CalcLb is set or Lb is not positive, the anchor length becomes the footing depth
            ' less the bar cover.
            If .CalcLb Or lb <= 0 Then lb = .hf - .barcover
            Dim done As New ArrayList
            For Each p As PointF In AnchorPositions()
                ' Anchors that share an X coincide in elevation, so each X is drawn once.
                If done.Contains(p.X) Then Continue For
                done.Add(p.X)
                ' The shaft runs from yt - lb up to the plate top, and Bolt2 stacks the washer,
                ' nut and bolt end above it.
                DXFRectangle(vDXF, x0 + p.X - .Bolts.d / 2, yt - lb, x0 + p.X + .Bolts.d / 2, yp + t, 4)
                Bolt2(vDXF, .Bolts.d, .Bolts.tn, .Bolts.tw, x0 + p.X, yp + t)
            Next
            HorDimLine(vDXF, x0, yt - .hf - 40, x0 + H, yt - .hf - 40, CStr(H))
            VerDimLine(vDXF, x0 - top - 40, yt, x0 - top - 40, yt - .hf, CStr(.hf))
            VerDimLine(vDXF, x0 + H + 40, yt, x0 + H + 40, yt - lb, CStr(Round(lb)))
        End With
    End Sub

End Class
