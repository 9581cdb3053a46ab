Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Bolt drawings"
    ''' <summary>
    ''' Draws one bolt assembly in local coordinates, with every point passed through Transform_x
    ''' and Transform_y with (xc, yc). At (x, y) it stacks a dw_bolt by tw_bolt rectangle upward
    ''' from y. On that goes a tn_bolt-high hexagon side view, and above that the projecting bolt
    ''' end. At (x1, y1) it hangs a second rectangle of the same size downward from y1, with a
    ''' th_bolt-high hexagon below it. Two lines at x ± d_bolt/2 join y to y1. The hexagon corners
    ''' sit at ±dn_bolt/√3, so dn_bolt is its size across flats.
    ''' </summary>
    Private Sub Bolt3(ByRef vDXF As DXF.DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, ByVal tw_bolt As Double, ByVal tn_bolt As Double, ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal xc As Double, ByVal yc As Double)
        ' Each dim_ value is a fixed offset from the size table. Double starts at 0, and every one
        ' keeps 0 when the type matches no Case.
        Dim dim_a As Double, dim_b As Double, dim_c As Double, dim_d As Double, dim_e As Double, dim_f As Double, dim_g As Double, dim_h As Double, dim_i As Double, dim_j As Double, dim_k As Double, dim_l As Double, dim_m As Double, dim_n As Double, dim_o As Double, dim_p As Double, dim_q As Double, dim_r As Double, dim_s As Double
        ' The letters skip dim_x and dim_y, so the sequence runs dim_w, dim_z, dim_aa. With Option
        ' Explicit On, a new offset needs a Dim here before any Case can assign it. As a local
        ' Double it starts at 0 on each call, so no value carries over from an earlier bolt.
        Dim dim_t As Double, dim_u As Double, dim_v As Double, dim_w As Double, dim_z As Double, dim_aa As Double, dim_ab As Double, dim_ac As Double, dim_ad As Double, dim_ae As Double, dim_af As Double, dim_ag As Double, dim_ah As Double, dim_ai As Double, dim_aj As Double, dim_ak As Double, dim_al As Double, dim_am As Double, dim_an As Double, dim_ao As Double, dim_ap As Double, dim_aq As Double, dim_ar As Double, dim_as As Double
        ' The left side of the projecting end takes its steps in this order: rise dim_a, then (in
        ' dim_l, up dim_w), (out dim_aj, up dim_at), rise dim_au, (in dim_av, up dim_aw), (out
        ' dim_ax, up dim_b), rise dim_c, (in dim_d, up dim_e), (in dim_f, up dim_g). In every row
        ' dim_w, dim_aw and dim_e are equal, dim_b equals dim_at and dim_c equals dim_au. So the
        ' pattern repeats every dim_w + dim_at + dim_au, which is 0.7 + 1.1 + 0.5 = 2.3 for M12.
        Dim dim_at As Double, dim_au As Double, dim_av As Double, dim_aw As Double, dim_ax As Double
        ' Bolt_Type is the key for both Select Case blocks. A value that differs from a listed key
        ' only by padding, such as " M12", still matches no Case and takes the all-zero path.
        Dim Bolt_Type As String
        ' One DXFData instance is reused for every entity. Each block clears it, sets color 1 and
        ' the points it needs, then adds the entity.
        Dim DXF_Data As New DXF.DXFData
        DXF_Data.Clear()
        'Standard bolt dimensions are stored in TEKLA bolt library. Due to unavailabilty of Tekla library all stadard bolt dimensions are built into
        'this program for ease of use and quick drawing.
        DXF_Data.color = 1
        ' Upper rectangle, dw_bolt wide about x, from y up to y + tw_bolt. Its top side also
        ' serves as the y+tw edge of the hexagon above, which gets no line of its own.
        DXF_Data.point.X = Transform_x(((x) - (dw_bolt / 2)), ((y) + (tw_bolt)), xc, yc)
        ' AddRectangle gets two opposite corners. point is the left corner at y + tw_bolt and
        ' point1 is the right corner at y. With x = 0, y = 0, dw_bolt = 24 and tw_bolt = 4 they
        ' are (−12, 4) and (12, 0) before the transform. The lower rectangle later passes its
        ' corners in the same left-upper, right-lower order.
        DXF_Data.point.Y = Transform_y(((x) - (dw_bolt / 2)), ((y) + (tw_bolt)), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (dw_bolt / 2)), y, xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (dw_bolt / 2)), y, xc, yc)
        vDXF.AddRectangle(DXF_Data)
        ' The size comes from Connection.Data.Bolts.Type, not from the arguments. Nothing checks
        ' d_bolt, dn_bolt or the thicknesses passed in against it.
        Bolt_Type = Connection.Data.Bolts.Type
        ' Every Case, in both tables, sets arc_r3 equal to arc_r1, so the two outer arcs always
        ' have the same size. The four face edges read arc_r1 for their inset, and arc_r2 sizes
        ' only the middle arc. Across the rows arc_r2 stays between about 3.59 and 3.73 times
        ' arc_r1: 18.3/5.1 ≈ 3.59 for M16, 13.8/3.8 ≈ 3.63 for M12 and 52.9/14.2 ≈ 3.73 for M36.
        Dim arc_r1 As Double, arc_r2 As Double, arc_r3 As Double
        ' Only these eight strings are matched. Any other value leaves the radii and offsets at 0:
        ' the arcs get radius 0 and the projecting end collapses onto the hexagon face, while the
        ' rectangles, face lines and shank lines still draw. In every row dim_l, dim_aj, dim_av,
        ' dim_ax and dim_d are equal, as are dim_j, dim_m, dim_p and dim_r. So each side's profile
        ' alternates between x ∓ d_bolt/2 and a point that one step inside it.
        Select Case Bolt_Type
            ' Traced for M12 from x − d_bolt/2 on the hexagon face, the left side's inner vertices
            ' sit 0.9 in at 1.1, 3.4 and 5.7 up, 2.3 apart. The right side's inner vertices sit
            ' 0.9 in at 1.3 and 3.6 up, then 1.0 in at 5.9.
            Case "M12"
                arc_r1 = 3.8
                arc_r2 = 13.8
                arc_r3 = arc_r1
                dim_a = 0.4
                dim_l = 0.9
                dim_w = 0.7
                dim_aj = 0.9
                dim_at = 1.1
                dim_au = 0.5
                dim_av = 0.9
                dim_aw = 0.7
                dim_ax = 0.9
                dim_b = 1.1
                dim_c = 0.5
                dim_d = 0.9
                dim_e = 0.7
                dim_f = 0.7
                dim_g = 1.2
                dim_h = 8.7
                dim_i = 0.2
                dim_j = 0.9
                dim_k = 1.1
                dim_m = 0.9
                dim_n = 0.7
                dim_o = 0.5
                dim_p = 0.9
                dim_q = 1.1
                dim_r = 0.9
                dim_s = 0.7
                dim_t = 0.5
                dim_u = 1.0
                dim_v = 1.1
                dim_z = 0.6
                dim_aa = 1.0
                dim_ab = 4.2
                dim_ac = 2.6
                dim_ad = 0.5
                dim_ae = 7.7
                dim_af = 1.6
                dim_ag = 0.5
                dim_ah = 7.7
                dim_ai = 1.6
                dim_ak = 0.5
                ' dim_al through dim_as place short lines that end on the hexagon face or on the
                ' vertical x + d_bolt/2 − dim_an. Each is a plain distance from the face or from a
                ' side, not a chain step.
                dim_al = 1.9
                dim_am = 4.2
                dim_an = 1.8
                dim_ao = 0.5
                dim_ap = 2.3
                dim_aq = 2.8
                dim_ar = 4.5
                dim_as = 5.0
            ' Traced the same way, M16 puts the left inner vertices 1.3 in at 1.5, 4.5 and 7.5 up,
            ' 3.0 apart, and the left side ends 2.2 in at 9.1. The right inner vertices sit 1.3 in
            ' at 1.6, 4.6 and 7.7, and that side ends 2.1 in at 9.0. So in this row the closing
            ' line drops 0.1 from left to right and is not level.
            Case "M16"
                arc_r1 = 5.1
                arc_r2 = 18.3
                arc_r3 = arc_r1
                dim_a = 0.5
                dim_l = 1.3
                dim_w = 1.0
                dim_aj = 1.3
                dim_at = 1.4
                dim_au = 0.6
                dim_av = 1.3
                dim_aw = 1.0
                dim_ax = 1.3
                dim_b = 1.4
                dim_c = 0.6
                dim_d = 1.3
                dim_e = 1.0
                dim_f = 0.9
                dim_g = 1.6
                dim_h = 11.7
                dim_i = 0.2
                dim_j = 1.3
                dim_k = 1.4
                dim_m = 1.3
                dim_n = 1.0
                dim_o = 0.6
                dim_p = 1.3
                dim_q = 1.4
                dim_r = 1.3
                dim_s = 1.0
                dim_t = 0.6
                dim_u = 1.3
                dim_v = 1.5
                dim_z = 0.8
                dim_aa = 1.3
                dim_ab = 5.6
                dim_ac = 3.4
                dim_ad = 0.6
                dim_ae = 10.3
                dim_af = 2.1
                dim_ag = 0.6
                dim_ah = 10.3
                dim_ai = 2.1
                dim_ak = 0.6
                dim_al = 2.6
                dim_am = 5.6
                dim_an = 2.3
                dim_ao = 0.6
                dim_ap = 3.0
                dim_aq = 3.7
                dim_ar = 6.1
                dim_as = 6.7
            ' For M20 the left inner vertices sit 1.6 in at 1.8, 5.6 and 9.4 up, 3.8 apart, and
            ' the left side ends 2.7 in at 11.4. The right inner vertices sit 1.6 in at 2.1 and
            ' 5.9, then 1.7 in at 9.8, and that side ends 2.7 in at 11.5, so the closing line
            ' rises 0.1.
            Case "M20"
                arc_r1 = 6.4
                arc_r2 = 23.2
                arc_r3 = arc_r1
                dim_a = 0.6
                dim_l = 1.6
                dim_w = 1.2
                dim_aj = 1.6
                dim_at = 1.8
                dim_au = 0.8
                dim_av = 1.6
                dim_aw = 1.2
                dim_ax = 1.6
                dim_b = 1.8
                dim_c = 0.8
                dim_d = 1.6
                dim_e = 1.2
                dim_f = 1.1
                dim_g = 2.0
                dim_h = 14.6
                dim_i = 0.3
                dim_j = 1.6
                dim_k = 1.8
                dim_m = 1.6
                dim_n = 1.2
                dim_o = 0.8
                dim_p = 1.6
                dim_q = 1.8
                dim_r = 1.6
                dim_s = 1.2
                dim_t = 0.8
                dim_u = 1.7
                dim_v = 1.9
                dim_z = 1.0
                dim_aa = 1.7
                dim_ab = 7.0
                dim_ac = 4.3
                dim_ad = 0.8
                dim_ae = 12.8
                dim_af = 2.6
                dim_ag = 0.8
                dim_ah = 12.8
                dim_ai = 2.6
                dim_ak = 0.8
                dim_al = 3.2
                dim_am = 7.0
                dim_an = 2.9
                dim_ao = 0.8
                dim_ap = 3.8
                dim_aq = 4.6
                dim_ar = 7.6
                dim_as = 8.4
            ' For M22 the left inner vertices are 1.7 in at 2.0, 6.2 and 10.4 up, 4.2 apart, and
            ' the left side ends 2.9 in at 12.6. The right inner vertices are 1.7 in at 2.3 and
            ' 6.5, then 1.8 in at 10.8, and that side ends 2.9 in at 12.7.
            Case "M22"
                arc_r1 = 8.8
                arc_r2 = 32.2
                arc_r3 = arc_r1
                dim_a = 0.7
                dim_l = 1.7
                dim_w = 1.3
                dim_aj = 1.7
                dim_at = 2.0
                dim_au = 0.9
                dim_av = 1.7
                dim_aw = 1.3
                dim_ax = 1.7
                dim_b = 2.0
                dim_c = 0.9
                dim_d = 1.7
                dim_e = 1.3
                dim_f = 1.2
                dim_g = 2.2
                dim_h = 16.1
                dim_i = 0.3
                dim_j = 1.7
                dim_k = 2.0
                dim_m = 1.7
                dim_n = 1.3
                dim_o = 0.9
                dim_p = 1.7
                dim_q = 2.0
                dim_r = 1.7
                dim_s = 1.3
                dim_t = 0.9
                dim_u = 1.8
                dim_v = 2.1
                dim_z = 1.1
                dim_aa = 1.9
                dim_ab = 7.7
                dim_ac = 4.7
                dim_ad = 0.9
                dim_ae = 14.1
                dim_af = 2.8
                dim_ag = 0.9
                dim_ah = 14.1
                dim_ai = 2.8
                dim_ak = 0.9
                dim_al = 3.6
                dim_am = 7.7
                dim_an = 3.2
                dim_ao = 0.9
                dim_ap = 4.2
                dim_aq = 5.1
                dim_ar = 8.3
                dim_as = 9.2
            ' M24 shares arc_r1 = 8.8 with M22, and its arc_r2 is only 0.1 smaller, so its arcs
            ' nearly match those of M22. Its left inner vertices are 1.9 in at 2.1, 6.6 and 11.1
            ' up, 4.5 apart, and the left side ends 3.3 in at 13.5. The right side ends 3.2 in at
            ' 13.6.
            Case "M24"
                arc_r1 = 8.8
                arc_r2 = 32.1
                arc_r3 = arc_r1
                dim_a = 0.7
                dim_l = 1.9
                dim_w = 1.4
                dim_aj = 1.9
                dim_at = 2.1
                dim_au = 1.0
                dim_av = 1.9
                dim_aw = 1.4
                dim_ax = 1.9
                dim_b = 2.1
                dim_c = 1.0
                dim_d = 1.9
                dim_e = 1.4
                dim_f = 1.4
                dim_g = 2.4
                dim_h = 17.5
                dim_i = 0.3
                dim_j = 1.9
                dim_k = 2.1
                dim_m = 1.9
                dim_n = 1.4
                dim_o = 1.0
                dim_p = 1.9
                dim_q = 2.1
                dim_r = 1.9
                dim_s = 1.4
                dim_t = 1.0
                dim_u = 2.0
                dim_v = 2.3
                dim_z = 1.2
                dim_aa = 2.0
                dim_ab = 8.3
                dim_ac = 3.9
                dim_ad = 1.0
                dim_ae = 14.1
                dim_af = 3.1
                dim_ag = 1.0
                dim_ah = 14.1
                dim_ai = 3.1
                dim_ak = 1.0
                dim_al = 3.9
                dim_am = 8.3
                dim_an = 3.5
                dim_ao = 1.0
                dim_ap = 4.5
                dim_aq = 5.5
                dim_ar = 9.1
                dim_as = 10.0
            ' For M27 the left inner vertices are 2.1 in at 2.4, 7.5 and 12.6 up, 5.1 apart, and
            ' the left side ends 3.6 in at 15.3. The right side ends 3.6 in at 15.4.
            Case "M27"
                arc_r1 = 10.0
                arc_r2 = 36.6
                arc_r3 = arc_r1
                dim_a = 0.8
                dim_l = 2.1
                dim_w = 1.6
                dim_aj = 2.1
                dim_at = 2.4
                dim_au = 1.1
                dim_av = 2.1
                dim_aw = 1.6
                dim_ax = 2.1
                dim_b = 2.4
                dim_c = 1.1
                dim_d = 2.1
                dim_e = 1.6
                dim_f = 1.5
                dim_g = 2.7
                dim_h = 19.7
                dim_i = 0.4
                dim_j = 2.1
                dim_k = 2.4
                dim_m = 2.1
                dim_n = 1.6
                dim_o = 1.1
                dim_p = 2.1
                dim_q = 2.4
                dim_r = 2.1
                dim_s = 1.6
                dim_t = 1.1
                dim_u = 2.2
                dim_v = 2.5
                dim_z = 1.4
                dim_aa = 2.3
                dim_ab = 9.4
                dim_ac = 5.8
                dim_ad = 1.1
                dim_ae = 17.3
                dim_af = 3.5
                dim_ag = 1.1
                dim_ah = 17.3
                dim_ai = 3.5
                dim_ak = 1.1
                dim_al = 4.4
                dim_am = 9.4
                dim_an = 3.9
                dim_ao = 1.1
                dim_ap = 5.1
                dim_aq = 6.2
                dim_ar = 10.2
                dim_as = 11.3
            ' For M30 the left inner vertices are 2.4 in at 2.7, 8.4 and 14.1 up, 5.7 apart, and
            ' the left side ends 4.1 in at 17.2. The right side ends 4.1 in at 17.1.
            Case "M30"
                arc_r1 = 10.8
                arc_r2 = 39.8
                arc_r3 = arc_r1
                dim_a = 0.9
                dim_l = 2.4
                dim_w = 1.8
                dim_aj = 2.4
                dim_at = 2.7
                dim_au = 1.2
                dim_av = 2.4
                dim_aw = 1.8
                dim_ax = 2.4
                dim_b = 2.7
                dim_c = 1.2
                dim_d = 2.4
                dim_e = 1.8
                dim_f = 1.7
                dim_g = 3.1
                dim_h = 21.9
                dim_i = 0.4
                dim_j = 2.4
                dim_k = 2.7
                dim_m = 2.4
                dim_n = 1.8
                dim_o = 1.2
                dim_p = 2.4
                dim_q = 2.7
                dim_r = 2.4
                dim_s = 1.8
                dim_t = 1.2
                dim_u = 2.5
                dim_v = 2.8
                dim_z = 1.6
                dim_aa = 2.5
                dim_ab = 10.4
                dim_ac = 6.4
                dim_ad = 1.2
                dim_ae = 19.2
                dim_af = 3.9
                dim_ag = 1.2
                dim_ah = 19.2
                dim_ai = 3.9
                dim_ak = 1.2
                dim_al = 4.8
                dim_am = 10.4
                dim_an = 4.4
                dim_ao = 1.2
                dim_ap = 5.7
                dim_aq = 6.9
                dim_ar = 11.4
                dim_as = 12.6
            ' Every dim_ value in this row equals the one in the M30 row, so the projecting end of
            ' an M36 is drawn with the same offsets and ends 17.2 and 17.1 above the face. Only
            ' arc_r1 and arc_r2 differ, at 14.2 and 52.9.
            Case "M36"
                arc_r1 = 14.2
                arc_r2 = 52.9
                arc_r3 = arc_r1
                dim_a = 0.9
                dim_l = 2.4
                dim_w = 1.8
                dim_aj = 2.4
                dim_at = 2.7
                dim_au = 1.2
                dim_av = 2.4
                dim_aw = 1.8
                dim_ax = 2.4
                dim_b = 2.7
                dim_c = 1.2
                dim_d = 2.4
                dim_e = 1.8
                dim_f = 1.7
                dim_g = 3.1
                dim_h = 21.9
                dim_i = 0.4
                dim_j = 2.4
                dim_k = 2.7
                dim_m = 2.4
                dim_n = 1.8
                dim_o = 1.2
                dim_p = 2.4
                dim_q = 2.7
                dim_r = 2.4
                dim_s = 1.8
                dim_t = 1.2
                dim_u = 2.5
                dim_v = 2.8
                dim_z = 1.6
                dim_aa = 2.5
                dim_ab = 10.4
                dim_ac = 6.4
                dim_ad = 1.2
                dim_ae = 19.2
                dim_af = 3.9
                dim_ag = 1.2
                dim_ah = 19.2
                dim_ai = 3.9
                dim_ak = 1.2
                dim_al = 4.8
                dim_am = 10.4
                dim_an = 4.4
                dim_ao = 1.2
                dim_ap = 5.7
                dim_aq = 6.9
                dim_ar = 11.4
                dim_as = 12.6
        End Select

        'Upper bolt
        DXF_Data.Clear()
        ' The three arcs below sit on the y + tw_bolt + tn_bolt face: one on each side face and
        ' one on the middle face. Each centre lies below that face by its own radius, so the arcs
        ' bulge toward it.
        DXF_Data.color = 1
        ' Centre of the outer-face arcs is dn/(2√3) + dn/(4√3) = 3·dn/(4√3) ≈ 0.433·dn from x.
        ' That is midway between the middle-face edge at dn/(2√3) and the corner at dn/√3. For
        ' dn_bolt = 24 it is 6.93 + 3.46 = 10.39. The centre sits arc_r1 below the y+tw+tn_bolt
        ' face.
        DXF_Data.point.X = Transform_x(((x) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt - arc_r1), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt - arc_r1), xc, yc)
        ' For M12 with dn_bolt = 18, the left centre lands at x − 7.79, 3.8 below the face. A
        ' different dn_bolt moves the centres sideways but not up or down, because their height
        ' depends only on arc_r1.
        DXF_Data.radius = arc_r1
        ' 137–223 is an 86° sweep centred on 180°. The angles are written straight into the DXF
        ' data and never go through Transform_x or Transform_y, so they only match the orientation
        ' those functions give the points.
        DXF_Data.startAngle = 137
        DXF_Data.endAngle = 223
        vDXF.AddArc(DXF_Data)

        DXF_Data.Clear()
        ' The middle arc's ends lie arc_r2·sin22° ≈ 0.375·arc_r2 either side of x, and the
        ' middle-face edges stand dn_bolt/(2√3) ≈ 0.289·dn_bolt away. These agree when dn_bolt ≈
        ' 1.30·arc_r2, which is 17.9 for M12 and 23.7 for M16. The 3.59 to 3.73 ratio of arc_r2 to
        ' arc_r1 keeps this close to the outer arcs' value.
        DXF_Data.color = 1
        ' The middle-face arc is centred on x, arc_r2 below the y+tw+tn_bolt face.
        DXF_Data.point.X = Transform_x(((x)), ((y) + tw_bolt + tn_bolt - arc_r2), xc, yc)
        DXF_Data.point.Y = Transform_y(((x)), ((y) + tw_bolt + tn_bolt - arc_r2), xc, yc)
        ' 158–202 is a 44° sweep, centred on 180° like the side arcs.
        DXF_Data.startAngle = 158
        DXF_Data.endAngle = 202
        DXF_Data.radius = arc_r2
        vDXF.AddArc(DXF_Data)

        DXF_Data.Clear()
        ' This arc repeats the left one except for its centre at x + 3·dn_bolt/(4√3) and its
        ' radius arc_r3. With arc_r3 equal to arc_r1, both outer arcs match in size and sweep.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt - arc_r3), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt - arc_r3), xc, yc)
        DXF_Data.startAngle = 137
        DXF_Data.endAngle = 223
        DXF_Data.radius = arc_r3
        vDXF.AddArc(DXF_Data)

        'Lower bolt
        DXF_Data.Clear()
        ' The edges drawn further down reach y + tw_bolt + arc_r1 − arc_r1·cos43°, which is this
        ' centre's height less arc_r1·cos43°. That mirrors how their upper ends relate to the
        ' upper-face centres.
        DXF_Data.color = 1
        ' Arcs on the y+tw side of the same tn_bolt hexagon. Their centres sit arc_r1 or arc_r2
        ' above y+tw, and their sweeps are those above turned by 180°.
        DXF_Data.point.X = Transform_x(((x) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + arc_r1), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + arc_r1), xc, yc)
        ' 403 is 43° past a full turn, so the arc runs counter-clockwise from 317° through 0° to
        ' 43°. That is the same 86° as 137–223, turned by 180°.
        DXF_Data.startAngle = 317
        DXF_Data.endAngle = 403
        DXF_Data.radius = arc_r1
        vDXF.AddArc(DXF_Data)

        DXF_Data.Clear()
        ' 338 to 382 is a 44° sweep centred on 360°. It is the 158–202 sweep turned by 180°, with
        ' 382 written past a full turn like 403.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x)), ((y) + tw_bolt + arc_r2), xc, yc)
        DXF_Data.point.Y = Transform_y(((x)), ((y) + tw_bolt + arc_r2), xc, yc)
        DXF_Data.startAngle = 338
        DXF_Data.endAngle = 382
        DXF_Data.radius = arc_r2
        vDXF.AddArc(DXF_Data)

        DXF_Data.Clear()
        ' With arc_r3 equal to arc_r1, this centre is at the same height as the left lower-face
        ' centre, y + tw_bolt + arc_r1.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + arc_r3), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + arc_r3), xc, yc)
        DXF_Data.startAngle = 317
        DXF_Data.endAngle = 403
        DXF_Data.radius = arc_r3
        vDXF.AddArc(DXF_Data)

        ' Face line at y+tw+tn_bolt. It runs only between the outer arc centres at ±3·dn/(4√3),
        ' not out to the corners at ±dn/√3.
        DXF_Data.Clear()
        ' Its length is 2·3·dn_bolt/(4√3) ≈ 0.866·dn_bolt, which is 15.6 for dn_bolt = 18. Each
        ' end sits directly above an outer arc centre, arc_r1 higher.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' The four face edges of the hexagon: ±dn/√3 are the corners and ±dn/(2√3) bound the
        ' middle face. For dn_bolt = 24 these are ±13.86 and ±6.93.
        DXF_Data.Clear()
        ' Each edge spans tn_bolt − 2·arc_r1·(1 − cos43°), about tn_bolt − 0.537·arc_r1. That is
        ' tn_bolt − 2.04 for M12 and tn_bolt − 7.63 for M36. If tn_bolt is smaller than that
        ' inset, point lies below point1 and the edge is drawn between the swapped heights.
        DXF_Data.color = 1
        ' sin θ/(√2·√(1−cos θ)) reduces to cos(θ/2), and 1.5009831567151235 rad is 86°, the sweep
        ' of the 137–223 and 317–403 arcs. Each edge therefore starts arc_r1·cos43° from an arc
        ' centre line, which is arc_r1·(1−cos43°) in from the face. For M12 that is 3.8 × 0.2686 ≈
        ' 1.02. All four edges use this arc_r1 inset. For comparison, the M12 middle arcs give
        ' arc_r2·(1−cos22°) ≈ 13.8 × 0.0728 ≈ 1.00.
        DXF_Data.point.X = Transform_x(((x) - (dn_bolt / Sqrt(3))), ((y) + tw_bolt + tn_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (dn_bolt / Sqrt(3))), ((y) + tw_bolt + tn_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (dn_bolt / Sqrt(3))), ((y) + tw_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (dn_bolt / Sqrt(3))), ((y) + tw_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' The inner edges stand at x ± dn_bolt/(2√3), which is ±5.20 for dn_bolt = 18. The outer
        ' ones, at ±dn_bolt/√3, are at ±10.39 for the same size.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (dn_bolt / (2 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (dn_bolt / (2 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (dn_bolt / (2 * Sqrt(3)))), ((y) + tw_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (dn_bolt / (2 * Sqrt(3)))), ((y) + tw_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (dn_bolt / (2 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (dn_bolt / (2 * Sqrt(3)))), ((y) + tw_bolt + tn_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (dn_bolt / (2 * Sqrt(3)))), ((y) + tw_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (dn_bolt / (2 * Sqrt(3)))), ((y) + tw_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (dn_bolt / Sqrt(3))), ((y) + tw_bolt + tn_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (dn_bolt / Sqrt(3))), ((y) + tw_bolt + tn_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (dn_bolt / Sqrt(3))), ((y) + tw_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (dn_bolt / Sqrt(3))), ((y) + tw_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' The left side of the projecting end starts on the hexagon face at x − d_bolt/2 and rises
        ' dim_a before the zigzag begins.
        DXF_Data.Clear()
        ' For d_bolt = 12 this side stands at x − 6. With dim_a = 0.4 for M12, the left chain
        ' begins 0.4 above the face, while the right side begins only dim_i = 0.2 up.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2)), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2)), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_a), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_a), xc, yc)
        vDXF.AddLine(DXF_Data)

        'Shank 1
        DXF_Data.Clear()
        DXF_Data.color = 1
        ' From here each segment starts where the previous one ended, so any dim_ added to a
        ' vertex carries into every later vertex on this side. Editing one term means editing it
        ' in all later expressions too, including the end line and the cross lines that reuse
        ' these vertices.
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_a), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_a), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l), ((y) + tw_bolt + tn_bolt + dim_a + dim_w), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l), ((y) + tw_bolt + tn_bolt + dim_a + dim_w), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' This step moves back out by dim_aj. dim_aj equals dim_l in every row, so for M12 the
        ' vertex returns to x − d_bolt/2 at 2.2 above the face.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l), ((y) + tw_bolt + tn_bolt + dim_a + dim_w), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l), ((y) + tw_bolt + tn_bolt + dim_a + dim_w), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' A straight rise of dim_au along the side, to 2.7 above the face for M12. This vertex and
        ' the one before it start the dim_ah slanted pair drawn further down.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' Inward again by dim_av, to 0.9 in at 3.4 for M12. The crest line drawn further down
        ' starts at this vertex.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' Outward by dim_ax, to 4.5 for M12. The dim_ae pair of slanted lines starts at this
        ' vertex and the next, just as the dim_ah pair starts at the dim_at and dim_au vertices,
        ' 2.3 lower.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' A rise of dim_c along the side, to 5.0 for M12.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' Third inner vertex, 0.9 in at 5.7 for M12. The second cross line and both dim_ab ticks
        ' start here.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        vDXF.AddLine(DXF_Data)

        'Shank 3
        DXF_Data.Clear()
        ' Unlike the earlier inward steps, this one adds dim_f on top of dim_d, so the last vertex
        ' sits dim_d + dim_f in. For M12 that is 0.9 + 0.7 = 1.6, reached after a rise of dim_g =
        ' 1.2.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_f), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e + dim_g), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_f), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e + dim_g), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' The right side starts with a dim_i rise rather than dim_a, so the two sides are offset
        ' along the axis. Its chain follows the same carry-over rule as the left.
        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2)), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2)), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_i), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_i), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' The right side takes its steps in this order: rise dim_i, then (in dim_j, up dim_k),
        ' (out dim_m, up dim_n), rise dim_o, (in dim_p, up dim_q), (out dim_r, up dim_s), rise
        ' dim_t, (in dim_u, up dim_v), (in dim_z, up dim_aa). In every row dim_q = dim_k = dim_at,
        ' dim_s = dim_n = dim_aw and dim_t = dim_o = dim_au. So this side repeats with the same
        ' period as the left, 2.3 for M12.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_i), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_i), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j), ((y) + tw_bolt + tn_bolt + dim_i + dim_k), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j), ((y) + tw_bolt + tn_bolt + dim_i + dim_k), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' Back out by dim_m, which equals dim_j in every row, to x + d_bolt/2 at 2.0 for M12.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j), ((y) + tw_bolt + tn_bolt + dim_i + dim_k), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j), ((y) + tw_bolt + tn_bolt + dim_i + dim_k), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' A rise of dim_o, to 2.5 for M12. This vertex and the one before it start two of the
        ' short lines to x + d_bolt/2 − dim_an.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' Second inner vertex, dim_p in at 3.6 for M12. The cross line from the left side's dim_e
        ' vertex ends here.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' Out by dim_r, equal to dim_p in every row, back to the side at 4.3 for M12.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' A rise of dim_t, to 4.8 for M12.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' dim_u is 0.1 larger than dim_p in every row except M16, where both are 1.3. So this
        ' third inner vertex usually sits slightly further in, 1.0 against 0.9 for M12.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r - dim_u), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t + dim_v), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r - dim_u), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t + dim_v), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' The last right step goes further in by dim_z, so the end vertex is dim_u + dim_z in. For
        ' M12 that is 1.0 + 0.6 = 1.6.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r - dim_u), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t + dim_v), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r - dim_u), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t + dim_v), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r - dim_u - dim_z), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t + dim_v + dim_aa), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r - dim_u - dim_z), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t + dim_v + dim_aa), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' Closes the end between the last vertices of the two chains. For M12 both sit 6.9 above
        ' the hexagon face: 0.4+0.7+1.1+0.5+0.7+1.1+0.5+0.7+1.2 on the left and
        ' 0.2+1.1+0.7+0.5+1.1+0.7+0.5+1.1+1.0 on the right. Each is 1.6 in from its side, so this
        ' line is level. In other rows the two sums need not be equal.
        DXF_Data.Clear()
        ' With d_bolt = 12 and the M12 row, this line runs from x − 4.4 to x + 4.4.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_f), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e + dim_g), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_f), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e + dim_g), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r - dim_u - dim_z), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t + dim_v + dim_aa), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r - dim_u - dim_z), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t + dim_v + dim_aa), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' The ends at dim_al and dim_al + dim_am are measured from x − d_bolt/2 on the hexagon
        ' face and are not chained. An edit to the chain moves only the start of these lines. For
        ' M12 the ends are 1.9 and 6.1 along the face.
        DXF_Data.Clear()
        DXF_Data.color = 1
        ' For M12 this falls 0.4 over 1.9, from the start of the left chain down to the face.
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_a), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_a), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_al), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_al), ((y) + tw_bolt + tn_bolt), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' For M12 it runs from the first inner vertex, 0.9 in and 1.1 up, to 6.1 along the face,
        ' falling 1.1 over 5.2.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l), ((y) + tw_bolt + tn_bolt + dim_a + dim_w), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l), ((y) + tw_bolt + tn_bolt + dim_a + dim_w), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_al + dim_am), ((y) + tw_bolt + tn_bolt), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_al + dim_am), ((y) + tw_bolt + tn_bolt), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' Both this line and the next end dim_ah across, at heights taken from the dim_au vertex,
        ' not from their own start. For M12 they end 1.6 and 2.1 below that vertex.
        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_ah), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au - dim_ai), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_ah), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au - dim_ai), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' The second line starts dim_au below the first and ends dim_ak below it. dim_ak equals
        ' dim_au in every row, so the two lines are parallel. For M12 both fall 1.6 over 7.7 and
        ' lie 0.5 apart.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_ah), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au - dim_ai - dim_ak), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_ah), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au - dim_ai - dim_ak), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' Crest line across the bolt, from a left-chain vertex to a right-chain vertex. For M12 it
        ' runs from x − d_bolt/2 + 0.9 at 3.4 above the face to x + d_bolt/2 − 0.9 at 1.3, a drop
        ' of 2.1. The line from the dim_e vertex further down falls the same 2.1, so the two stay
        ' parallel only while both chains keep these sums.
        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j), ((y) + tw_bolt + tn_bolt + dim_i + dim_k), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j), ((y) + tw_bolt + tn_bolt + dim_i + dim_k), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' Same pattern at the dim_c vertex, using dim_ae across and dim_af and dim_ag down. For
        ' M12 that is 7.7 across, with drops of 1.6 and 0.5.
        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_ae), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c - dim_af), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_ae), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c - dim_af), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' As with the lower pair, dim_ag equals dim_c in every row, so this line is parallel to
        ' the one above. For M12 they run from 5.0 and 4.5 down to 3.4 and 2.9, 7.7 across. dim_ae
        ' and dim_af equal dim_ah and dim_ai in every row, so this pair is the lower pair raised
        ' by 2.3.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_ae), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c - dim_af - dim_ag), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_ae), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c - dim_af - dim_ag), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' A horizontal tick at the dim_e vertex height, from dim_ab to dim_ab + dim_ac past that
        ' vertex. The next line leaves the same start and ends dim_ad lower.
        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_ab), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_ab), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_ab + dim_ac), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_ab + dim_ac), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' In the M12 row the tick ends 0.9 + 4.2 + 2.6 = 7.7 from x − d_bolt/2, equal to dim_ae.
        ' The M16 row gives 1.3 + 5.6 + 3.4 = 10.3, again its dim_ae. In such rows the ticks and
        ' both slanted pairs all end on one vertical. This line drops dim_ad, which equals dim_c
        ' in every row.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_ab), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_ab), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_ab + dim_ac), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e - dim_ad), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2) + dim_l - dim_aj + dim_av - dim_ax + dim_d + dim_ab + dim_ac), ((y) + tw_bolt + tn_bolt + dim_a + dim_w + dim_at + dim_au + dim_aw + dim_b + dim_c + dim_e - dim_ad), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' These lines all end on x + d_bolt/2 − dim_an, at dim_ao, dim_ap, dim_aq, dim_ar and
        ' dim_as above the hexagon face. Those heights are absolute, while their starts are
        ' chained right-side vertices.
        DXF_Data.Clear()
        DXF_Data.color = 1
        ' For M12 the end vertical is x + d_bolt/2 − 1.8, and the ends sit 0.5, 2.3, 2.8, 4.5 and
        ' 5.0 up. Their starts are at 0.2, 2.0, 2.5, 4.3 and 4.8, all on x + d_bolt/2 because the
        ' in and out steps cancel. So each line rises 0.3 or 0.2 over 1.8.
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_i), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2)), ((y) + tw_bolt + tn_bolt + dim_i), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_ao), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_ao), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' For M12 this line and the next start 0.5 apart, from 2.0 and 2.5. They also end 0.5
        ' apart, at 2.3 and 2.8, so in that row they are parallel.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_ap), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_ap), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_aq), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_aq), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' For M12 this line and the next again start and end 0.5 apart: from 4.3 to 4.5 and from
        ' 4.8 to 5.0.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_ar), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_ar), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t), xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2) - dim_j + dim_m - dim_p + dim_r), ((y) + tw_bolt + tn_bolt + dim_i + dim_k + dim_n + dim_o + dim_q + dim_s + dim_t), xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_as), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2) - dim_an), ((y) + tw_bolt + tn_bolt + dim_as), xc, yc)
        vDXF.AddLine(DXF_Data)

        'Lower bolt
        DXF_Data.Clear()
        ' With x1 = 0, y1 = −30, dw_bolt = 24 and tw_bolt = 4, the corners are (−12, −30) and (12,
        ' −34). So the rectangle spans y1 − tw_bolt to y1.
        DXF_Data.color = 1
        ' Lower rectangle with the same dw_bolt and tw_bolt as the upper one, from y1 down to y1 −
        ' tw_bolt.
        DXF_Data.point.X = Transform_x(((x1) - (dw_bolt / 2)), y1, xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) - (dw_bolt / 2)), y1, xc, yc)
        DXF_Data.point1.X = Transform_x(((x1) + (dw_bolt / 2)), ((y1) - (tw_bolt)), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x1) + (dw_bolt / 2)), ((y1) - (tw_bolt)), xc, yc)
        vDXF.AddRectangle(DXF_Data)

        ' The same radii as the first table. Both hexagons use them, so a size row changed there
        ' has to be changed here as well.
        Select Case Bolt_Type
            Case "M12"
                arc_r1 = 3.8
                arc_r2 = 13.8
                arc_r3 = arc_r1
            Case "M16"
                arc_r1 = 5.1
                arc_r2 = 18.3
                arc_r3 = arc_r1
            Case "M20"
                arc_r1 = 6.4
                arc_r2 = 23.2
                arc_r3 = arc_r1
            Case "M22"
                arc_r1 = 8.8
                arc_r2 = 32.2
                arc_r3 = arc_r1
            Case "M24"
                arc_r1 = 8.8
                arc_r2 = 32.1
                arc_r3 = arc_r1
            Case "M27"
                arc_r1 = 10.0
                arc_r2 = 36.6
                arc_r3 = arc_r1
            Case "M30"
                arc_r1 = 10.8
                arc_r2 = 39.8
                arc_r3 = arc_r1
            Case "M36"
                arc_r1 = 14.2
                arc_r2 = 52.9
                arc_r3 = arc_r1
        End Select

        'Upper bolt
        DXF_Data.Clear()
        ' For M12 with y1 = −30 and tw_bolt = 4, these near-face centres sit at −37.8 for the
        ' outer arcs and −47.8 for the middle one.
        DXF_Data.color = 1
        ' The th_bolt hexagon hangs below the lower rectangle. Its face against the rectangle is
        ' at y1 − tw_bolt and its far face at y1 − tw_bolt − th_bolt. These arcs use the 137–223
        ' sweep, like the face with the larger y on the upper hexagon.
        DXF_Data.point.X = Transform_x(((x1) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - arc_r1), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - arc_r1), xc, yc)
        DXF_Data.radius = arc_r1
        DXF_Data.startAngle = 137
        DXF_Data.endAngle = 223
        vDXF.AddArc(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1)), ((y1) - tw_bolt - arc_r2), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1)), ((y1) - tw_bolt - arc_r2), xc, yc)
        DXF_Data.startAngle = 158
        DXF_Data.endAngle = 202
        DXF_Data.radius = arc_r2
        vDXF.AddArc(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - arc_r3), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - arc_r3), xc, yc)
        DXF_Data.startAngle = 137
        DXF_Data.endAngle = 223
        DXF_Data.radius = arc_r3
        vDXF.AddArc(DXF_Data)

        'Lower bolt
        DXF_Data.Clear()
        ' For the same y1 and tw_bolt with th_bolt = 10, the far face is at −44. The outer centres
        ' are at −40.2 and the middle centre at −30.2.
        DXF_Data.color = 1
        ' Far-face arcs, centred arc_r1 or arc_r2 above y1 − tw_bolt − th_bolt.
        DXF_Data.point.X = Transform_x(((x1) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt + arc_r1), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt + arc_r1), xc, yc)
        DXF_Data.startAngle = 317
        DXF_Data.endAngle = 403
        DXF_Data.radius = arc_r1
        vDXF.AddArc(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1)), ((y1) - tw_bolt - th_bolt + arc_r2), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1)), ((y1) - tw_bolt - th_bolt + arc_r2), xc, yc)
        DXF_Data.startAngle = 338
        DXF_Data.endAngle = 382
        DXF_Data.radius = arc_r2
        vDXF.AddArc(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt + arc_r3), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt + arc_r3), xc, yc)
        DXF_Data.startAngle = 317
        DXF_Data.endAngle = 403
        DXF_Data.radius = arc_r3
        vDXF.AddArc(DXF_Data)

        'General bolt lines
        DXF_Data.Clear()
        ' Only the far face gets a line of its own. The near face at y1 − tw_bolt coincides with
        ' the lower rectangle's bottom side. Like the upper face line, this one spans
        ' ±3·dn_bolt/(4√3) about x1.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) - (dn_bolt / (2 * Sqrt(3))) - (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt), xc, yc)
        DXF_Data.point1.X = Transform_x(((x1) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x1) + (dn_bolt / (2 * Sqrt(3))) + (dn_bolt / (4 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt), xc, yc)
        vDXF.AddLine(DXF_Data)

        ' The same r1·cos43° inset as the upper hexagon's edges, mirrored so each edge runs from
        ' the far face up toward the rectangle.
        DXF_Data.Clear()
        ' Each edge spans th_bolt − 0.537·arc_r1. For M12 with y1 = −30, tw_bolt = 4 and th_bolt =
        ' 10, that is 7.96, from about −42.98 up to −35.02. Here point is the far-face end and
        ' point1 the end toward the rectangle.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1) - (dn_bolt / Sqrt(3))), ((y1) - tw_bolt - th_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) - (dn_bolt / Sqrt(3))), ((y1) - tw_bolt - th_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.X = Transform_x(((x1) - (dn_bolt / Sqrt(3))), ((y1) - tw_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x1) - (dn_bolt / Sqrt(3))), ((y1) - tw_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        ' For dn_bolt = 18 the inner edges stand at x1 ± 5.20 and the outer ones at x1 ± 10.39.
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1) - (dn_bolt / (2 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) - (dn_bolt / (2 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.X = Transform_x(((x1) - (dn_bolt / (2 * Sqrt(3)))), ((y1) - tw_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x1) - (dn_bolt / (2 * Sqrt(3)))), ((y1) - tw_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1) + (dn_bolt / (2 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) + (dn_bolt / (2 * Sqrt(3)))), ((y1) - tw_bolt - th_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.X = Transform_x(((x1) + (dn_bolt / (2 * Sqrt(3)))), ((y1) - tw_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x1) + (dn_bolt / (2 * Sqrt(3)))), ((y1) - tw_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        DXF_Data.point.X = Transform_x(((x1) + (dn_bolt / Sqrt(3))), ((y1) - tw_bolt - th_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point.Y = Transform_y(((x1) + (dn_bolt / Sqrt(3))), ((y1) - tw_bolt - th_bolt + arc_r1 - arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.X = Transform_x(((x1) + (dn_bolt / Sqrt(3))), ((y1) - tw_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x1) + (dn_bolt / Sqrt(3))), ((y1) - tw_bolt - arc_r1 + arc_r1 * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235)))), xc, yc)
        vDXF.AddLine(DXF_Data)

        'Bolt line
        DXF_Data.Clear()
        DXF_Data.color = 1
        ' Both shank edges use x at both ends. The lower rectangle and hexagon, drawn about x1,
        ' line up with them only when x1 equals x. The upper parts grow upward from y and the
        ' lower ones downward from y1, so they stay apart only while y1 is at or below y.
        DXF_Data.point.X = Transform_x(((x) - (d_bolt / 2)), y, xc, yc)
        DXF_Data.point.Y = Transform_y(((x) - (d_bolt / 2)), y, xc, yc)
        DXF_Data.point1.X = Transform_x(((x) - (d_bolt / 2)), ((y1)), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) - (d_bolt / 2)), ((y1)), xc, yc)
        vDXF.AddLine(DXF_Data)

        DXF_Data.Clear()
        DXF_Data.color = 1
        ' For y = 0 and y1 = −30, each shank edge is 30 long. With M12, tw_bolt = 4, tn_bolt = 10
        ' and th_bolt = 10, the whole drawing then runs from −44 up to 20.9, the top being y +
        ' tw_bolt + tn_bolt + 6.9.
        DXF_Data.point.X = Transform_x(((x) + (d_bolt / 2)), y, xc, yc)
        DXF_Data.point.Y = Transform_y(((x) + (d_bolt / 2)), y, xc, yc)
        DXF_Data.point1.X = Transform_x(((x) + (d_bolt / 2)), ((y1)), xc, yc)
        DXF_Data.point1.Y = Transform_y(((x) + (d_bolt / 2)), ((y1)), xc, yc)
        vDXF.AddLine(DXF_Data)
    End Sub
#End Region

End Class
