' Adds to a DXF export an elevation made of rectangles, arcs and lines, sized by the size string
' in Connection.Data.Bolts.Type and by the dimensions passed in. Bolt3 works in local coordinates,
' passes every point through Transform_x and Transform_y with the same xc, yc pair, and appends
' each shape to vDXF using one DXData record that is cleared and refilled for every entity. When
' type is 1 it first draws the group above y: a rectangle, a band with three arc pairs and four
' vertical lines, and two zig-zag profiles whose offsets come from a per-size table. The group
' below x1, y1 is drawn on every call, followed by two long lines at x ± d_bolt/2 joining y to y1.
' The size lookups must run before the drawing that reads their values, because an unmatched size
' leaves every offset at zero.
Option Strict Off
Option Explicit On

Imports EvlaVo
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Bracing"
    ''' <summary>
    ''' Returns nothing; the result exists only as entities added to vDXF. The first group grows
    ''' upward from y (rectangle, then band, then profiles) and is centred on x, while the second
    ''' grows downward from y1 (rectangle, then band) and is centred on x1. dw_bolt, dn_bolt and
    ''' d_bolt set horizontal sizes, and tw_bolt, tn_bolt and th_bolt set heights.
    ''' </summary>
    Private Sub Bolt3(ByRef vDXF As DXF.DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, ByVal tw_bolt As Double, ByVal tn_bolt As Double, ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal xc As Double, ByVal yc As Double, ByVal type As Integer)

        ' One record serves every entity. Each block below calls Clear, sets color 1 and then
        ' fills only the fields its shape needs, so a shape does not start from the previous
        ' shape's radius, angles or point1.
        Dim DXData As New DXF.DXFData
        Dim txt As String
        ' The string is read once and compared against "M12" through "M36" in both lookup chains
        ' below. A value matching none of them leaves ro1, ro2, ro3, ro11, ro22, ro33 and every
        ' letter offset at 0. Arcs are then added with radius 0, and the zig-zag segments shrink
        ' to zero length at their start points.
        txt = Connection.Data.Bolts.Type


        ' Only type 1 adds the rectangle, band and profiles above y. For any other value the
        ' method goes straight to the group at x1, y1 and the two long lines, which still start at
        ' y.
        If type = 1 Then
            DXData.Clear()
            DXData.color = 1
            ' The rectangle is given by opposite corners: upper-left (x - dw_bolt/2, y + tw_bolt)
            ' and lower-right (x + dw_bolt/2, y). With dw_bolt = 24 and tw_bolt = 3 these are
            ' (x-12, y+3) and (x+12, y), so the rectangle sits on y and everything after it starts
            ' at y + tw_bolt. Every local point is fed to Transform_x and Transform_y with
            ' identical arguments, so the two calls must be edited together.
            DXData.point.X = Transform_x(x - dw_bolt / 2, y + tw_bolt, xc, yc)
            DXData.point.Y = Transform_y(x - dw_bolt / 2, y + tw_bolt, xc, yc)
            DXData.point1.X = Transform_x(x + dw_bolt / 2, y, xc, yc)
            DXData.point1.Y = Transform_y(x + dw_bolt / 2, y, xc, yc)
            vDXF.AddRectangle(DXData)
            ' ro1 and ro3 are the radii of the outer arcs in the band and ro2 the radius of the
            ' middle arc. ro1 also sets how far all four vertical band lines are inset from the
            ' band edges.
            Dim ro1, ro2, ro3 As Double
            ' Each offset is added to the running position of the previous vertex. a, l, w, aj,
            ' at, au, av, aw, ax, b, c, d, e, f and g step the left chain, and i, j, k, m, n, o,
            ' p, q, r, s, t, u, v, z and aa step the right chain. al, am, ah, ai, ak, ae, af, ag,
            ' ab, ac and ad place strokes off the left chain; an, ao, ap, aq, ar and as place
            ' strokes off the right chain.
            Dim a, b, c, d, e, f, g, h, i, j, k, l, m, n, o, p, q, r, s, t, u, v, w, z, aa, ab, ac, ad, ae, af As Double
            ' The brackets around [as] are needed because As is a Visual Basic keyword; it is an
            ' ordinary Double like the others.
            Dim ag, ah, ai, aj, ak, al, am, an, ao, ap, aq, ar, [as], at, au, av, aw, ax As Double

            ''''''''''''''''''''''M12
            If txt = "M12" Then
                ' Sizes are chosen by string equality in this order, and only the matching branch
                ' runs. A branch must assign every offset, because any name it leaves out stays 0
                ' and collapses its segment.
                ro1 = 3.8
                ro2 = 13.8
                ' ro3 is set equal to ro1 in every size branch, so the right outer arcs always
                ' match the left ones.
                ro3 = ro1

                ' In every size l, aj, av and ax are equal, so the left chain swings out by that
                ' amount and comes back to the x - d_bolt/2 column before each vertical step; j,
                ' m, p and r do the same on the right.
                a = 0.4 : l = 0.9 : w = 0.7 : aj = 0.9 : at = 1.1 : au = 0.5 : av = 0.9 : aw = 0.7 : ax = 0.9
                b = 1.1 : c = 0.5 : d = 0.9 : e = 0.7 : f = 0.7 : g = 1.2 : h = 8.7
                i = 0.2 : j = 0.9 : k = 1.1 : m = 0.9 : n = 0.7 : o = 0.5
                p = 0.9 : q = 1.1 : r = 0.9 : s = 0.7 : t = 0.5 : u = 1.0 : v = 1.1 : z = 0.6 : aa = 1.0
                ab = 4.2 : ac = 2.6 : ad = 0.5 : ae = 7.7 : af = 1.6
                ag = 0.5 : ah = 7.7 : ai = 1.6 : ak = 0.5 : al = 1.9
                am = 4.2 : an = 1.8 : ao = 0.5 : ap = 2.3 : aq = 2.8
                ar = 4.5 : [as] = 5.0
                ''''''''''''''''''''''''''M16
            ElseIf txt = "M16" Then
                ro1 = 5.1
                ro2 = 18.3
                ro3 = ro1

                a = 0.5 : l = 1.3 : w = 1.0 : aj = 1.3 : at = 1.4 : au = 0.6 : av = 1.3 : aw = 1.0 : ax = 1.3

                b = 1.4 : c = 0.6 : d = 1.3 : e = 1.0 : f = 0.9 : g = 1.6 : h = 11.7

                i = 0.2 : j = 1.3 : k = 1.4 : m = 1.3 : n = 1.0 : o = 0.6

                p = 1.3 : q = 1.4 : r = 1.3 : s = 1.0 : t = 0.6 : u = 1.3 : v = 1.5 : z = 0.8 : aa = 1.3

                ab = 5.6 : ac = 3.4 : ad = 0.6 : ae = 10.3 : af = 2.1


                ag = 0.6 : ah = 10.3 : ai = 2.1 : ak = 0.6 : al = 2.6

                am = 5.6 : an = 2.3 : ao = 0.6 : ap = 3.0 : aq = 3.7

                ar = 6.1 : [as] = 6.7
                ''''''''''''''''''''''''M20
            ElseIf txt = "M20" Then
                ro1 = 6.4
                ro2 = 23.2
                ro3 = ro1

                a = 0.6 : l = 1.6 : w = 1.2 : aj = 1.6 : at = 1.8 : au = 0.8 : av = 1.6 : aw = 1.2 : ax = 1.6

                b = 1.8 : c = 0.8 : d = 1.6 : e = 1.2 : f = 1.1 : g = 2.0 : h = 14.6

                i = 0.3 : j = 1.6 : k = 1.8 : m = 1.6 : n = 1.2 : o = 0.8

                p = 1.6 : q = 1.8 : r = 1.6 : s = 1.2 : t = 0.8 : u = 1.7 : v = 1.9 : z = 1.0 : aa = 1.7

                ab = 7.0 : ac = 4.3 : ad = 0.8 : ae = 12.8 : af = 2.6

                ag = 0.8 : ah = 12.8 : ai = 2.6 : ak = 0.8 : al = 3.2

                am = 7.0 : an = 2.9 : ao = 0.8 : ap = 3.8 : aq = 4.6

                ar = 7.6 : [as] = 8.4
                ''''''''''''''''''''''''''M22
            ElseIf txt = "M22" Then
                ro1 = 8.8
                ro2 = 32.2
                ro3 = ro1

                a = 0.7 : l = 1.7 : w = 1.3 : aj = 1.7 : at = 2.0 : au = 0.9 : av = 1.7 : aw = 1.3 : ax = 1.7

                b = 2.0 : c = 0.9 : d = 1.7 : e = 1.3 : f = 1.2 : g = 2.2 : h = 16.1

                i = 0.3 : j = 1.7 : k = 2.0 : m = 1.7 : n = 1.3 : o = 0.9

                p = 1.7 : q = 2.0 : r = 1.7 : s = 1.3 : t = 0.9 : u = 1.8 : v = 2.1 : z = 1.1 : aa = 1.9

                ab = 7.7 : ac = 4.7 : ad = 0.9 : ae = 14.1 : af = 2.8

                ag = 0.9 : ah = 14.1 : ai = 2.8 : ak = 0.9 : al = 3.6

                am = 7.7 : an = 3.2 : ao = 0.9 : ap = 4.2 : aq = 5.1

                ar = 8.3 : [as] = 9.2

                ''''''''''''''''''''''''''''M24
            ElseIf txt = "M24" Then
                ro1 = 8.8
                ro2 = 32.1
                ro3 = ro1

                a = 0.7 : l = 1.9 : w = 1.4 : aj = 1.9 : at = 2.1 : au = 1.0 : av = 1.9 : aw = 1.4 : ax = 1.9

                b = 2.1 : c = 1.0 : d = 1.9 : e = 1.4 : f = 1.4 : g = 2.4 : h = 17.5

                i = 0.3 : j = 1.9 : k = 2.1 : m = 1.9 : n = 1.4 : o = 1.0

                p = 1.9 : q = 2.1 : r = 1.9 : s = 1.4 : t = 1.0 : u = 2.0 : v = 2.3 : z = 1.2 : aa = 2.0

                ab = 8.3 : ac = 3.9 : ad = 1.0 : ae = 14.1 : af = 3.1

                ag = 1.0 : ah = 14.1 : ai = 3.1 : ak = 1.0 : al = 3.9

                am = 8.3 : an = 3.5 : ao = 1.0 : ap = 4.5 : aq = 5.5

                ar = 9.1 : [as] = 10.0

                ''''''''''''''''''''M27
            ElseIf txt = "M27" Then
                ro1 = 10.0
                ro2 = 36.6
                ro3 = ro1

                a = 0.8 : l = 2.1 : w = 1.6 : aj = 2.1 : at = 2.4 : au = 1.1 : av = 2.1 : aw = 1.6 : ax = 2.1

                b = 2.4 : c = 1.1 : d = 2.1 : e = 1.6 : f = 1.5 : g = 2.7 : h = 19.7

                i = 0.4 : j = 2.1 : k = 2.4 : m = 2.1 : n = 1.6 : o = 1.1

                p = 2.1 : q = 2.4 : r = 2.1 : s = 1.6 : t = 1.1 : u = 2.2 : v = 2.5 : z = 1.4 : aa = 2.3

                ab = 9.4 : ac = 5.8 : ad = 1.1 : ae = 17.3 : af = 3.5

                ag = 1.1 : ah = 17.3 : ai = 3.5 : ak = 1.1 : al = 4.4

                am = 9.4 : an = 3.9 : ao = 1.1 : ap = 5.1 : aq = 6.2

                ar = 10.2 : [as] = 11.3

                '''''''''''''''''M30
            ElseIf txt = "M30" Then
                ro1 = 10.8
                ro2 = 39.8
                ro3 = ro1
                a = 0.9 : l = 2.4 : w = 1.8 : aj = 2.4 : at = 2.7 : au = 1.2 : av = 2.4 : aw = 1.8 : ax = 2.4

                b = 2.7 : c = 1.2 : d = 2.4 : e = 1.8 : f = 1.7 : g = 3.1 : h = 21.9

                i = 0.4 : j = 2.4 : k = 2.7 : m = 2.4 : n = 1.8 : o = 1.2

                p = 2.4 : q = 2.7 : r = 2.4 : s = 1.8 : t = 1.2 : u = 2.5 : v = 2.8 : z = 1.6 : aa = 2.5

                ab = 10.4 : ac = 6.4 : ad = 1.2 : ae = 19.2 : af = 3.9

                ag = 1.2 : ah = 19.2 : ai = 3.9 : ak = 1.2 : al = 4.8

                am = 10.4 : an = 4.4 : ao = 1.2 : ap = 5.7 : aq = 6.9

                ar = 11.4 : [as] = 12.6

                ''''''''''''''''' M36
            ElseIf txt = "M36" Then
                ro1 = 14.2
                ro2 = 52.9
                ro3 = ro1

                a = 0.9 : l = 2.4 : w = 1.8 : aj = 2.4 : at = 2.7 : au = 1.2 : av = 2.4 : aw = 1.8 : ax = 2.4

                b = 2.7 : c = 1.2 : d = 2.4 : e = 1.8 : f = 1.7 : g = 3.1 : h = 21.9

                i = 0.4 : j = 2.4 : k = 2.7 : m = 2.4 : n = 1.8 : o = 1.2

                p = 2.4 : q = 2.7 : r = 2.4 : s = 1.8 : t = 1.2 : u = 2.5 : v = 2.8 : z = 1.6 : aa = 2.5

                ab = 10.4 : ac = 6.4 : ad = 1.2 : ae = 19.2 : af = 3.9

                ag = 1.2 : ah = 19.2 : ai = 3.9 : ak = 1.2 : al = 4.8

                am = 10.4 : an = 4.4 : ao = 1.2 : ap = 5.7 : aq = 6.9

                ar = 11.4 : [as] = 12.6

            End If
            ' The band above the rectangle spans y + tw_bolt to y + tw_bolt + tn_bolt. Three arcs
            ' hang from its upper edge and three sit on its lower edge, centred at x and at x ±
            ' 3·dn_bolt/(4√3).
            DXData.Clear()
            DXData.color = 1
            ' dn_bolt/(2√3) + dn_bolt/(4√3) = 3·dn_bolt/(4√3), which is midway between the inner
            ' vertical lines at dn_bolt/(2√3) and the outer ones at dn_bolt/√3. With dn_bolt = 30
            ' those are 8.66 and 17.32, so the centre falls at 12.99. The centre is ro1 below the
            ' upper edge.
            DXData.point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - ro1, xc, yc)
            DXData.point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - ro1, xc, yc)
            DXData.radius = ro1
            ' 137 to 223 covers 86 degrees centred on 180, which is the side of the circle facing
            ' negative local x before any transform.
            DXData.startAngle = 137
            DXData.endAngle = 223
            vDXF.AddArc(DXData)

            DXData.Clear()
            DXData.color = 1
            ' The middle arc uses the larger ro2 and a narrower span: 158 to 202 is 44 degrees
            ' centred on 180, with its centre ro2 below the upper edge.
            DXData.point.X = Transform_x(x, y + tw_bolt + tn_bolt - ro2, xc, yc)
            DXData.point.Y = Transform_y(x, y + tw_bolt + tn_bolt - ro2, xc, yc)
            DXData.startAngle = 158
            DXData.endAngle = 202
            DXData.radius = ro2
            vDXF.AddArc(DXData)

            DXData.Clear()
            DXData.color = 1
            ' This is the left upper arc mirrored to +3·dn_bolt/(4√3), drawn with ro3.
            DXData.point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - ro3, xc, yc)
            DXData.point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - ro3, xc, yc)
            DXData.startAngle = 137
            DXData.endAngle = 223
            DXData.radius = ro3
            vDXF.AddArc(DXData)

            DXData.Clear()
            DXData.color = 1
            ' The lower arcs reflect the upper ones across the band: their centres sit ro1 (or
            ' ro2, ro3) above y + tw_bolt instead of below the top edge.
            DXData.point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + ro1, xc, yc)
            DXData.point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + ro1, xc, yc)
            ' 317 to 403 covers 86 degrees centred on 0. The end angle is written as 403 rather
            ' than 43, so it stays larger than the start across the 0-degree crossing.
            DXData.startAngle = 317
            DXData.endAngle = 403
            DXData.radius = ro1
            vDXF.AddArc(DXData)


            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x, y + tw_bolt + ro2, xc, yc)
            DXData.point.Y = Transform_y(x, y + tw_bolt + ro2, xc, yc)
            ' 338 to 382 is the reflected counterpart of 158 to 202: again 44 degrees, now centred
            ' on 0.
            DXData.startAngle = 338
            DXData.endAngle = 382
            DXData.radius = ro2
            vDXF.AddArc(DXData)


            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + ro3, xc, yc)
            DXData.point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + ro3, xc, yc)
            DXData.startAngle = 317
            DXData.endAngle = 403
            DXData.radius = ro3
            vDXF.AddArc(DXData)

            DXData.Clear()
            DXData.color = 1
            ' This band gets a single horizontal edge, on its upper edge y + tw_bolt + tn_bolt,
            ' the side away from the rectangle. The line runs between the two outer arc centres,
            ' not out to the outer vertical lines at ±dn_bolt/√3.
            DXData.point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
            DXData.point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
            DXData.point1.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
            DXData.point1.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' Using 1 - Cos(c) = 2·Sin²(c/2) and Sin(c) = 2·Sin(c/2)·Cos(c/2), the factor with the
            ' fixed angle constant c reduces to Cos(c/2), a constant below 1. This line therefore
            ' starts ro1·(1 - Cos(c/2)) below the upper edge and ends the same distance above the
            ' lower edge. All four vertical lines use ro1 for this inset, including the inner ones
            ' beside the ro2 arc.
            DXData.point.X = Transform_x(x - dn_bolt / (Sqrt(3)), y + tw_bolt + tn_bolt - ro1 + ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point.Y = Transform_y(x - dn_bolt / (Sqrt(3)), y + tw_bolt + tn_bolt - ro1 + ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point1.X = Transform_x(x - dn_bolt / (Sqrt(3)), y + tw_bolt + ro1 - ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point1.Y = Transform_y(x - dn_bolt / (Sqrt(3)), y + tw_bolt + ro1 - ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' The inner left line sits at half the outer distance, dn_bolt/(2√3). With dn_bolt =
            ' 30 it is 8.66 left of x, while the outer line is 17.32 left.
            DXData.point.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - ro1 + ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - ro1 + ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point1.X = Transform_x(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + ro1 - ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point1.Y = Transform_y(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + ro1 - ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' These are right-hand copies of the two left lines, at the same heights with the x
            ' offsets negated.
            DXData.point.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - ro1 + ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - ro1 + ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point1.X = Transform_x(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + ro1 - ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point1.Y = Transform_y(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + ro1 - ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + dn_bolt / (Sqrt(3)), y + tw_bolt + tn_bolt - ro1 + ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point.Y = Transform_y(x + dn_bolt / (Sqrt(3)), y + tw_bolt + tn_bolt - ro1 + ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point1.X = Transform_x(x + dn_bolt / (Sqrt(3)), y + tw_bolt + ro1 - ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            DXData.point1.Y = Transform_y(x + dn_bolt / (Sqrt(3)), y + tw_bolt + ro1 - ro1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
            vDXF.AddLine(DXData)

            '''''''''''''''1
            DXData.Clear()
            DXData.color = 1
            ' The left profile starts on the band's upper edge at x - d_bolt/2 and forms one
            ' chain: each segment starts exactly where the previous one ended. Changing one offset
            ' therefore shifts every later vertex and every stroke anchored to them.
            DXData.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
            ' Traced for M12 relative to the chain start, the vertices are (0, 0.4), (0.9, 1.1),
            ' (0, 2.2), (0, 2.7), (0.9, 3.4), (0, 4.5), (0, 5.0), (0.9, 5.7), (1.6, 6.9).
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
            ' Subtracting aj brings the chain back to the x - d_bolt/2 column, because aj equals l
            ' in every size.
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
            ' This is a purely vertical step of au, the first straight run of the chain after the
            ' start.
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            ' The last left segment is the only place where the chain moves right twice in a row
            ' (d, then f). It ends at the vertex where the closing line between the two profiles
            ' starts.
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + f, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e + g, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + f, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e + g, xc, yc)
            vDXF.AddLine(DXData)
            '''''''''''''''''''''2
            DXData.Clear()
            DXData.color = 1
            ' The right profile starts on the same edge at x + d_bolt/2 and steps inward with
            ' negative x offsets. For M12 its vertices are (0, 0.2), (-0.9, 1.3), (0, 2.0), (0,
            ' 2.5), (-0.9, 3.6), (0, 4.3), (0, 4.8), (-1.0, 5.9), (-1.6, 6.9).
            DXData.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
            ' The right chain starts at a different height from the left (i = 0.2 against a = 0.4
            ' for M12), so its vertices are staggered in height against the left chain's rather
            ' than mirrored.
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
            ' The last two steps both move left (u, then z), matching the left chain's final d and
            ' f.
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r - u, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r - u, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r - u, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r - u, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r - u - z, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v + aa, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r - u - z, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v + aa, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' This line joins the two chain ends. For M12 they are (x - d_bolt/2 + 1.6, top + 6.9)
            ' and (x + d_bolt/2 - 1.6, top + 6.9), where top is y + tw_bolt + tn_bolt, so the line
            ' is level. For M16 the sums give 9.1 and 9.0.
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + f, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e + g, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + f, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e + g, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r - u - z, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v + aa, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r - u - z, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v + aa, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' The remaining lines are strokes anchored to chain vertices. Each recomputes its
            ' anchor from the same sums, so those sums must match the chain expressions above. For
            ' M12 this one runs from (0, 0.4) down to (1.9, 0) on the band's upper edge.
            DXData.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + al, y + tw_bolt + tn_bolt, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + al, y + tw_bolt + tn_bolt, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' For M12 this runs from vertex (0.9, 1.1) to (al + am = 6.1, 0), a longer stroke back
            ' to the band edge.
            DXData.point.X = Transform_x(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + al + am, y + tw_bolt + tn_bolt, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + al + am, y + tw_bolt + tn_bolt, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' This starts at the vertex after au and ends ah across and ai lower. For M12 it runs
            ' from (0, 2.7) to (7.7, 1.1).
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + ah, y + tw_bolt + tn_bolt + a + w + at + au - ai, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + ah, y + tw_bolt + tn_bolt + a + w + at + au - ai, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' This starts one vertex lower, at (0, 2.2) for M12, and ends ak below the previous
            ' stroke's end, at (7.7, 0.6). au equals ak in every size, so the two strokes stay
            ' parallel.
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + ah, y + tw_bolt + tn_bolt + a + w + at + au - ai - ak, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + ah, y + tw_bolt + tn_bolt + a + w + at + au - ai - ak, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' This crosses from a left-chain vertex to a right-chain vertex. For M12 it runs from
            ' (x - d_bolt/2 + 0.9, top + 3.4) to (x + d_bolt/2 - 0.9, top + 1.3), so its slope
            ' depends on d_bolt, unlike the one-sided strokes.
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
            vDXF.AddLine(DXData)


            DXData.Clear()
            DXData.color = 1
            ' This repeats the ah, ai, ak pattern one swing higher, with ae and af. For M12 it
            ' runs from (0, 5.0) to (7.7, 3.4).
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + ae, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c - af, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + ae, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c - af, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' For M12 this runs from (0, 4.5) to (7.7, 2.9). c equals ag in every size, so it
            ' stays parallel to the stroke above.
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + ae, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c - af - ag, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + ae, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c - af - ag, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' This is the second cross stroke. For M12 it runs from left (0.9, 5.7) to right
            ' (-0.9, 3.6), relative to each chain's own start.
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
            vDXF.AddLine(DXData)


            DXData.Clear()
            DXData.color = 1
            ' This horizontal stroke lies at the height of the vertex after e (5.7 for M12) and
            ' runs from d + ab = 5.1 to 7.7 relative to the left column.
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + ab, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + ab, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + ab + ac, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + ab + ac, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' This stroke shares the previous one's start but ends ad lower. For M12 it ends at
            ' (7.7, 5.2), forming a narrow wedge with the horizontal stroke.
            DXData.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + ab, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + ab, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
            DXData.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + ab + ac, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e - ad, xc, yc)
            DXData.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + ab + ac, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e - ad, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' The right-side strokes all end an inside x + d_bolt/2 (1.8 for M12), at heights ao,
            ' ap, aq, ar and as above the band edge. For M12 this one runs from (0, 0.2) to (-1.8,
            ' 0.5).
            DXData.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ao, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ao, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' For M12 this runs from vertex (0, 2.0) to (-1.8, 2.3); each right stroke rises 0.3
            ' or less while moving inward.
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ap, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ap, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' For M12 this runs from (0, 2.5) to (-1.8, 2.8).
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + aq, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + aq, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' For M12 this runs from (0, 4.3) to (-1.8, 4.5).
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ar, xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ar, xc, yc)
            vDXF.AddLine(DXData)

            DXData.Clear()
            DXData.color = 1
            ' For M12 this runs from (0, 4.8) to (-1.8, 5.0), the highest right stroke.
            DXData.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
            DXData.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
            DXData.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + [as], xc, yc)
            DXData.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + [as], xc, yc)
            vDXF.AddLine(DXData)


        End If

        ' The second group runs on every call and hangs below y1. Its rectangle spans (x1 -
        ' dw_bolt/2, y1) to (x1 + dw_bolt/2, y1 - tw_bolt), and its band runs from y1 - tw_bolt
        ' down to y1 - tw_bolt - th_bolt, mirroring the layout of the upper group.
        DXData.Clear()
        DXData.color = 1
        DXData.point.X = Transform_x(x1 - dw_bolt / 2, y1, xc, yc)
        DXData.point.Y = Transform_y(x1 - dw_bolt / 2, y1, xc, yc)
        DXData.point1.X = Transform_x(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        DXData.point1.Y = Transform_y(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        vDXF.AddRectangle(DXData)
        ' This second lookup gives the same radii per size as ro1, ro2 and ro3. The two chains are
        ' separate, so a size changed in one must be changed in the other, or the two bands get
        ' different arcs. An unmatched string leaves all three at 0.
        Dim ro11, ro22, ro33 As Double

        If txt = "M12" Then
            ro11 = 3.8
            ro22 = 13.8
            ro33 = ro11
        ElseIf txt = "M16" Then
            ro11 = 5.1
            ro22 = 18.3
            ro33 = ro11
        ElseIf txt = "M20" Then
            ro11 = 6.4
            ro22 = 23.2
            ro33 = ro11
        ElseIf txt = "M22" Then
            ro11 = 8.8
            ro22 = 32.2
            ro33 = ro11
        ElseIf txt = "M24" Then
            ro11 = 8.8
            ro22 = 32.1
            ro33 = ro11
        ElseIf txt = "M27" Then
            ro11 = 10.0
            ro22 = 36.6
            ro33 = ro11
        ElseIf txt = "M30" Then
            ro11 = 10.8
            ro22 = 39.8
            ro33 = ro11
        ElseIf txt = "M36" Then
            ro11 = 14.2
            ro22 = 52.9
            ro33 = ro11
        End If
        DXData.Clear()
        DXData.color = 1
        ' These are the upper arcs of this band: centres ro11 below y1 - tw_bolt, with the same
        ' angles and x offsets as the first band but centred on x1.
        DXData.point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - ro11, xc, yc)
        DXData.point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - ro11, xc, yc)
        DXData.radius = ro11
        DXData.startAngle = 137
        DXData.endAngle = 223
        vDXF.AddArc(DXData)
        DXData.Clear()
        DXData.color = 1
        ' The middle arc again uses the larger radius ro22 with the 44-degree span centred on 180.
        DXData.point.X = Transform_x(x1, y1 - tw_bolt - ro22, xc, yc)
        DXData.point.Y = Transform_y(x1, y1 - tw_bolt - ro22, xc, yc)
        DXData.startAngle = 158
        DXData.endAngle = 202
        DXData.radius = ro22
        vDXF.AddArc(DXData)

        DXData.Clear()
        DXData.color = 1
        DXData.point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - ro33, xc, yc)
        DXData.point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - ro33, xc, yc)
        DXData.startAngle = 137
        DXData.endAngle = 223
        DXData.radius = ro33
        vDXF.AddArc(DXData)
        DXData.Clear()
        DXData.color = 1
        ' These are the lower arcs, with centres ro11 (and ro22, ro33) above the band's lower edge
        ' y1 - tw_bolt - th_bolt, using the spans centred on 0.
        DXData.point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt + ro11, xc, yc)
        DXData.point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt + ro11, xc, yc)
        DXData.startAngle = 317
        DXData.endAngle = 403
        DXData.radius = ro11
        vDXF.AddArc(DXData)


        DXData.Clear()
        DXData.color = 1
        ' This is the middle lower arc, 338 to 382 degrees, centred on x1 and ro22 above the lower
        ' edge.
        DXData.point.X = Transform_x(x1, y1 - tw_bolt - th_bolt + ro22, xc, yc)
        DXData.point.Y = Transform_y(x1, y1 - tw_bolt - th_bolt + ro22, xc, yc)
        DXData.startAngle = 338
        DXData.endAngle = 382
        DXData.radius = ro22
        vDXF.AddArc(DXData)


        DXData.Clear()
        DXData.color = 1
        DXData.point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt + ro33, xc, yc)
        DXData.point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt + ro33, xc, yc)
        DXData.startAngle = 317
        DXData.endAngle = 403
        DXData.radius = ro33
        vDXF.AddArc(DXData)

        DXData.Clear()
        DXData.color = 1
        ' Only the lower edge gets a horizontal line, again on the side away from its rectangle,
        ' matching the line on the upper edge of the first band.
        DXData.point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXData.point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXData.point1.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXData.point1.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        vDXF.AddLine(DXData)

        DXData.Clear()
        DXData.color = 1
        ' This uses the same Cos(c/2) inset as the first band, but here point is the lower end and
        ' point1 the upper. All four lines use ro11.
        DXData.point.X = Transform_x(x1 - dn_bolt / (Sqrt(3)), y1 - tw_bolt - th_bolt + ro11 - ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point.Y = Transform_y(x1 - dn_bolt / (Sqrt(3)), y1 - tw_bolt - th_bolt + ro11 - ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point1.X = Transform_x(x1 - dn_bolt / (Sqrt(3)), y1 - tw_bolt - ro11 + ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point1.Y = Transform_y(x1 - dn_bolt / (Sqrt(3)), y1 - tw_bolt - ro11 + ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(DXData)

        DXData.Clear()
        DXData.color = 1
        DXData.point.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - th_bolt + ro11 - ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - th_bolt + ro11 - ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point1.X = Transform_x(x1 - dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - ro11 + ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point1.Y = Transform_y(x1 - dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - ro11 + ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(DXData)

        DXData.Clear()
        DXData.color = 1
        ' These are right-hand copies at x1 + dn_bolt/(2√3) and x1 + dn_bolt/√3, at the same
        ' heights as the left pair.
        DXData.point.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - th_bolt + ro11 - ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - th_bolt + ro11 - ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point1.X = Transform_x(x1 + dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - ro11 + ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point1.Y = Transform_y(x1 + dn_bolt / (2 * Sqrt(3)), y1 - tw_bolt - ro11 + ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(DXData)
        DXData.Clear()
        DXData.color = 1
        DXData.point.X = Transform_x(x1 + dn_bolt / (Sqrt(3)), y1 - tw_bolt - th_bolt + ro11 - ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point.Y = Transform_y(x1 + dn_bolt / (Sqrt(3)), y1 - tw_bolt - th_bolt + ro11 - ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point1.X = Transform_x(x1 + dn_bolt / (Sqrt(3)), y1 - tw_bolt - ro11 + ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        DXData.point1.Y = Transform_y(x1 + dn_bolt / (Sqrt(3)), y1 - tw_bolt - ro11 + ro11 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(DXData)

        ' Both ends use x, not x1, so these lines meet the second group's centre line only when x1
        ' equals x. They run from y, the lower face of the first rectangle, to y1, the upper face
        ' of the second, and are drawn even when type is not 1.
        DXData.Clear()
        DXData.color = 1
        DXData.point.X = Transform_x(x - d_bolt / 2, y, xc, yc)
        DXData.point.Y = Transform_y(x - d_bolt / 2, y, xc, yc)
        DXData.point1.X = Transform_x(x - d_bolt / 2, y1, xc, yc)
        DXData.point1.Y = Transform_y(x - d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(DXData)

        ' This is the right line at x + d_bolt/2; with the left one it spans the gap between the
        ' two rectangles' inner faces, d_bolt apart.
        DXData.Clear()
        DXData.color = 1
        DXData.point.X = Transform_x(x + d_bolt / 2, y, xc, yc)
        DXData.point.Y = Transform_y(x + d_bolt / 2, y, xc, yc)
        DXData.point1.X = Transform_x(x + d_bolt / 2, y1, xc, yc)
        DXData.point1.Y = Transform_y(x + d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(DXData)

    End Sub

#End Region

End Class
