' Draws a side view of a bolted joint into a DXF export. The drawing has two plates tw_bolt thick,
' a hex part of depth tn_bolt on the first plate with a stepped threaded end beyond it, a nut of
' depth th_bolt on the second plate, and the shank between the plates. Bolt3 builds every point in
' local coordinates around (x, y) or (x1, y1), passes it through Transform_x and Transform_y with
' xc and yc, and hands vDXF a rectangle, arc or line. Fixed per-size offsets come from a lookup on
' the Bolt_Type string, while the widths come from dw_bolt, dn_bolt and d_bolt. One DXFData object
' is cleared and refilled for each entity, so each entity is added before the next one is
' prepared.
Imports System.Math
Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parameters are used as follows: dw_bolt and tw_bolt are the width and thickness of both
    ''' plate rectangles. dn_bolt sets the width of both hex parts and d_bolt the shank width.
    ''' tn_bolt is the depth of the part on the first plate and th_bolt the depth of the nut. xc and
    ''' yc are only forwarded to Transform_x and Transform_y. The first plate and everything on it
    ''' grow toward +y from y, while the second plate and the nut grow toward -y from y1, and the
    ''' shank lines join y to y1.
    ''' </summary>
    Private Sub Bolt3(ByRef vDXF As DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, ByVal tw_bolt As Double, ByVal tn_bolt As Double, _
                     ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double, _
                     ByVal xc As Double, ByVal yc As Double, ByVal Bolt_Type As String)

        'LEFT SIDE OF THE BOLT
        Dim ly1, lx2, ly2, lx3, ly3, ly4, lx5, ly5, lx6, ly6, ly7, lx8, ly8, lx9, ly9 As Double
        'SHANK WIDTH
        Dim sw As Double
        'RIGHT SIDE OF THE BOLT
        Dim ry1, rx2, ry2, rx3, ry3, ry4, rx5, ry5, rx6, ry6, ry7, rx8, ry8, rx9, ry9 As Double
        'THREAD LINES
        Dim tl1, tl2, tl3, tl4, tl5, tl6, tl7, tl8, tl9, tl10, tl11, tl12, tl13, tl14, tl15, tl16, tl17 As Double

        ' This single DXFData serves every entity. Each block calls Clear, sets color and only the
        ' fields its entity needs, then passes it to vDXF before the next block reuses it.
        Dim dTemp As New DXFData

        'DRAW RECTANGULAR PLATE
        dTemp.Clear()
        dTemp.color = 1
        ' point and point1 are opposite corners, so the first plate covers y to y + tw_bolt and is
        ' dw_bolt wide about x. Its edge at y + tw_bolt also serves as the near face of the hex
        ' part on it, which gets no line of its own.
        dTemp.point.X = Transform_x(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        dTemp.point.Y = Transform_y(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        dTemp.point1.X = Transform_x(x + dw_bolt / 2, y, xc, yc)
        dTemp.point1.Y = Transform_y(x + dw_bolt / 2, y, xc, yc)
        vDXF.AddRectangle(dTemp)

        ' These three radii stay at zero unless a Bolt_Type branch sets them. They size the arcs
        ' and also the inset of the edge lines, on both the first plate and the nut.
        Dim leftArcR As Double
        Dim midArcR As Double
        Dim rightArcR As Double

        ' Only these eight exact strings are handled. Any other value leaves every offset at zero,
        ' so the arcs get radius 0 and the shank outline collapses to zero-length lines; nothing
        ' reports it. All values are fixed lengths per size and are not scaled by d_bolt or
        ' dn_bolt. M22 and M24 share leftArcR 8.8, and M36 repeats the M30 offsets apart from leftArcR
        ' and midArcR.
        If Bolt_Type = "M12" Then
            leftArcR = 3.8 : midArcR = 13.8 : rightArcR = leftArcR
            ' ly1 to ly9 are the rises of the nine left-profile segments and lx2 to lx9 their
            ' sideways steps; segments 1, 4 and 7 have no step, so they are vertical. In every
            ' branch lx2 equals lx3 and lx5 equals lx6, so the profile steps in and back out to x
            ' - d_bolt / 2 twice before lx8 and lx9 both step inward.
            ly1 = 0.4 : lx2 = 0.9 : ly2 = 0.7 : lx3 = 0.9 : ly3 = 1.1 : ly4 = 0.5 : lx5 = 0.9 : ly5 = 0.7
            lx6 = 0.9 : ly6 = 1.1 : ly7 = 0.5 : lx8 = 0.9 : ly8 = 0.7 : lx9 = 0.7 : ly9 = 1.2
            sw = 8.7
            ' The right profile swaps the left's second and third rises (1.1 then 0.7 here,
            ' against 0.7 then 1.1), so its long leg is the inward one where the left's long leg
            ' is the outward one. As on the left, rx2 equals rx3 and rx5 equals rx6 in every
            ' branch.
            ry1 = 0.2 : rx2 = 0.9 : ry2 = 1.1 : rx3 = 0.9 : ry3 = 0.7 : ry4 = 0.5 : rx5 = 0.9 : ry5 = 1.1
            rx6 = 0.9 : ry6 = 0.7 : ry7 = 0.5 : rx8 = 1.0 : ry8 = 1.1 : rx9 = 0.6 : ry9 = 1.0
            ' tl1 to tl3 place the short line near the end, tl4 to tl9 the two slanted pairs, tl10
            ' and tl11 the two lines back to the far face, and tl12 to tl17 the right-hand stubs.
            ' In every branch tl4 equals tl7, tl5 equals tl8, tl9 equals ly4 and tl6 equals ly7,
            ' and the drawing code relies on these equalities to keep all four slanted lines
            ' parallel.
            tl1 = 4.2 : tl2 = 2.6 : tl3 = 0.5 : tl4 = 7.7 : tl5 = 1.6 : tl6 = 0.5 : tl7 = 7.7 : tl8 = 1.6 : tl9 = 0.5
            tl10 = 1.9 : tl11 = 4.2 : tl12 = 1.8 : tl13 = 0.5 : tl14 = 2.3 : tl15 = 2.8 : tl16 = 4.5 : tl17 = 5.0
        ElseIf Bolt_Type = "M16" Then
            leftArcR = 5.1 : midArcR = 18.3 : rightArcR = leftArcR
            ly1 = 0.5 : lx2 = 1.3 : ly2 = 1.0 : lx3 = 1.3 : ly3 = 1.4 : ly4 = 0.6 : lx5 = 1.3 : ly5 = 1.0
            lx6 = 1.3 : ly6 = 1.4 : ly7 = 0.6 : lx8 = 1.3 : ly8 = 1.0 : lx9 = 0.9 : ly9 = 1.6
            sw = 11.7
            ry1 = 0.2 : rx2 = 1.3 : ry2 = 1.4 : rx3 = 1.3 : ry3 = 1.0 : ry4 = 0.6 : rx5 = 1.3 : ry5 = 1.4
            rx6 = 1.3 : ry6 = 1.0 : ry7 = 0.6 : rx8 = 1.3 : ry8 = 1.5 : rx9 = 0.8 : ry9 = 1.3
            tl1 = 5.6 : tl2 = 3.4 : tl3 = 0.6 : tl4 = 10.3 : tl5 = 2.1 : tl6 = 0.6 : tl7 = 10.3 : tl8 = 2.1 : tl9 = 0.6
            tl10 = 2.6 : tl11 = 5.6 : tl12 = 2.3 : tl13 = 0.6 : tl14 = 3.0 : tl15 = 3.7 : tl16 = 6.1 : tl17 = 6.7
        ElseIf Bolt_Type = "M20" Then
            leftArcR = 6.4 : midArcR = 23.2 : rightArcR = leftArcR
            ' Traced for M20, the left steps net 1.6 - 1.6 + 1.6 - 1.6 + 1.6 + 1.1 = 2.7 inward
            ' and the rises total 11.4. The left profile therefore ends at (x - d_bolt / 2 + 2.7,
            ' y + tw_bolt + tn_bolt + 11.4).
            ly1 = 0.6 : lx2 = 1.6 : ly2 = 1.2 : lx3 = 1.6 : ly3 = 1.8 : ly4 = 0.8 : lx5 = 1.6 : ly5 = 1.2
            lx6 = 1.6 : ly6 = 1.8 : ly7 = 0.8 : lx8 = 1.6 : ly8 = 1.2 : lx9 = 1.1 : ly9 = 2.0
            sw = 14.6
            ' For M20 the right steps net -1.6 + 1.6 - 1.6 + 1.6 - 1.7 - 1.0 = -2.7 and the rises
            ' total 11.5. The right profile therefore ends at (x + d_bolt / 2 - 2.7, far face +
            ' 11.5).
            ry1 = 0.3 : rx2 = 1.6 : ry2 = 1.8 : rx3 = 1.6 : ry3 = 1.2 : ry4 = 0.8 : rx5 = 1.6 : ry5 = 1.8
            rx6 = 1.6 : ry6 = 1.2 : ry7 = 0.8 : rx8 = 1.7 : ry8 = 1.9 : rx9 = 1.0 : ry9 = 1.7
            tl1 = 7.0 : tl2 = 4.3 : tl3 = 0.8 : tl4 = 12.8 : tl5 = 2.6 : tl6 = 0.8 : tl7 = 12.8 : tl8 = 2.6 : tl9 = 0.8
            tl10 = 3.2 : tl11 = 7.0 : tl12 = 2.9 : tl13 = 0.8 : tl14 = 3.8 : tl15 = 4.6 : tl16 = 7.6 : tl17 = 8.4
        ElseIf Bolt_Type = "M22" Then
            leftArcR = 8.8 : midArcR = 32.2 : rightArcR = leftArcR
            ly1 = 0.7 : lx2 = 1.7 : ly2 = 1.3 : lx3 = 1.7 : ly3 = 2.0 : ly4 = 0.9 : lx5 = 1.7 : ly5 = 1.3
            lx6 = 1.7 : ly6 = 2.0 : ly7 = 0.9 : lx8 = 1.7 : ly8 = 1.3 : lx9 = 1.2 : ly9 = 2.2
            sw = 16.1
            ry1 = 0.3 : rx2 = 1.7 : ry2 = 2.0 : rx3 = 1.7 : ry3 = 1.3 : ry4 = 0.9 : rx5 = 1.7 : ry5 = 2.0
            rx6 = 1.7 : ry6 = 1.3 : ry7 = 0.9 : rx8 = 1.8 : ry8 = 2.1 : rx9 = 1.1 : ry9 = 1.9
            tl1 = 7.7 : tl2 = 4.7 : tl3 = 0.9 : tl4 = 14.1 : tl5 = 2.8 : tl6 = 0.9 : tl7 = 14.1 : tl8 = 2.8 : tl9 = 0.9
            tl10 = 3.6 : tl11 = 7.7 : tl12 = 3.2 : tl13 = 0.9 : tl14 = 4.2 : tl15 = 5.1 : tl16 = 8.3 : tl17 = 9.2
        ElseIf Bolt_Type = "M24" Then
            leftArcR = 8.8 : midArcR = 32.1 : rightArcR = leftArcR
            ly1 = 0.7 : lx2 = 1.9 : ly2 = 1.4 : lx3 = 1.9 : ly3 = 2.1 : ly4 = 1.0 : lx5 = 1.9 : ly5 = 1.4
            lx6 = 1.9 : ly6 = 2.1 : ly7 = 1.0 : lx8 = 1.9 : ly8 = 1.4 : lx9 = 1.4 : ly9 = 2.4
            sw = 17.5
            ry1 = 0.3 : rx2 = 1.9 : ry2 = 2.1 : rx3 = 1.9 : ry3 = 1.4 : ry4 = 1.0 : rx5 = 1.9 : ry5 = 2.1
            rx6 = 1.9 : ry6 = 1.4 : ry7 = 1.0 : rx8 = 2.0 : ry8 = 2.3 : rx9 = 1.2 : ry9 = 2.0
            tl1 = 8.3 : tl2 = 3.9 : tl3 = 1.0 : tl4 = 14.1 : tl5 = 3.1 : tl6 = 1.0 : tl7 = 14.1 : tl8 = 3.1 : tl9 = 1.0
            tl10 = 3.9 : tl11 = 8.3 : tl12 = 3.5 : tl13 = 1.0 : tl14 = 4.5 : tl15 = 5.5 : tl16 = 9.1 : tl17 = 10.0
        ElseIf Bolt_Type = "M27" Then
            leftArcR = 10.0 : midArcR = 36.6 : rightArcR = leftArcR
            ly1 = 0.8 : lx2 = 2.1 : ly2 = 1.6 : lx3 = 2.1 : ly3 = 2.4 : ly4 = 1.1 : lx5 = 2.1 : ly5 = 1.6
            lx6 = 2.1 : ly6 = 2.4 : ly7 = 1.1 : lx8 = 2.1 : ly8 = 1.6 : lx9 = 1.5 : ly9 = 2.7
            sw = 19.7
            ry1 = 0.4 : rx2 = 2.1 : ry2 = 2.4 : rx3 = 2.1 : ry3 = 1.6 : ry4 = 1.1 : rx5 = 2.1 : ry5 = 2.4
            rx6 = 2.1 : ry6 = 1.6 : ry7 = 1.1 : rx8 = 2.2 : ry8 = 2.5 : rx9 = 1.4 : ry9 = 2.3
            tl1 = 9.4 : tl2 = 5.8 : tl3 = 1.1 : tl4 = 17.3 : tl5 = 3.5 : tl6 = 1.1 : tl7 = 17.3 : tl8 = 3.5 : tl9 = 1.1
            tl10 = 4.4 : tl11 = 9.4 : tl12 = 3.9 : tl13 = 1.1 : tl14 = 5.1 : tl15 = 6.2 : tl16 = 10.2 : tl17 = 11.3
        ElseIf Bolt_Type = "M30" Then
            leftArcR = 10.8 : midArcR = 39.8 : rightArcR = leftArcR
            ly1 = 0.9 : lx2 = 2.4 : ly2 = 1.8 : lx3 = 2.4 : ly3 = 2.7 : ly4 = 1.2 : lx5 = 2.4 : ly5 = 1.8
            lx6 = 2.4 : ly6 = 2.7 : ly7 = 1.2 : lx8 = 2.4 : ly8 = 1.8 : lx9 = 1.7 : ly9 = 3.1
            sw = 21.9
            ry1 = 0.4 : rx2 = 2.4 : ry2 = 2.7 : rx3 = 2.4 : ry3 = 1.8 : ry4 = 1.2 : rx5 = 2.4 : ry5 = 2.7
            rx6 = 2.4 : ry6 = 1.8 : ry7 = 1.2 : rx8 = 2.5 : ry8 = 2.8 : rx9 = 1.6 : ry9 = 2.5
            tl1 = 10.4 : tl2 = 6.4 : tl3 = 1.2 : tl4 = 19.2 : tl5 = 3.9 : tl6 = 1.2 : tl7 = 19.2 : tl8 = 3.9 : tl9 = 1.2
            tl10 = 4.8 : tl11 = 10.4 : tl12 = 4.4 : tl13 = 1.2 : tl14 = 5.7 : tl15 = 6.9 : tl16 = 11.4 : tl17 = 12.6
        ElseIf Bolt_Type = "M36" Then
            leftArcR = 14.2 : midArcR = 52.9 : rightArcR = leftArcR
            ly1 = 0.9 : lx2 = 2.4 : ly2 = 1.8 : lx3 = 2.4 : ly3 = 2.7 : ly4 = 1.2 : lx5 = 2.4 : ly5 = 1.8
            lx6 = 2.4 : ly6 = 2.7 : ly7 = 1.2 : lx8 = 2.4 : ly8 = 1.8 : lx9 = 1.7 : ly9 = 3.1
            sw = 21.9
            ry1 = 0.4 : rx2 = 2.4 : ry2 = 2.7 : rx3 = 2.4 : ry3 = 1.8 : ry4 = 1.2 : rx5 = 2.4 : ry5 = 2.7
            rx6 = 2.4 : ry6 = 1.8 : ry7 = 1.2 : rx8 = 2.5 : ry8 = 2.8 : rx9 = 1.6 : ry9 = 2.5
            tl1 = 10.4 : tl2 = 6.4 : tl3 = 1.2 : tl4 = 19.2 : tl5 = 3.9 : tl6 = 1.2 : tl7 = 19.2 : tl8 = 3.9 : tl9 = 1.2
            tl10 = 4.8 : tl11 = 10.4 : tl12 = 4.4 : tl13 = 1.2 : tl14 = 5.7 : tl15 = 6.9 : tl16 = 11.4 : tl17 = 12.6
        End If

        '------------------------------------------------------------------------
        'SIDE PLATE HOLE A ARC A CIRCLE
        '------------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' The small arcs are centred 3 * dn_bolt / (4 * Sqrt(3)) either side of x, halfway between
        ' the edge lines drawn at dn_bolt / (2 * Sqrt(3)) and dn_bolt / Sqrt(3). For dn_bolt = 30
        ' the centre is about 12.99 out, between edges at 8.66 and 17.32. The centre sits
        ' leftArcR, its own radius, short of the far face.
        dTemp.point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR, xc, yc)
        dTemp.point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR, xc, yc)
        ' rightArcR is always set equal to leftArcR, so the right-hand small arcs always have the same
        ' radius as the left-hand ones.
        dTemp.radius = leftArcR
        ' The angles are plain degrees and are not passed through Transform_x or Transform_y. The
        ' span 137 to 223 is 86 degrees, 43 either side of 180.
        dTemp.startAngle = 137
        dTemp.endAngle = 223
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The large arc is centred on the axis, midArcR below the far face, so a larger midArcR
        ' flattens the curve across the middle face.
        dTemp.point.X = Transform_x(x, y + tw_bolt + tn_bolt - midArcR, xc, yc)
        dTemp.point.Y = Transform_y(x, y + tw_bolt + tn_bolt - midArcR, xc, yc)
        ' The middle arc spans 44 degrees, 22 either side of 180, which is half the sweep of the
        ' small arcs.
        dTemp.startAngle = 158
        dTemp.endAngle = 202
        dTemp.radius = midArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The right small arc mirrors the left one about x, using the same offset with the sign
        ' reversed.
        dTemp.point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - rightArcR, xc, yc)
        dTemp.point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - rightArcR, xc, yc)
        dTemp.startAngle = 137
        dTemp.endAngle = 223
        dTemp.radius = rightArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The lower three arcs mirror the upper three. Their centres sit the radius above the near
        ' face at y + tw_bolt instead of below the far face.
        dTemp.point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + leftArcR, xc, yc)
        dTemp.point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + leftArcR, xc, yc)
        ' The span 317 to 403 is 137 to 223 turned by 180 degrees. The end is left above 360
        ' rather than wrapped to 43, so the pair still describes an 86 degree span centred on 0.
        dTemp.startAngle = 317
        dTemp.endAngle = 403
        dTemp.radius = leftArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x, y + tw_bolt + midArcR, xc, yc)
        dTemp.point.Y = Transform_y(x, y + tw_bolt + midArcR, xc, yc)
        dTemp.startAngle = 338
        dTemp.endAngle = 382
        dTemp.radius = midArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + rightArcR, xc, yc)
        dTemp.point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + rightArcR, xc, yc)
        dTemp.startAngle = 317
        dTemp.endAngle = 403
        dTemp.radius = rightArcR
        vDXF.AddArc(dTemp)

        '-------------------------------------------------------------------------
        'CONNECT 4 ARCS LINE
        '-------------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' The far-face line spans only between the two small-arc centres, 3 * dn_bolt / (4 *
        ' Sqrt(3)) each side of x, and does not reach the outer edge lines.
        dTemp.point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point1.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point1.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dTemp)

        'BOLT HEAD SECTION 
        '------------------------------------------------------------------
        dTemp.Clear()
        ' The four edge lines sit at x - dn_bolt / Sqrt(3), x - dn_bolt / (2 * Sqrt(3)), x +
        ' dn_bolt / (2 * Sqrt(3)) and x + dn_bolt / Sqrt(3). They split the total width 2 *
        ' dn_bolt / Sqrt(3) into faces dn/(2√3), dn/√3 and dn/(2√3) wide, the widths of a hexagon
        ' dn_bolt across flats. For dn_bolt = 30 the edges fall at about ±17.32 and ±8.66.
        dTemp.color = 1
        ' The factor Sin(t) / (Sqrt(2) * Sqrt(1 - Cos(t))) reduces to Cos(t / 2), since 1 - Cos(t)
        ' = 2 * Sin(t / 2)^2. t is in radians because Math.Sin and Math.Cos take radians; the
        ' literal equals 86 degrees, the sweep of the small arcs. Each edge line therefore stops
        ' leftArcR * (1 - Cos(43 deg)), about 0.269 * leftArcR, inside both head faces. For M20 that is
        ' 6.4 * 0.269, about 1.72.
        dTemp.point.X = Transform_x(x - dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point.Y = Transform_y(x - dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        ' The second end mirrors the first about mid-depth, measured up from the near face at y +
        ' tw_bolt. Each edge line is therefore tn_bolt less twice the inset long. For M20 with
        ' tn_bolt of 13, that gives about 13 - 3.44 = 9.56.
        dTemp.point1.X = Transform_x(x - dn_bolt / Sqrt(3), y + tw_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.Y = Transform_y(x - dn_bolt / Sqrt(3), y + tw_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The right-hand edges also take their inset from leftArcR rather than rightArcR.
        dTemp.point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point.Y = Transform_y(x + dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.X = Transform_x(x + dn_bolt / Sqrt(3), y + tw_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.Y = Transform_y(x + dn_bolt / Sqrt(3), y + tw_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dTemp)

        'BOLT SHANK SECTION
        '---------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' The left profile starts on the far face at x - d_bolt / 2 and builds outward segment by
        ' segment. Offsets accumulate, so changing one table value moves every later point and
        ' every thread line that starts from those points. Editing one of these summed expressions
        ' needs the same edit in each copy, or segments and thread lines stop meeting.
        dTemp.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + ly1, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + ly1, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + ly1, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + ly1, xc, yc)
        ' Segment 2 steps inward by lx2 while rising ly2, and segment 3 steps back out by lx3
        ' while rising ly3.
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2, y + tw_bolt + tn_bolt + ly1 + ly2, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2, y + tw_bolt + tn_bolt + ly1 + ly2, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2, y + tw_bolt + tn_bolt + ly1 + ly2, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2, y + tw_bolt + tn_bolt + ly1 + ly2, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3, xc, yc)
        ' Segment 4 is vertical. Because lx2 equals lx3 it lies on x - d_bolt / 2 again, and
        ' segment 7 does the same after lx5 and lx6.
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7, xc, yc)
        ' Segments 8 and 9 both step inward, by lx8 then lx9, narrowing the end instead of
        ' returning to the outer line.
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        ' This point1 is the end of the left profile, where the closing line below begins.
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + lx9, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8 + ly9, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + lx9, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8 + ly9, xc, yc)
        vDXF.AddLine(dTemp)

        'RIGHT SIDE SECTION
        '-------------------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' The right profile starts on the far face at x + d_bolt / 2. Every sideways step is
        ' sign-reversed relative to the left, so inward is -x.
        dTemp.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + ry1, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + ry1, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + ry1, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + ry1, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2, y + tw_bolt + tn_bolt + ry1 + ry2, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2, y + tw_bolt + tn_bolt + ry1 + ry2, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2, y + tw_bolt + tn_bolt + ry1 + ry2, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2, y + tw_bolt + tn_bolt + ry1 + ry2, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7, xc, yc)
        ' Like the left side, the last two right segments both step inward, by rx8 then rx9.
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6 - rx8, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7 + ry8, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6 - rx8, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7 + ry8, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6 - rx8, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7 + ry8, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6 - rx8, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7 + ry8, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6 - rx8 - rx9, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7 + ry8 + ry9, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6 - rx8 - rx9, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7 + ry8 + ry9, xc, yc)
        vDXF.AddLine(dTemp)

        'CONNECT BOTH SIDES AND DRAW THE THREAD LINES
        '------------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' The closing line joins the two profile ends. For M20 with d_bolt = 20 it runs from (x -
        ' 7.3, face + 11.4) to (x + 7.3, face + 11.5), using the totals traced in the M20 branch.
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + lx9, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8 + ly9, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + lx9, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8 + ly9, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6 - rx8 - rx9, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7 + ry8 + ry9, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6 - rx8 - rx9, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7 + ry8 + ry9, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + ly1, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + ly1, xc, yc)
        ' This runs from the top of left segment 1 back down to the far face, landing tl10 inside
        ' the outer line. For M20 it goes from height 0.6 on x - d_bolt / 2 to the face 3.2
        ' further in.
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + tl10, y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + tl10, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2, y + tw_bolt + tn_bolt + ly1 + ly2, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2, y + tw_bolt + tn_bolt + ly1 + ly2, xc, yc)
        ' This runs from the top of segment 2 down to the face, landing tl10 + tl11 inside the
        ' left outer line. For M20 that distance is 10.2, so with d_bolt = 20 the line lands 0.2
        ' right of x.
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + tl10 + tl11, y + tw_bolt + tn_bolt, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + tl10 + tl11, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4, xc, yc)
        ' This line and the next form the first slanted pair, starting at the top and bottom of
        ' vertical segment 4 and running tl7 across and down. Since tl9 equals ly4 the pair stays
        ' parallel. For M20 the upper line drops from height 4.4 to 1.8 over 12.8.
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + tl7, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 - tl8, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + tl7, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 - tl8, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + tl7, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 - tl8 - tl9, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + tl7, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 - tl8 - tl9, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' This line joins the left profile after segment 5 to the right profile after segment 2,
        ' so, unlike the fixed-offset lines, its length grows with d_bolt. For M20 with d_bolt =
        ' 20 it runs from (x - 8.4, face + 5.6) to (x + 8.4, face + 2.1).
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2, y + tw_bolt + tn_bolt + ry1 + ry2, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2, y + tw_bolt + tn_bolt + ry1 + ry2, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7, xc, yc)
        ' The second slanted pair is built like the first, from the top and bottom of vertical
        ' segment 7. Because tl4, tl5 and tl6 equal tl7, tl8 and ly7, all four slanted lines are
        ' parallel. For M20 the upper line drops from 8.2 to 5.6.
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + tl4, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 - tl5, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + tl4, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 - tl5, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + tl4, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 - tl5 - tl6, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + tl4, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 - tl5 - tl6, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        ' This line joins left point 8 to right point 5. For M20 it drops 3.5 over the same run as
        ' the earlier crossing line, so the two are parallel for any d_bolt.
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' This short line runs parallel to the face at the height of left point 8, starting tl1
        ' inside that point and tl2 long. For M20 with d_bolt = 20 it spans x - 1.4 to x + 2.9 at
        ' face + 9.4.
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + tl1, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + tl1, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + tl1 + tl2, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + tl1 + tl2, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' This line starts where the previous one starts and ends tl3 lower, at face + 8.6 for
        ' M20, so the two form a narrow wedge.
        dTemp.point.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + tl1, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + tl1, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + tl1 + tl2, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8 - tl3, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2 + lx2 - lx3 + lx5 - lx6 + lx8 + tl1 + tl2, y + tw_bolt + tn_bolt + ly1 + ly2 + ly3 + ly4 + ly5 + ly6 + ly7 + ly8 - tl3, xc, yc)
        vDXF.AddLine(dTemp)

        'BOLT LINES LEAVE FROM THE RIGHT SIDE
        '-------------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' The right stubs start on the outer line x + d_bolt / 2 and end tl12 inward, at heights
        ' measured from the far face rather than from their start. For M20 each rises 0.5 over
        ' 2.9: 0.3 to 0.8, 3.3 to 3.8, 4.1 to 4.6, 7.1 to 7.6 and 7.9 to 8.4.
        dTemp.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + ry1, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + ry1, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl13, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl13, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' This stub and the next start at the bottom and top of vertical right segment 4, and the
        ' last two do the same for segment 7.
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl14, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl14, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl15, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl15, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl16, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl16, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2 - rx2 + rx3 - rx5 + rx6, y + tw_bolt + tn_bolt + ry1 + ry2 + ry3 + ry4 + ry5 + ry6 + ry7, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl17, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2 - tl12, y + tw_bolt + tn_bolt + tl17, xc, yc)
        vDXF.AddLine(dTemp)

        'DRAW SECOND RECTANGULAR PLATE
        dTemp.Clear()
        dTemp.color = 1
        ' These corners place the second plate from y1 - tw_bolt up to y1 about x1, the opposite
        ' direction from the first plate. Its edge at y1 - tw_bolt serves as the nut's near face.
        dTemp.point.X = Transform_x(x1 - dw_bolt / 2, y1, xc, yc)
        dTemp.point.Y = Transform_y(x1 - dw_bolt / 2, y1, xc, yc)
        dTemp.point1.X = Transform_x(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        dTemp.point1.Y = Transform_y(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        vDXF.AddRectangle(dTemp)

        ' This sets the same radii the first chain gave for the same Bolt_Type, so the nut's arcs
        ' and edge insets match those on the first plate.
        If Bolt_Type = "M12" Then
            leftArcR = 3.8 : midArcR = 13.8 : rightArcR = leftArcR
        ElseIf Bolt_Type = "M16" Then
            leftArcR = 5.1 : midArcR = 18.3 : rightArcR = leftArcR
        ElseIf Bolt_Type = "M20" Then
            leftArcR = 6.4 : midArcR = 23.2 : rightArcR = leftArcR
        ElseIf Bolt_Type = "M22" Then
            leftArcR = 8.8 : midArcR = 32.2 : rightArcR = leftArcR
        ElseIf Bolt_Type = "M24" Then
            leftArcR = 8.8 : midArcR = 32.1 : rightArcR = leftArcR
        ElseIf Bolt_Type = "M27" Then
            leftArcR = 10.0 : midArcR = 36.6 : rightArcR = leftArcR
        ElseIf Bolt_Type = "M30" Then
            leftArcR = 10.8 : midArcR = 39.8 : rightArcR = leftArcR
        ElseIf Bolt_Type = "M36" Then
            leftArcR = 14.2 : midArcR = 52.9 : rightArcR = leftArcR
        End If

        '------------------------------------------------------------------------
        'NUT ARCS
        '------------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' The nut's near face is at y1 - tw_bolt and its far face at y1 - tw_bolt - th_bolt. The
        ' nut depth comes from th_bolt, whereas the head depth comes from tn_bolt. The upper pair
        ' of arcs is centred leftArcR below the near face.
        dTemp.point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - leftArcR, xc, yc)
        dTemp.point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - leftArcR, xc, yc)
        dTemp.radius = leftArcR
        dTemp.startAngle = 137
        dTemp.endAngle = 223
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The nut arcs reuse the first plate's angles and x offsets, taken about x1 instead of x;
        ' only the faces they sit against differ.
        dTemp.point.X = Transform_x(x1, y1 - tw_bolt - midArcR, xc, yc)
        dTemp.point.Y = Transform_y(x1, y1 - tw_bolt - midArcR, xc, yc)
        dTemp.startAngle = 158
        dTemp.endAngle = 202
        dTemp.radius = midArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - rightArcR, xc, yc)
        dTemp.point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - rightArcR, xc, yc)
        dTemp.startAngle = 137
        dTemp.endAngle = 223
        dTemp.radius = rightArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The lower pair is centred leftArcR above the nut's far face, mirroring the head's lower
        ' pair.
        dTemp.point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt + leftArcR, xc, yc)
        dTemp.point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt + leftArcR, xc, yc)
        dTemp.startAngle = 317
        dTemp.endAngle = 403
        dTemp.radius = leftArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The lower middle arc is centred midArcR above the nut's far face, mirroring the upper
        ' one about mid-depth.
        dTemp.point.X = Transform_x(x1, y1 - tw_bolt - th_bolt + midArcR, xc, yc)
        dTemp.point.Y = Transform_y(x1, y1 - tw_bolt - th_bolt + midArcR, xc, yc)
        dTemp.startAngle = 338
        dTemp.endAngle = 382
        dTemp.radius = midArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt + rightArcR, xc, yc)
        dTemp.point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt + rightArcR, xc, yc)
        dTemp.startAngle = 317
        dTemp.endAngle = 403
        dTemp.radius = rightArcR
        vDXF.AddArc(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The nut's far-face line again spans only between the small-arc centres. No near-face
        ' line is drawn; the second plate's edge at y1 - tw_bolt stands in for it.
        dTemp.point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        dTemp.point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        dTemp.point1.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        dTemp.point1.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        vDXF.AddLine(dTemp)

        'NUT SECTION
        '------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' This uses the same Cos(t / 2) inset as the head edges, with the far-face end given
        ' first, so each line stops about 0.269 * leftArcR inside both nut faces.
        dTemp.point.X = Transform_x(x1 - dn_bolt / Sqrt(3), y1 - tw_bolt - th_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point.Y = Transform_y(x1 - dn_bolt / Sqrt(3), y1 - tw_bolt - th_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.X = Transform_x(x1 - dn_bolt / Sqrt(3), y1 - tw_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.Y = Transform_y(x1 - dn_bolt / Sqrt(3), y1 - tw_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        ' The four nut edges use the same x offsets as the edges on the first plate, taken about
        ' x1, with the inset from leftArcR.
        dTemp.point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - th_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - th_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - th_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - th_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x1 + dn_bolt / Sqrt(3), y1 - tw_bolt - th_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point.Y = Transform_y(x1 + dn_bolt / Sqrt(3), y1 - tw_bolt - th_bolt + leftArcR - (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.X = Transform_x(x1 + dn_bolt / Sqrt(3), y1 - tw_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dTemp.point1.Y = Transform_y(x1 + dn_bolt / Sqrt(3), y1 - tw_bolt - leftArcR + (leftArcR * Sin(1.5009831567151235)) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dTemp)

        'BOLT SHANK BETWEEN THE PLATES
        '------------------------------------------------------------------
        dTemp.Clear()
        dTemp.color = 1
        ' The shank is drawn only between y and y1, the inner faces of the two plates, and no
        ' lines represent it inside the plates or the hex parts. These lines use x while the
        ' second plate and nut use x1, so they line up with the nut only when x1 equals x.
        dTemp.point.X = Transform_x(x - d_bolt / 2, y, xc, yc)
        dTemp.point.Y = Transform_y(x - d_bolt / 2, y, xc, yc)
        dTemp.point1.X = Transform_x(x - d_bolt / 2, y1, xc, yc)
        dTemp.point1.Y = Transform_y(x - d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(dTemp)

        dTemp.Clear()
        dTemp.color = 1
        dTemp.point.X = Transform_x(x + d_bolt / 2, y, xc, yc)
        dTemp.point.Y = Transform_y(x + d_bolt / 2, y, xc, yc)
        dTemp.point1.X = Transform_x(x + d_bolt / 2, y1, xc, yc)
        dTemp.point1.Y = Transform_y(x + d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(dTemp)

    End Sub

End Class
