' Draws one bolted assembly in side view into a DXF export: a washer and hex nut stacked up from
' (x, y), the threaded end standing above the nut, a second washer and hex head stacked down from
' (x1, y1), and two shank lines joining the stacks. Bolt3 is the only method here. It reads the
' size string in Connection.Data.Bolts.Type to pick fixed per-size offsets and radii, while widths
' and thicknesses arrive as parameters. Each coordinate passes with xc and yc through Transform_x
' and Transform_y before it reaches vDXF. One DXFData object is cleared and refilled for every
' rectangle, arc and line, all in color 1.
Option Strict Off
Option Explicit On

Imports System.Math
Imports ECCalculations
Imports LicenseValidator
Imports Tao.OpenGl

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Drawing code"

    ''' <summary>
    ''' Adds entities to vDXF in a fixed order: the nut-side washer, the nut arcs and edges, the
    ''' thread profile and its cross lines, the head-side washer, the head arcs and edges, and last
    ''' the shank. dw_bolt, dn_bolt and d_bolt set the washer, hex and shank widths about the centre
    ''' line. tw_bolt, tn_bolt and th_bolt set the washer, nut and head thicknesses. The nut stack
    ''' spans y to y + tw_bolt + tn_bolt and the head stack spans y1 − tw_bolt − th_bolt to y1, so
    ''' the shank drawn from y to y1 joins them.
    ''' </summary>
    Private Sub Bolt3(ByRef vDXF As DXF.DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, ByVal tw_bolt As Double, ByVal tn_bolt As Double, ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal xc As Double, ByVal yc As Double)
        ' Steps of the thread profile's left edge, taken in order upward from the nut's far face:
        ' each lYn is a rise and each lXn a sideways move, where a positive move points toward the
        ' axis.
        Dim lY1, lX2, lY2, lX3, lY3, lY4, lX5, lY5, lX6, lY6, lY7, lX8, lY8, lX9, lY9 As Double
        ' The same steps for the right edge; its sideways moves are subtracted, so a positive rXn
        ' also points toward the axis.
        Dim rY1, rX2, rY2, rX3, rY3, rY4, rX5, rY5, rX6, rY6, rY7, rX8, rY8, rX9, rY9 As Double
        ' Offsets for the slanted cross lines over the thread, measured from points on the two
        ' profile edges or from the nut's far face.
        Dim hX1, hX2, hY2, hX3, hY3, hY4, hX5, hY5, hY6, hX7, hX8, hX9, hY9, hY10, hY11, hY12, hY13 As Double
        Dim hThread As Double
        ' leftArcR is the radius of the two outer arcs on each hex face and midArcR the radius of the wider
        ' middle arc. rightArcR is set equal to leftArcR in every row, so the right-hand arcs always match the
        ' left.
        Dim leftArcR, midArcR, rightArcR As Double
        Dim boltType As String
        ' Reused for every entity. Each block starts with Clear and sets Color = 1, then fills
        ' only the fields that entity needs before the matching Add call reads it.
        Dim dxfData As New DXF.DXFData()
        'Рисуем ребро
        dxfData.Clear()
        dxfData.Color = 1
        ' Washer under the nut: the corners (x − dw_bolt/2, y + tw_bolt) and (x + dw_bolt/2, y)
        ' are diagonally opposite, so the rectangle is dw_bolt wide and tw_bolt high, centred on
        ' x.
        dxfData.Point.X = Transform_x(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        dxfData.Point.Y = Transform_y(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        dxfData.Point1.X = Transform_x(x + dw_bolt / 2, y, xc, yc)
        dxfData.Point1.Y = Transform_y(x + dw_bolt / 2, y, xc, yc)
        vDXF.AddRectangle(dxfData)
        'Устройство болтов
        boltType = Connection.Data.Bolts.Type
        ' Each row holds absolute drawing offsets for one size. They don't scale with d_bolt or
        ' dn_bolt, so for a given size the thread teeth and cross lines keep their lengths
        ' whatever widths are passed.
        If boltType = "M12" Then
            leftArcR = 3.8
            midArcR = 13.8
            rightArcR = leftArcR
            ' For M12 the left rises lY1 through lY9 total 6.9, and its sideways steps net +1.6
            ' (0.9 − 0.9 + 0.9 − 0.9 + 0.9 + 0.7). The right rises also total 6.9 and net 1.6
            ' toward the axis, so the line across the thread tip is level and centred on x.
            lY1 = 0.4
            lX2 = 0.9
            lY2 = 0.7
            lX3 = 0.9
            lY3 = 1.1
            lY4 = 0.5
            lX5 = 0.9
            lY5 = 0.7
            lX6 = 0.9
            lY6 = 1.1
            lY7 = 0.5
            lX8 = 0.9
            lY8 = 0.7
            lX9 = 0.7
            lY9 = 1.2
            hThread = 8.7
            ' The M12 right edge starts with rY1 = 0.2 against lY1 = 0.4, so its teeth sit at
            ' different heights from the left edge's teeth.
            rY1 = 0.2
            rX2 = 0.9
            rY2 = 1.1
            rX3 = 0.9
            rY3 = 0.7
            rY4 = 0.5
            rX5 = 0.9
            rY5 = 1.1
            rX6 = 0.9
            rY6 = 0.7
            rY7 = 0.5
            rX8 = 1
            rY8 = 1.1
            rX9 = 0.6
            rY9 = 1
            ' hX1, hX2 and hY2 shape the two short lines near the tip. hX3 to hY6 shape the long
            ' slanted pairs from the left edge, hX7 and hX8 the lines that land on the nut's far
            ' face, and hX9 to hY13 the lines that end hX9 in from the right edge.
            hX1 = 4.2
            hX2 = 2.6
            hY2 = 0.5
            hX3 = 7.7
            hY3 = 1.6
            hY4 = 0.5
            hX5 = 7.7
            hY5 = 1.6
            hY6 = 0.5
            hX7 = 1.9
            hX8 = 4.2
            hX9 = 1.8
            hY9 = 0.5
            hY10 = 2.3
            hY11 = 2.8
            hY12 = 4.5
            hY13 = 5
        ElseIf boltType = "M16" Then
            ' In the M16 row the two edges don't end level: the left rises total 9.1 and the right
            ' rises total 9.0, so the tip line drops 0.1 from left to right.
            leftArcR = 5.1
            midArcR = 18.3
            rightArcR = leftArcR
            lY1 = 0.5
            lX2 = 1.3
            lY2 = 1
            lX3 = 1.3
            lY3 = 1.4
            lY4 = 0.6
            lX5 = 1.3
            lY5 = 1
            lX6 = 1.3
            lY6 = 1.4
            lY7 = 0.6
            lX8 = 1.3
            lY8 = 1
            lX9 = 0.9
            lY9 = 1.6
            hThread = 11.7
            rY1 = 0.2
            rX2 = 1.3
            rY2 = 1.4
            rX3 = 1.3
            rY3 = 1
            rY4 = 0.6
            rX5 = 1.3
            rY5 = 1.4
            rX6 = 1.3
            rY6 = 1
            rY7 = 0.6
            rX8 = 1.3
            rY8 = 1.5
            rX9 = 0.8
            rY9 = 1.3
            hX1 = 5.6
            hX2 = 3.4
            hY2 = 0.6
            hX3 = 10.3
            hY3 = 2.1
            hY4 = 0.6
            hX5 = 10.3
            hY5 = 2.1
            hY6 = 0.6
            hX7 = 2.6
            hX8 = 5.6
            hX9 = 2.3
            hY9 = 0.6
            hY10 = 3
            hY11 = 3.7
            hY12 = 6.1
            hY13 = 6.7
        ElseIf boltType = "M20" Then
            leftArcR = 6.4
            midArcR = 23.2
            rightArcR = leftArcR
            lY1 = 0.6
            lX2 = 1.6
            lY2 = 1.2
            lX3 = 1.6
            lY3 = 1.8
            lY4 = 0.8
            lX5 = 1.6
            lY5 = 1.2
            lX6 = 1.6
            lY6 = 1.8
            lY7 = 0.8
            lX8 = 1.6
            lY8 = 1.2
            lX9 = 1.1
            lY9 = 2
            hThread = 14.6
            rY1 = 0.3
            rX2 = 1.6
            rY2 = 1.8
            rX3 = 1.6
            rY3 = 1.2
            rY4 = 0.8
            rX5 = 1.6
            rY5 = 1.8
            rX6 = 1.6
            rY6 = 1.2
            rY7 = 0.8
            rX8 = 1.7
            rY8 = 1.9
            rX9 = 1
            rY9 = 1.7
            hX1 = 7
            hX2 = 4.3
            hY2 = 0.8
            hX3 = 12.8
            hY3 = 2.6
            hY4 = 0.8
            hX5 = 12.8
            hY5 = 2.6
            hY6 = 0.8
            hX7 = 3.2
            hX8 = 7
            hX9 = 2.9
            hY9 = 0.8
            hY10 = 3.8
            hY11 = 4.6
            hY12 = 7.6
            hY13 = 8.4
        ElseIf boltType = "M22" Then
            ' M22 and M24 share leftArcR = 8.8, but their midArcR differs, 32.2 against 32.1.
            leftArcR = 8.8
            midArcR = 32.2
            rightArcR = leftArcR
            lY1 = 0.7
            lX2 = 1.7
            lY2 = 1.3
            lX3 = 1.7
            lY3 = 2
            lY4 = 0.9
            lX5 = 1.7
            lY5 = 1.3
            lX6 = 1.7
            lY6 = 2
            lY7 = 0.9
            lX8 = 1.7
            lY8 = 1.3
            lX9 = 1.2
            lY9 = 2.2
            hThread = 16.1
            rY1 = 0.3
            rX2 = 1.7
            rY2 = 2
            rX3 = 1.7
            rY3 = 1.3
            rY4 = 0.9
            rX5 = 1.7
            rY5 = 2
            rX6 = 1.7
            rY6 = 1.3
            rY7 = 0.9
            rX8 = 1.8
            rY8 = 2.1
            rX9 = 1.1
            rY9 = 1.9
            hX1 = 7.7
            hX2 = 4.7
            hY2 = 0.9
            hX3 = 14.1
            hY3 = 2.8
            hY4 = 0.9
            hX5 = 14.1
            hY5 = 2.8
            hY6 = 0.9
            hX7 = 3.6
            hX8 = 7.7
            hX9 = 3.2
            hY9 = 0.9
            hY10 = 4.2
            hY11 = 5.1
            hY12 = 8.3
            hY13 = 9.2
        ElseIf boltType = "M24" Then
            leftArcR = 8.8
            midArcR = 32.1
            rightArcR = leftArcR
            lY1 = 0.7
            lX2 = 1.9
            lY2 = 1.4
            lX3 = 1.9
            lY3 = 2.1
            lY4 = 1
            lX5 = 1.9
            lY5 = 1.4
            lX6 = 1.9
            lY6 = 2.1
            lY7 = 1
            lX8 = 1.9
            lY8 = 1.4
            lX9 = 1.4
            lY9 = 2.4
            hThread = 17.5
            rY1 = 0.3
            rX2 = 1.9
            rY2 = 2.1
            rX3 = 1.9
            rY3 = 1.4
            rY4 = 1
            rX5 = 1.9
            rY5 = 2.1
            rX6 = 1.9
            rY6 = 1.4
            rY7 = 1
            rX8 = 2
            rY8 = 2.3
            rX9 = 1.2
            rY9 = 2
            hX1 = 8.3
            hX2 = 3.9
            hY2 = 1
            hX3 = 14.1
            hY3 = 3.1
            hY4 = 1
            hX5 = 14.1
            hY5 = 3.1
            hY6 = 1
            hX7 = 3.9
            hX8 = 8.3
            hX9 = 3.5
            hY9 = 1
            hY10 = 4.5
            hY11 = 5.5
            hY12 = 9.1
            hY13 = 10
        ElseIf boltType = "M27" Then
            leftArcR = 10
            midArcR = 36.6
            rightArcR = leftArcR
            lY1 = 0.8
            lX2 = 2.1
            lY2 = 1.6
            lX3 = 2.1
            lY3 = 2.4
            lY4 = 1.1
            lX5 = 2.1
            lY5 = 1.6
            lX6 = 2.1
            lY6 = 2.4
            lY7 = 1.1
            lX8 = 2.1
            lY8 = 1.6
            lX9 = 1.5
            lY9 = 2.7
            hThread = 19.7
            rY1 = 0.4
            rX2 = 2.1
            rY2 = 2.4
            rX3 = 2.1
            rY3 = 1.6
            rY4 = 1.1
            rX5 = 2.1
            rY5 = 2.4
            rX6 = 2.1
            rY6 = 1.6
            rY7 = 1.1
            rX8 = 2.2
            rY8 = 2.5
            rX9 = 1.4
            rY9 = 2.3
            hX1 = 9.4
            hX2 = 5.8
            hY2 = 1.1
            hX3 = 17.3
            hY3 = 3.5
            hY4 = 1.1
            hX5 = 17.3
            hY5 = 3.5
            hY6 = 1.1
            hX7 = 4.4
            hX8 = 9.4
            hX9 = 3.9
            hY9 = 1.1
            hY10 = 5.1
            hY11 = 6.2
            hY12 = 10.2
            hY13 = 11.3
        ElseIf boltType = "M30" Then
            leftArcR = 10.8
            midArcR = 39.8
            rightArcR = leftArcR
            lY1 = 0.9
            lX2 = 2.4
            lY2 = 1.8
            lX3 = 2.4
            lY3 = 2.7
            lY4 = 1.2
            lX5 = 2.4
            lY5 = 1.8
            lX6 = 2.4
            lY6 = 2.7
            lY7 = 1.2
            lX8 = 2.4
            lY8 = 1.8
            lX9 = 1.7
            lY9 = 3.1
            hThread = 21.9
            rY1 = 0.4
            rX2 = 2.4
            rY2 = 2.7
            rX3 = 2.4
            rY3 = 1.8
            rY4 = 1.2
            rX5 = 2.4
            rY5 = 2.7
            rX6 = 2.4
            rY6 = 1.8
            rY7 = 1.2
            rX8 = 2.5
            rY8 = 2.8
            rX9 = 1.6
            rY9 = 2.5
            hX1 = 10.4
            hX2 = 6.4
            hY2 = 1.2
            hX3 = 19.2
            hY3 = 3.9
            hY4 = 1.2
            hX5 = 19.2
            hY5 = 3.9
            hY6 = 1.2
            hX7 = 4.8
            hX8 = 10.4
            hX9 = 4.4
            hY9 = 1.2
            hY10 = 5.7
            hY11 = 6.9
            hY12 = 11.4
            hY13 = 12.6
        ElseIf boltType = "M36" Then
            ' Apart from leftArcR and midArcR, the M36 row repeats the M30 values, so those two
            ' sizes draw the same thread profile and cross lines.
            leftArcR = 14.2
            midArcR = 52.9
            rightArcR = leftArcR
            lY1 = 0.9
            lX2 = 2.4
            lY2 = 1.8
            lX3 = 2.4
            lY3 = 2.7
            lY4 = 1.2
            lX5 = 2.4
            lY5 = 1.8
            lX6 = 2.4
            lY6 = 2.7
            lY7 = 1.2
            lX8 = 2.4
            lY8 = 1.8
            lX9 = 1.7
            lY9 = 3.1
            hThread = 21.9
            rY1 = 0.4
            rX2 = 2.4
            rY2 = 2.7
            rX3 = 2.4
            rY3 = 1.8
            rY4 = 1.2
            rX5 = 2.4
            rY5 = 2.7
            rX6 = 2.4
            rY6 = 1.8
            rY7 = 1.2
            rX8 = 2.5
            rY8 = 2.8
            rX9 = 1.6
            rY9 = 2.5
            hX1 = 10.4
            hX2 = 6.4
            hY2 = 1.2
            hX3 = 19.2
            hY3 = 3.9
            hY4 = 1.2
            hX5 = 19.2
            hY5 = 3.9
            hY6 = 1.2
            hX7 = 4.8
            hX8 = 10.4
            hX9 = 4.4
            hY9 = 1.2
            hY10 = 5.7
            hY11 = 6.9
            hY12 = 11.4
            hY13 = 12.6
        End If
        'Internal Surface
        dxfData.Clear()
        ' The nut is drawn as six arcs, three on each face, then a line along the far face and
        ' four vertical edges. All six arc centres are set in from a face by their own radius.
        dxfData.Color = 1
        ' Centre x is dn_bolt/(2√3) + dn_bolt/(4√3) = 3·dn_bolt/(4√3), midway between the face
        ' edge at dn_bolt/(2√3) and the corner at dn_bolt/√3. With dn_bolt = 18 these are 7.794,
        ' 5.196 and 10.392. The centre is set in from the nut's far face by the radius leftArcR.
        dxfData.Point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + tn_bolt - leftArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + tn_bolt - leftArcR, xc, yc)
        dxfData.Radius = leftArcR
        ' A sweep from 137° to 223° covers 86° centred on 180°, so the arc lies on the −x side of
        ' its centre.
        dxfData.StartAngle = 137
        dxfData.EndAngle = 223
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The middle arc sits on the axis with the larger radius midArcR; for M12 that is 13.8 against
        ' leftArcR = 3.8. Its centre is set in from the far face by midArcR.
        dxfData.Point.X = Transform_x(x, y + tw_bolt + tn_bolt - midArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x, y + tw_bolt + tn_bolt - midArcR, xc, yc)
        ' The middle arcs sweep only 44° about 180°. For M12 this spans 2·13.8·sin 22° ≈ 10.3
        ' across the chord, against 2·3.8·sin 43° ≈ 5.2 for each outer arc.
        dxfData.StartAngle = 158
        dxfData.EndAngle = 202
        dxfData.Radius = midArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Mirror of the left outer arc about x. It uses rightArcR, which equals leftArcR in every row.
        dxfData.Point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + tn_bolt - rightArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + tn_bolt - rightArcR, xc, yc)
        dxfData.StartAngle = 137
        dxfData.EndAngle = 223
        dxfData.Radius = rightArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Near-face arcs are centred leftArcR above y + tw_bolt, the top of the washer, rather than
        ' below the far face.
        dxfData.Point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + leftArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + leftArcR, xc, yc)
        ' 317° to 403° is the same 86° sweep turned to centre on 360°, so the arc lies on the +x
        ' side. 403 is 43° past a full turn, which keeps EndAngle above StartAngle.
        dxfData.StartAngle = 317
        dxfData.EndAngle = 403
        dxfData.Radius = leftArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The near-face middle arc is centred midArcR above the washer top (13.8 for M12),
        ' mirroring the far-face one.
        dxfData.Point.X = Transform_x(x, y + tw_bolt + midArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x, y + tw_bolt + midArcR, xc, yc)
        ' 338° to 382° is the 44° middle sweep centred on 0°. 382 is 22° past a full turn.
        dxfData.StartAngle = 338
        dxfData.EndAngle = 382
        dxfData.Radius = midArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Right near-face arc: the left one shifted to +3·dn_bolt/(4√3), still using rightArcR.
        dxfData.Point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + rightArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + rightArcR, xc, yc)
        dxfData.StartAngle = 317
        dxfData.EndAngle = 403
        dxfData.Radius = rightArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Line across the nut's far face between the two outer arc centres, from −3·dn_bolt/(4√3)
        ' to +3·dn_bolt/(4√3) about x. For dn_bolt = 18 that is ±7.794.
        dxfData.Point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point1.X = Transform_x(x + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point1.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        ' Four vertical edges follow, at x − dn_bolt/√3, x − dn_bolt/(2√3), x + dn_bolt/(2√3) and
        ' x + dn_bolt/√3. For dn_bolt = 18 these are −10.392, −5.196, +5.196 and +10.392.
        dxfData.Color = 1
        ' ±dn_bolt/√3 is half the across-corners width of a hexagon whose across-flats width is
        ' dn_bolt. Sin(a)/(Sqrt(2)·Sqrt(1 − Cos(a))) equals Cos(a/2) by the half-angle identity,
        ' so each vertical edge stops leftArcR·(1 − Cos(a/2)) short of both nut faces.
        dxfData.Point.X = Transform_x(x - dn_bolt / Sqrt(3.0#), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point.Y = Transform_y(x - dn_bolt / Sqrt(3.0#), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.X = Transform_x(x - dn_bolt / Sqrt(3.0#), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.Y = Transform_y(x - dn_bolt / Sqrt(3.0#), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Same vertical span as the corner edge, moved in to the face edge at dn_bolt/(2√3).
        dxfData.Point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3.0#)), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3.0#)), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.X = Transform_x(x - dn_bolt / (2 * Sqrt(3.0#)), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3.0#)), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Mirror of the inner left edge at +dn_bolt/(2√3).
        dxfData.Point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3.0#)), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3.0#)), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.X = Transform_x(x + dn_bolt / (2 * Sqrt(3.0#)), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3.0#)), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Mirror of the left corner edge at +dn_bolt/√3.
        dxfData.Point.X = Transform_x(x + dn_bolt / Sqrt(3.0#), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point.Y = Transform_y(x + dn_bolt / Sqrt(3.0#), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.X = Transform_x(x + dn_bolt / Sqrt(3.0#), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.Y = Transform_y(x + dn_bolt / Sqrt(3.0#), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Left thread edge: nine segments chained end to end, each starting where the last one
        ' ended. Every endpoint is the running sum of the lX and lY steps from (x − d_bolt/2, y +
        ' tw_bolt + tn_bolt), first rising lY1 on the shank edge.
        dxfData.Point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + lY1, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + lY1, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The first tooth moves lX2 toward the axis while rising lY2, then lX3 back out while
        ' rising lY3. lX2 = lX3 in every row, so the edge returns to x − d_bolt/2 after each pair.
        dxfData.Point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + lY1, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + lY1, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2, y + tw_bolt + tn_bolt + lY1 + lY2, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2, y + tw_bolt + tn_bolt + lY1 + lY2, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2, y + tw_bolt + tn_bolt + lY1 + lY2, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2, y + tw_bolt + tn_bolt + lY1 + lY2, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' A plain rise of lY4 on the shank edge separates the first tooth from the second.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The second tooth takes lX5 in and lX6 back out, and lX5 = lX6 in every row.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' A plain rise of lY7 leads into the last two steps.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Both closing steps move toward the axis, by lX8 and then lX9. The edge therefore ends
        ' inward of x − d_bolt/2, by 1.6 for M12.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The last step (0.7 across and 1.2 up for M12) reaches the left end of the tip line.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + lX9, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8 + lY9, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + lX9, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8 + lY9, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The right edge repeats the chain from (x + d_bolt/2, far face) with the rX and rY steps,
        ' first rising rY1.
        dxfData.Point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + rY1, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + rY1, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The first right tooth moves rX2 toward the axis, then rX3 back out. rX2 = rX3 in every
        ' row, so the edge returns to x + d_bolt/2.
        dxfData.Point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + rY1, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + rY1, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2, y + tw_bolt + tn_bolt + rY1 + rY2, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2, y + tw_bolt + tn_bolt + rY1 + rY2, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2, y + tw_bolt + tn_bolt + rY1 + rY2, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2, y + tw_bolt + tn_bolt + rY1 + rY2, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' A plain rise of rY4 on the shank edge.
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The second right tooth takes rX5 in and rX6 back out, and rX5 = rX6 in every row.
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' A plain rise of rY7 before the closing steps.
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' rX8 and rX9 both move toward the axis. For M12 they total 1.6, matching the left edge's
        ' net inward move.
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6 - rX8, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7 + rY8, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6 - rX8, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7 + rY8, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6 - rX8, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7 + rY8, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6 - rX8, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7 + rY8, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6 - rX8 - rX9, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7 + rY8 + rY9, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6 - rX8 - rX9, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7 + rY8 + rY9, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The tip line joins the two chain ends. Its endpoints repeat the full sums from both
        ' chains, so any change to a step has to be made both in its chain and here.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + lX9, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8 + lY9, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + lX9, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8 + lY9, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6 - rX8 - rX9, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7 + rY8 + rY9, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6 - rX8 - rX9, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7 + rY8 + rY9, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' From here on, each cross line starts at a point on a profile edge. This one runs from
        ' the first left point, far face + lY1, down to the far face hX7 in from the left edge:
        ' for M12, from a height of 0.4 down to 0 over 1.9 across.
        dxfData.Point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + lY1, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + lY1, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + hX7, y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + hX7, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' From the first left tooth tip at far face + lY1 + lY2 (1.1 for M12) down to the far
        ' face, hX7 + hX8 in from the left edge (6.1 for M12).
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2, y + tw_bolt + tn_bolt + lY1 + lY2, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2, y + tw_bolt + tn_bolt + lY1 + lY2, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + hX7 + hX8, y + tw_bolt + tn_bolt, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + hX7 + hX8, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The first long slanted pair starts at the top and the foot of the lY4 rise, and both
        ' lines end hX5 across. For M12 the upper line falls from 2.7 to 1.1 and the lower from
        ' 2.2 to 0.6, each over 7.7. The two stay parallel because hY6 equals lY4 in every row.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + hX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 - hY5, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + hX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 - hY5, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + hX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 - hY5 - hY6, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + hX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 - hY5 - hY6, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' From the second left tooth tip (lY1 to lY5, 3.4 for M12) across the shank to the first
        ' right tooth tip (rY1 + rY2, 1.3 for M12).
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2, y + tw_bolt + tn_bolt + rY1 + rY2, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2, y + tw_bolt + tn_bolt + rY1 + rY2, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The second slanted pair is built like the first but starts at the lY7 rise and uses hX3,
        ' hY3 and hY4. hY4 equals lY7 and hX3 equals hX5 in every row, so it runs parallel to the
        ' first pair.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + hX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 - hY3, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + hX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 - hY3, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + hX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 - hY3 - hY4, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + hX3, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 - hY3 - hY4, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' From the left edge's eighth point (5.7 for M12) across to the right edge's fifth point
        ' (rY1 to rY5, 3.6 for M12).
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Two short lines near the tip share this start, hX1 in from the left edge's eighth point:
        ' one is level and the other drops hY2 over hX2. For M12 both run from x − d_bolt/2 + 5.1
        ' to + 7.7 at a height of 5.7, and the second ends at 5.2.
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + hX1, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + hX1, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + hX1 + hX2, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + hX1 + hX2, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + hX1, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + hX1, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + hX1 + hX2, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8 - hY2, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2 + lX2 - lX3 + lX5 - lX6 + lX8 + hX1 + hX2, y + tw_bolt + tn_bolt + lY1 + lY2 + lY3 + lY4 + lY5 + lY6 + lY7 + lY8 - hY2, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Five lines from the right edge all end on the vertical x + d_bolt/2 − hX9, at heights
        ' hY9 to hY13 above the far face. For M12 that is 1.8 in, at 0.5, 2.3, 2.8, 4.5 and 5.
        ' This first one starts at rY1.
        dxfData.Point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + rY1, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + rY1, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY9, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY9, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Starts at the foot of the rY4 rise (2.0 for M12) and rises to hY10 = 2.3.
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY10, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY10, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Starts at the top of the rY4 rise (2.5 for M12) and rises to hY11 = 2.8.
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY11, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY11, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Starts at the foot of the rY7 rise (4.3 for M12) and rises to hY12 = 4.5.
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY12, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY12, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Starts at the top of the rY7 rise (4.8 for M12) and rises to hY13 = 5.
        dxfData.Point.X = Transform_x(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2 - rX2 + rX3 - rX5 + rX6, y + tw_bolt + tn_bolt + rY1 + rY2 + rY3 + rY4 + rY5 + rY6 + rY7, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY13, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2 - hX9, y + tw_bolt + tn_bolt + hY13, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Head-side washer, centred on x1 and hanging below y1, with diagonally opposite corners
        ' (x1 − dw_bolt/2, y1) and (x1 + dw_bolt/2, y1 − tw_bolt).
        dxfData.Point.X = Transform_x(x1 - dw_bolt / 2, y1, xc, yc)
        dxfData.Point.Y = Transform_y(x1 - dw_bolt / 2, y1, xc, yc)
        dxfData.Point1.X = Transform_x(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        dxfData.Point1.Y = Transform_y(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        vDXF.AddRectangle(dxfData)

        ' Sets the head's arc radii from the same type string to the values the first selection
        ' gave, so the head and nut arcs match for each size. An unmatched type again leaves them
        ' at 0.
        If boltType = "M12" Then
            leftArcR = 3.8
            midArcR = 13.8
            rightArcR = leftArcR
        ElseIf boltType = "M16" Then
            leftArcR = 5.1
            midArcR = 18.3
            rightArcR = leftArcR
        ElseIf boltType = "M20" Then
            leftArcR = 6.4
            midArcR = 23.2
            rightArcR = leftArcR
        ElseIf boltType = "M22" Then
            leftArcR = 8.8
            midArcR = 32.2
            rightArcR = leftArcR
        ElseIf boltType = "M24" Then
            leftArcR = 8.8
            midArcR = 32.1
            rightArcR = leftArcR
        ElseIf boltType = "M27" Then
            leftArcR = 10
            midArcR = 36.6
            rightArcR = leftArcR
        ElseIf boltType = "M30" Then
            leftArcR = 10.8
            midArcR = 39.8
            rightArcR = leftArcR
        ElseIf boltType = "M36" Then
            leftArcR = 14.2
            midArcR = 52.9
            rightArcR = leftArcR
        End If
        'Internal Surface
        dxfData.Clear()
        dxfData.Color = 1
        ' Head arcs: the first three are centred below the washer face y1 − tw_bolt and use the
        ' 137°–223° and 158°–202° sweeps. The next three sit above the head's far face y1 −
        ' tw_bolt − th_bolt and use the 317°–403° and 338°–382° sweeps. This is the nut's order
        ' reversed, since the head stack grows downward.
        dxfData.Point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - leftArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - leftArcR, xc, yc)
        dxfData.Radius = leftArcR
        dxfData.StartAngle = 137
        dxfData.EndAngle = 223
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The middle arc, centred on x1 and set midArcR below the washer face.
        dxfData.Point.X = Transform_x(x1, y1 - tw_bolt - midArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x1, y1 - tw_bolt - midArcR, xc, yc)
        dxfData.StartAngle = 158
        dxfData.EndAngle = 202
        dxfData.Radius = midArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - rightArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - rightArcR, xc, yc)
        dxfData.StartAngle = 137
        dxfData.EndAngle = 223
        dxfData.Radius = rightArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Far-face arcs are centred leftArcR, midArcR and rightArcR above y1 − tw_bolt − th_bolt.
        dxfData.Point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt + leftArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt + leftArcR, xc, yc)
        dxfData.StartAngle = 317
        dxfData.EndAngle = 403
        dxfData.Radius = leftArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x1, y1 - tw_bolt - th_bolt + midArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x1, y1 - tw_bolt - th_bolt + midArcR, xc, yc)
        dxfData.StartAngle = 338
        dxfData.EndAngle = 382
        dxfData.Radius = midArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt + rightArcR, xc, yc)
        dxfData.Point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt + rightArcR, xc, yc)
        dxfData.StartAngle = 317
        dxfData.EndAngle = 403
        dxfData.Radius = rightArcR
        vDXF.AddArc(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Line across the head's far face, spanning between the outer arc centres as on the nut.
        dxfData.Point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt, xc, yc)
        dxfData.Point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3.0#)) - dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt, xc, yc)
        dxfData.Point1.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt, xc, yc)
        dxfData.Point1.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3.0#)) + dn_bolt / (4 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        ' The head's edges use the nut's four x offsets, now about x1. Point is the far-face end
        ' and Point1 the washer end.
        dxfData.Color = 1
        ' The same leftArcR·(1 − Cos(a/2)) set-in as on the nut, measured up from the head's far face
        ' and down from its near face.
        dxfData.Point.X = Transform_x(x1 - dn_bolt / Sqrt(3.0#), y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point.Y = Transform_y(x1 - dn_bolt / Sqrt(3.0#), y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.X = Transform_x(x1 - dn_bolt / Sqrt(3.0#), y1 - tw_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.Y = Transform_y(x1 - dn_bolt / Sqrt(3.0#), y1 - tw_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3.0#)), y1 - tw_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3.0#)), y1 - tw_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3.0#)), y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3.0#)), y1 - tw_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3.0#)), y1 - tw_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        dxfData.Point.X = Transform_x(x1 + dn_bolt / Sqrt(3.0#), y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point.Y = Transform_y(x1 + dn_bolt / Sqrt(3.0#), y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.X = Transform_x(x1 + dn_bolt / Sqrt(3.0#), y1 - tw_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dxfData.Point1.Y = Transform_y(x1 + dn_bolt / Sqrt(3.0#), y1 - tw_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' The shank edges run from y, under the nut washer, to y1, over the head washer, at x ±
        ' d_bolt/2. They use x rather than x1, so they line up with the head only when x1 equals
        ' x.
        dxfData.Point.X = Transform_x(x - d_bolt / 2, y, xc, yc)
        dxfData.Point.Y = Transform_y(x - d_bolt / 2, y, xc, yc)
        dxfData.Point1.X = Transform_x(x - d_bolt / 2, y1, xc, yc)
        dxfData.Point1.Y = Transform_y(x - d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(dxfData)

        dxfData.Clear()
        dxfData.Color = 1
        ' Right shank edge, the mirror of the left one at x + d_bolt/2.
        dxfData.Point.X = Transform_x(x + d_bolt / 2, y, xc, yc)
        dxfData.Point.Y = Transform_y(x + d_bolt / 2, y, xc, yc)
        dxfData.Point1.X = Transform_x(x + d_bolt / 2, y1, xc, yc)
        dxfData.Point1.Y = Transform_y(x + d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(dxfData)

    End Sub

#End Region

End Class
