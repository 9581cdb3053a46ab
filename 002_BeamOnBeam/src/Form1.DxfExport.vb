Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the connection, in mm, into the .dxf file picked in SaveDXFFile. Left: the main beam
    ''' in section, with the secondary beam, the near cleat and its bolts in elevation. Right: the
    ''' secondary beam in section with both cleats, seen along its axis towards the main beam.
    ''' </summary>
    Private Sub Export_to_DXF()
        If SaveDXFFile.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim vDXF As New DXFExport
        Dim data As New DXFData
        Dim Corners = Sub(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
                          data.Clear()
                          data.color = 44
                          data.point.X = x1
                          data.point.Y = y1
                          data.point1.X = x2
                          data.point1.Y = y2
                      End Sub
        Dim Line = Sub(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
                       Corners(x1, y1, x2, y2)
                       vDXF.AddLine(data)
                   End Sub
        Dim Rect = Sub(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
                       Corners(x1, y1, x2, y2)
                       vDXF.AddRectangle(data)
                   End Sub

        With Connection.Data
            ' Secondary beam top, main web face and cleat top, as CreateKnot3 places them.
            Dim ys As Double = .MainBeam.h / 2 + Connection.w
            Dim ysb As Double = ys - .SecBeam.h
            Dim xw As Double = .MainBeam.tw / 2
            Dim yc As Double = ys - (Connection.c + .MainBeam.tf + Connection.w)
            Dim L As Double = .Legchannel.L
            Dim t As Double = .Legchannel.t
            Dim v As Double = Connection.u + .MainBeam.tf + Connection.w
            Dim xcope As Double = .MainBeam.b / 2 + 5
            Dim xe As Double = xw + 600
            Dim i, j As Integer

            ' Bolt pitches: rows over the cleat length, columns over each leg.
            Dim prs, pcs, prm, pcm As Double
            If .BoltsOnSec.Rows > 1 Then prs = (L - .BoltsOnSec.e2 - .BoltsOnSec.e2tonos) / (.BoltsOnSec.Rows - 1)
            If .BoltsOnSec.Columns > 1 Then pcs = (.Legchannel.b - .BoltsOnSec.e1 - .BoltsOnSec.e1tonos) / (.BoltsOnSec.Columns - 1)
            If .BoltsOnMain.Rows > 1 Then prm = (L - .BoltsOnMain.e2 - .BoltsOnMain.e2tonos) / (.BoltsOnMain.Rows - 1)
            If .BoltsOnMain.Columns > 1 Then pcm = (.Legchannel.d - .BoltsOnMain.e1 - .BoltsOnMain.e1tonos) / (.BoltsOnMain.Columns - 1)

            '--- View 1: main beam section, secondary beam elevation
            Column2(vDXF, .MainBeam.h, .MainBeam.b, .MainBeam.tw, .MainBeam.tf, .MainBeam.r, 0, 0)

            ' Flanges are cut back to xcope where the web is coped (top always, bottom when r > 0).
            Line(xcope, ys, xe, ys)
            Line(xcope, ys - .SecBeam.tf, xe, ys - .SecBeam.tf)
            Line(xcope, ys, xcope, ys - v)
            Line(xw, ys - v, xcope, ys - v)
            If Connection.r > 0 Then
                Line(xcope, ysb, xe, ysb)
                Line(xcope, ysb + .SecBeam.tf, xe, ysb + .SecBeam.tf)
                Line(xcope, ysb, xcope, ysb + Connection.r)
                Line(xw, ysb + Connection.r, xcope, ysb + Connection.r)
                Line(xw, ys - v, xw, ysb + Connection.r)
            Else
                Line(xw, ysb, xe, ysb)
                Line(xw, ysb + .SecBeam.tf, xe, ysb + .SecBeam.tf)
                Line(xw, ys - v, xw, ysb)
            End If
            Line(xe, ys, xe, ysb)

            ' Near cleat: leg on the secondary web, and the leg on the main web seen edge-on.
            Rect(xw, yc, xw + .Legchannel.b, yc - L)
            Rect(xw, yc, xw + t, yc - L)

            For i = 0 To .BoltsOnSec.Rows - 1
                For j = 0 To .BoltsOnSec.Columns - 1
                    Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, xw + .BoltsOnSec.e1tonos + j * pcs, yc - .BoltsOnSec.e2 - i * prs)
                Next
            Next

            ' Main web bolts in side view: nut left of the main web, head right of the cleat leg.
            For i = 0 To .BoltsOnMain.Rows - 1
                Dim yb As Double = yc - .BoltsOnMain.e2 - i * prm
                Bolt3(vDXF, .Bolts.dw, .Bolts.dn, .Bolts.d, .Bolts.tw, .Bolts.tn, .Bolts.th, 0, yb + xw, 0, yb - xw - t, 0, yb)
            Next

            VerDimLine(vDXF, xe + 60, yc - L, xe + 60, yc, CStr(L))
            VerDimLine(vDXF, xe + 60, yc, xe + 60, ys, CStr(ys - yc))
            HorDimLine(vDXF, xw, ysb - 60, xw + .Legchannel.b, ysb - 60, CStr(.Legchannel.b))

            '--- View 2: secondary beam section with both cleats
            Dim x2 As Double = xe + 300 + .Legchannel.d + .SecBeam.b / 2
            Dim xs As Double = .SecBeam.tw / 2

            ' The main beam behind, web seen face-on: its flange edges.
            Line(x2 - 400, .MainBeam.h / 2, x2 + 400, .MainBeam.h / 2)
            Line(x2 - 400, .MainBeam.h / 2 - .MainBeam.tf, x2 + 400, .MainBeam.h / 2 - .MainBeam.tf)
            Line(x2 - 400, -.MainBeam.h / 2, x2 + 400, -.MainBeam.h / 2)
            Line(x2 - 400, -.MainBeam.h / 2 + .MainBeam.tf, x2 + 400, -.MainBeam.h / 2 + .MainBeam.tf)

            Column2(vDXF, .SecBeam.h, .SecBeam.b, .SecBeam.tw, .SecBeam.tf, .SecBeam.r, ys - .SecBeam.h / 2, x2)

            ' Each cleat: the leg on the main web face-on, the leg on the secondary web edge-on.
            Rect(x2 + xs, yc, x2 + xs + .Legchannel.d, yc - L)
            Rect(x2 + xs, yc, x2 + xs + t, yc - L)
            Rect(x2 - xs, yc, x2 - xs - .Legchannel.d, yc - L)
            Rect(x2 - xs, yc, x2 - xs - t, yc - L)

            For i = 0 To .BoltsOnMain.Rows - 1
                For j = 0 To .BoltsOnMain.Columns - 1
                    Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, x2 + xs + .BoltsOnMain.e1tonos + j * pcm, yc - .BoltsOnMain.e2 - i * prm)
                    Bolt1(vDXF, .Bolts.d, .Bolts.dw, .Bolts.dn, x2 - xs - .BoltsOnMain.e1tonos - j * pcm, yc - .BoltsOnMain.e2 - i * prm)
                Next
            Next

            ' Secondary web bolts in side view through cleat, web and cleat.
            For i = 0 To .BoltsOnSec.Rows - 1
                Dim yb As Double = yc - .BoltsOnSec.e2 - i * prs
                Bolt3(vDXF, .Bolts.dw, .Bolts.dn, .Bolts.d, .Bolts.tw, .Bolts.tn, .Bolts.th, x2, yb + xs + t, x2, yb - xs - t, x2, yb)
            Next

            HorDimLine(vDXF, x2 + xs, ysb - 60, x2 + xs + .Legchannel.d, ysb - 60, CStr(.Legchannel.d))
        End With

        vDXF.SaveToFile(SaveDXFFile.FileName)
    End Sub

End Class
