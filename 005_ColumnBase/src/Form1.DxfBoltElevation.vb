' Draws one bolt, seen from the side, into a DXF export as separate rectangle, arc and line
' entities. Bolt3 first picks a fixed table of profile offsets from the bolt type string. It then
' builds the outline from the bottom up: a base rectangle, a head of six arcs and five lines, and
' two stepped outlines for the stem joined across the top. Short interior strokes follow, starting
' on the stem outlines' vertices. Every point is computed in local coordinates around x and y,
' passed through Transform_x and Transform_y with xc and yc, and stored with its X negated. One
' DXFData object is refilled for each entity, always in the order Clear, color 1, geometry, then
' the vDXF Add call.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports System.Math
Imports Tao.OpenGl
Imports Tao.Platform.Windows

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entities are added to vDXF, and the local frame puts x on the bolt's centre line and y at
    ''' its base. dw_bolt and tw_bolt size the base rectangle, dn_bolt sets the head's edge and arc
    ''' positions, tn_bolt is the head height and d_bolt the stem width. The head starts at y +
    ''' tw_bolt and the stem at y + tw_bolt + tn_bolt, so each part stacks on the one below. xc and
    ''' yc are passed unchanged to every transform call.
    ''' </summary>
    Private Sub Bolt3(ByRef vDXF As DXF.DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, _
                      ByVal tw_bolt As Double, ByVal tn_bolt As Double, ByVal th_bolt As Double, _
                      ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal xc As Double, ByVal yc As Double)
        Dim type As String
        ' Radii of the two side head arcs and of the middle head arc; the same radii serve both
        ' the upper and the lower arc sets.
        Dim leftArcR, midArcR, rightArcR As Double
        ' Rises of the stem's left outline, one per segment from bottom to top; lv1, lv4 and lv7
        ' belong to vertical segments, and every other lv pairs with an lh step to make a
        ' diagonal.
        Dim lv1, lv2, lv3, lv4, lv5, lv6, lv7, lv8, lv9 As Double
        ' Sideways steps of the left outline: lh1, lh3, lh5 and lh6 move right, lh2 and lh4 move
        ' back left, so the outline finishes lh5 + lh6 in from x − d_bolt/2.
        Dim lh1, lh2, lh3, lh4, lh5, lh6 As Double
        ' Same layout for the right outline, starting at x + d_bolt/2 with directions mirrored:
        ' rh1, rh3, rh5 and rh6 step left, rh2 and rh4 step back right.
        Dim rv1, rv2, rv3, rv4, rv5, rv6, rv7, rv8, rv9 As Double
        Dim rh1, rh2, rh3, rh4, rh5, rh6 As Double
        Dim hRef As Double
        ' tx1 and tx2 place a short horizontal stroke and a companion that drops ty1, both
        ' starting on the left outline's vertex after lh5.
        Dim tx1, tx2, ty1 As Double
        ' kx and ky size two pairs of parallel strokes that run right and down from the ends of
        ' the left outline's vertical segments lv4 and lv7.
        Dim kx1, ky1, ky2, kx2, ky3, ky4 As Double
        ' cx1 and cx2 set where the two lowest left strokes land on the head's top edge, measured
        ' from x − d_bolt/2.
        Dim cx1, cx2 As Double
        ' sx is the shared horizontal reach of the five strokes drawn inward from the right
        ' outline; sy1 to sy5 are their end heights above the head's top edge.
        Dim sx, sy1, sy2, sy3, sy4, sy5 As Double

        ' A single DXFData serves every entity in this method; Clear is called on it before each
        ' new entity is filled in and handed to vDXF.
        Dim drw As New DXF.DXFData
        drw.Clear()
        drw.color = 1
        ' Base rectangle, dw_bolt wide and centred on x, from y up to y + tw_bolt; point takes the
        ' upper-left corner and point1 the lower-right. Its top edge is the line the head's lower
        ' arcs touch.
        drw.point.X = -Me.Transform_x(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        drw.point.Y = Me.Transform_y(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        drw.point1.X = -Me.Transform_x(x + dw_bolt / 2, y, xc, yc)
        drw.point1.Y = Me.Transform_y(x + dw_bolt / 2, y, xc, yc)
        vDXF.AddRectangle(drw)
        ' Only the type string picks the size table, while dn_bolt, d_bolt and tn_bolt still come
        ' from the caller, so table and arguments must describe the same bolt for the arcs and
        ' edge lines to meet.
        type = Connection.Data.Bolts.Type

        ' Only these eight exact strings set sizes. Any other value leaves every local Double at
        ' 0, so the arcs get radius 0 and the stem shrinks to lines on the head's top edge. Every
        ' size keeps lh1 = lh2, lh3 = lh4, rh1 = rh2, rh3 = rh4, kx1 = kx2, ky1 = ky3, ky2 = ky4 =
        ' lv4 = lv7 and rightArcR = leftArcR. The drawing code below depends on those equalities.
        If type = "M12" Then
            ' For M12, 3.8 × sin43° ≈ 2.59, so the side arcs reach the edge lines only when
            ' dn_bolt is about 4√3 × 2.59 ≈ 17.9.
            leftArcR = 3.8
            ' midArcR and leftArcR are set so the middle and side head arcs end at about the same height. For
            ' M12, 13.8 × (1 − cos22°) ≈ 1.00 and 3.8 × (1 − cos43°) ≈ 1.02 below the head's top
            ' edge.
            midArcR = 13.8
            rightArcR = leftArcR
            ' For M12 the left outline's nine vertices sit 0.4, 1.1, 2.2, 2.7, 3.4, 4.5, 5.0, 5.7
            ' and 6.9 above the head's top edge, with x offsets 0, 0.9, 0, 0, 0.9, 0, 0, 0.9 and
            ' 1.6 from x − d_bolt/2.
            lv1 = 0.4
            lh1 = 0.9
            lv2 = 0.7
            lh2 = 0.9
            lv3 = 1.1
            lv4 = 0.5
            lh3 = 0.9
            lv5 = 0.7
            lh4 = 0.9
            lv6 = 1.1
            lv7 = 0.5
            lh5 = 0.9
            lv8 = 0.7
            lh6 = 0.7
            lv9 = 1.2
            hRef = 8.7
            ' For M12 the right outline's vertices sit 0.2, 1.3, 2.0, 2.5, 3.6, 4.3, 4.8, 5.9 and
            ' 6.9 up, with inward offsets 0, 0.9, 0, 0, 0.9, 0, 0, 1.0 and 1.6, so its steps fall
            ' at other heights than the left outline's.
            rv1 = 0.2
            rh1 = 0.9
            rv2 = 1.1
            rh2 = 0.9
            rv3 = 0.7
            rv4 = 0.5
            rh3 = 0.9
            rv5 = 1.1
            rh4 = 0.9
            rv6 = 0.7
            rv7 = 0.5
            rh5 = 1
            rv8 = 1.1
            rh6 = 0.6
            rv9 = 1
            ' For M12 the horizontal stroke starts 0.9 + 4.2 = 5.1 right of x − d_bolt/2 at height
            ' 5.7 and runs 2.6 further; its companion ends 0.5 lower.
            tx1 = 4.2
            tx2 = 2.6
            ty1 = 0.5
            ' kx2, ky3 and ky4 repeat kx1, ky1 and ky2 in every branch, so the upper stroke pair
            ' is the lower pair moved up to the lv7 segment.
            kx2 = 7.7
            ky3 = 1.6
            ky4 = 0.5
            kx1 = 7.7
            ky1 = 1.6
            ky2 = 0.5
            ' For M12 the lowest left stroke runs from 0.4 up the stem edge down to 1.9 in along
            ' the head's top edge, and the next from (0.9, 1.1) down to 1.9 + 4.2 = 6.1 in.
            cx1 = 1.9
            cx2 = 4.2
            ' For M12 all five right strokes end 1.8 in from x + d_bolt/2, at heights 0.5, 2.3,
            ' 2.8, 4.5 and 5.0, each 0.2 or 0.3 above the outline vertex it starts from.
            sx = 1.8
            sy1 = 0.5
            sy2 = 2.3
            sy3 = 2.8
            sy4 = 4.5
            sy5 = 5
        ElseIf type = "M16" Then
            ' For M16 the two outlines end 9.1 up on the left and 9.0 up on the right, inset 2.2
            ' and 2.1, so the closing top line is not quite level.
            leftArcR = 5.1
            midArcR = 18.3
            rightArcR = leftArcR
            lv1 = 0.5
            lh1 = 1.3
            lv2 = 1
            lh2 = 1.3
            lv3 = 1.4
            lv4 = 0.6
            lh3 = 1.3
            lv5 = 1
            lh4 = 1.3
            lv6 = 1.4
            lv7 = 0.6
            lh5 = 1.3
            lv8 = 1
            lh6 = 0.9
            lv9 = 1.6
            hRef = 11.7
            rv1 = 0.2
            rh1 = 1.3
            rv2 = 1.4
            rh2 = 1.3
            rv3 = 1
            rv4 = 0.6
            rh3 = 1.3
            rv5 = 1.4
            rh4 = 1.3
            rv6 = 1
            rv7 = 0.6
            rh5 = 1.3
            rv8 = 1.5
            rh6 = 0.8
            rv9 = 1.3
            tx1 = 5.6
            tx2 = 3.4
            ty1 = 0.6
            kx2 = 10.3
            ky3 = 2.1
            ky4 = 0.6
            kx1 = 10.3
            ky1 = 2.1
            ky2 = 0.6
            cx1 = 2.6
            cx2 = 5.6
            sx = 2.3
            sy1 = 0.6
            sy2 = 3
            sy3 = 3.7
            sy4 = 6.1
            sy5 = 6.7
        ElseIf type = "M20" Then
            leftArcR = 6.4
            midArcR = 23.2
            rightArcR = leftArcR
            lv1 = 0.6
            lh1 = 1.6
            lv2 = 1.2
            lh2 = 1.6
            lv3 = 1.8
            lv4 = 0.8
            lh3 = 1.6
            lv5 = 1.2
            lh4 = 1.6
            lv6 = 1.8
            lv7 = 0.8
            lh5 = 1.6
            lv8 = 1.2
            lh6 = 1.1
            lv9 = 2
            hRef = 14.6
            rv1 = 0.3
            rh1 = 1.6
            rv2 = 1.8
            rh2 = 1.6
            rv3 = 1.2
            rv4 = 0.8
            rh3 = 1.6
            rv5 = 1.8
            rh4 = 1.6
            rv6 = 1.2
            rv7 = 0.8
            rh5 = 1.7
            rv8 = 1.9
            rh6 = 1
            rv9 = 1.7
            tx1 = 7
            tx2 = 4.3
            ty1 = 0.8
            kx2 = 12.8
            ky3 = 2.6
            ky4 = 0.8
            kx1 = 12.8
            ky1 = 2.6
            ky2 = 0.8
            cx1 = 3.2
            cx2 = 7
            sx = 2.9
            sy1 = 0.8
            sy2 = 3.8
            sy3 = 4.6
            sy4 = 7.6
            sy5 = 8.4
        ElseIf type = "M22" Then
            leftArcR = 8.8
            midArcR = 32.2
            rightArcR = leftArcR
            lv1 = 0.7
            lh1 = 1.7
            lv2 = 1.3
            lh2 = 1.7
            lv3 = 2
            lv4 = 0.9
            lh3 = 1.7
            lv5 = 1.3
            lh4 = 1.7
            lv6 = 2
            lv7 = 0.9
            lh5 = 1.7
            lv8 = 1.3
            lh6 = 1.2
            lv9 = 2.2
            hRef = 16.1
            rv1 = 0.3
            rh1 = 1.7
            rv2 = 2
            rh2 = 1.7
            rv3 = 1.3
            rv4 = 0.9
            rh3 = 1.7
            rv5 = 2
            rh4 = 1.7
            rv6 = 1.3
            rv7 = 0.9
            rh5 = 1.8
            rv8 = 2.1
            rh6 = 1.1
            rv9 = 1.9
            tx1 = 7.7
            tx2 = 4.7
            ty1 = 0.9
            kx2 = 14.1
            ky3 = 2.8
            ky4 = 0.9
            kx1 = 14.1
            ky1 = 2.8
            ky2 = 0.9
            cx1 = 3.6
            cx2 = 7.7
            sx = 3.2
            sy1 = 0.9
            sy2 = 4.2
            sy3 = 5.1
            sy4 = 8.3
            sy5 = 9.2
        ElseIf type = "M24" Then
            leftArcR = 8.8
            midArcR = 32.1
            rightArcR = leftArcR
            lv1 = 0.7
            lh1 = 1.9
            lv2 = 1.4
            lh2 = 1.9
            lv3 = 2.1
            lv4 = 1
            lh3 = 1.9
            lv5 = 1.4
            lh4 = 1.9
            lv6 = 2.1
            lv7 = 1
            lh5 = 1.9
            lv8 = 1.4
            lh6 = 1.4
            lv9 = 2.4
            hRef = 17.5
            rv1 = 0.3
            rh1 = 1.9
            rv2 = 2.1
            rh2 = 1.9
            rv3 = 1.4
            rv4 = 1
            rh3 = 1.9
            rv5 = 2.1
            rh4 = 1.9
            rv6 = 1.4
            rv7 = 1
            rh5 = 2
            rv8 = 2.3
            rh6 = 1.2
            rv9 = 2
            tx1 = 8.3
            tx2 = 3.9
            ty1 = 1
            kx2 = 14.1
            ky3 = 3.1
            ky4 = 1
            kx1 = 14.1
            ky1 = 3.1
            ky2 = 1
            cx1 = 3.9
            cx2 = 8.3
            sx = 3.5
            sy1 = 1
            sy2 = 4.5
            sy3 = 5.5
            sy4 = 9.1
            sy5 = 10
        ElseIf type = "M27" Then
            leftArcR = 10
            midArcR = 36.6
            rightArcR = leftArcR
            lv1 = 0.8
            lh1 = 2.1
            lv2 = 1.6
            lh2 = 2.1
            lv3 = 2.4
            lv4 = 1.1
            lh3 = 2.1
            lv5 = 1.6
            lh4 = 2.1
            lv6 = 2.4
            lv7 = 1.1
            lh5 = 2.1
            lv8 = 1.6
            lh6 = 1.5
            lv9 = 2.7
            hRef = 19.7
            rv1 = 0.4
            rh1 = 2.1
            rv2 = 2.4
            rh2 = 2.1
            rv3 = 1.6
            rv4 = 1.1
            rh3 = 2.1
            rv5 = 2.4
            rh4 = 2.1
            rv6 = 1.6
            rv7 = 1.1
            rh5 = 2.2
            rv8 = 2.5
            rh6 = 1.4
            rv9 = 2.3
            tx1 = 9.4
            tx2 = 5.8
            ty1 = 1.1
            kx2 = 17.3
            ky3 = 3.5
            ky4 = 1.1
            kx1 = 17.3
            ky1 = 3.5
            ky2 = 1.1
            cx1 = 4.4
            cx2 = 9.4
            sx = 3.9
            sy1 = 1.1
            sy2 = 5.1
            sy3 = 6.2
            sy4 = 10.2
            sy5 = 11.3
        ElseIf type = "M30" Then
            leftArcR = 10.8
            midArcR = 39.8
            rightArcR = leftArcR
            lv1 = 0.9
            lh1 = 2.4
            lv2 = 1.8
            lh2 = 2.4
            lv3 = 2.7
            lv4 = 1.2
            lh3 = 2.4
            lv5 = 1.8
            lh4 = 2.4
            lv6 = 2.7
            lv7 = 1.2
            lh5 = 2.4
            lv8 = 1.8
            lh6 = 1.7
            lv9 = 3.1
            hRef = 21.9
            rv1 = 0.4
            rh1 = 2.4
            rv2 = 2.7
            rh2 = 2.4
            rv3 = 1.8
            rv4 = 1.2
            rh3 = 2.4
            rv5 = 2.7
            rh4 = 2.4
            rv6 = 1.8
            rv7 = 1.2
            rh5 = 2.5
            rv8 = 2.8
            rh6 = 1.6
            rv9 = 2.5
            tx1 = 10.4
            tx2 = 6.4
            ty1 = 1.2
            kx2 = 19.2
            ky3 = 3.9
            ky4 = 1.2
            kx1 = 19.2
            ky1 = 3.9
            ky2 = 1.2
            cx1 = 4.8
            cx2 = 10.4
            sx = 4.4
            sy1 = 1.2
            sy2 = 5.7
            sy3 = 6.9
            sy4 = 11.4
            sy5 = 12.6
        ElseIf type = "M36" Then
            ' Apart from leftArcR and midArcR, every value in this branch equals the M30 branch,
            ' so only the head arcs differ from an M30 drawing.
            leftArcR = 14.2
            midArcR = 52.9
            rightArcR = leftArcR
            lv1 = 0.9
            lh1 = 2.4
            lv2 = 1.8
            lh2 = 2.4
            lv3 = 2.7
            lv4 = 1.2
            lh3 = 2.4
            lv5 = 1.8
            lh4 = 2.4
            lv6 = 2.7
            lv7 = 1.2
            lh5 = 2.4
            lv8 = 1.8
            lh6 = 1.7
            lv9 = 3.1
            hRef = 21.9
            rv1 = 0.4
            rh1 = 2.4
            rv2 = 2.7
            rh2 = 2.4
            rv3 = 1.8
            rv4 = 1.2
            rh3 = 2.4
            rv5 = 2.7
            rh4 = 2.4
            rv6 = 1.8
            rv7 = 1.2
            rh5 = 2.5
            rv8 = 2.8
            rh6 = 1.6
            rv9 = 2.5
            tx1 = 10.4
            tx2 = 6.4
            ty1 = 1.2
            kx2 = 19.2
            ky3 = 3.9
            ky4 = 1.2
            kx1 = 19.2
            ky1 = 3.9
            ky2 = 1.2
            cx1 = 4.8
            cx2 = 10.4
            sx = 4.4
            sy1 = 1.2
            sy2 = 5.7
            sy3 = 6.9
            sy4 = 11.4
            sy5 = 12.6
        End If

        'головка болта 

        drw.Clear()
        drw.color = 1
        ' Centre of the left side arc. The positions ±dn_bolt/√3 and ±dn_bolt/(2√3) are where a
        ' regular hexagon with flats dn_bolt apart has its corners when seen from the side. x −
        ' 3dn_bolt/(4√3) lies halfway between the two left corners, so an arc with half-chord
        ' dn_bolt/(4√3) spans exactly that face.
        drw.point.X = -Me.Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR, xc, yc)
        drw.point.Y = Me.Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR, xc, yc)
        ' The arc ends land on the edge lines only while leftArcR × sin43° equals dn_bolt/(4√3).
        ' Changing dn_bolt for a size without changing leftArcR moves the lines off the arc ends.
        drw.radius = leftArcR
        ' Angles are in degrees and symmetric about the arc axis, so the arc spans 86°. The centre
        ' sits leftArcR below the head's top edge, so the circle touches that edge.
        drw.startAngle = -43
        drw.endAngle = 43
        vDXF.AddArc(drw)
        drw.Clear()
        drw.color = 1
        ' The middle arc spans ±22° on radius midArcR. For M12 its half-chord is 13.8 × sin22° ≈ 5.17.
        drw.point.X = -Me.Transform_x(x, y + tw_bolt + tn_bolt - midArcR, xc, yc)
        drw.point.Y = Me.Transform_y(x, y + tw_bolt + tn_bolt - midArcR, xc, yc)
        ' The middle arc's ends meet the inner edge lines only while midArcR × sin22° equals
        ' dn_bolt/(2√3); for M12, 5.17 matches a dn_bolt near 17.9, the same value the side arcs
        ' need.
        drw.startAngle = -22
        drw.endAngle = 22
        drw.radius = midArcR
        vDXF.AddArc(drw)
        drw.Clear()
        drw.color = 1
        ' Mirror image of the left side arc about x, centred at x + 3dn_bolt/(4√3).
        drw.point.X = -Me.Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - rightArcR, xc, yc)
        drw.point.Y = Me.Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt - rightArcR, xc, yc)
        drw.startAngle = -43
        drw.endAngle = 43
        drw.radius = rightArcR
        vDXF.AddArc(drw)

        ' This is the lower set, mirroring the upper three. The centres sit leftArcR or midArcR above y +
        ' tw_bolt, and the angles are 180° ± 43° and 180° ± 22°.
        drw.Clear()
        drw.color = 1
        ' Lower left arc: with its centre leftArcR above y + tw_bolt, the circle touches the base
        ' rectangle's top edge, so the head's lower outline sits on that rectangle.
        drw.point.X = -Me.Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + leftArcR, xc, yc)
        drw.point.Y = Me.Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + leftArcR, xc, yc)
        drw.startAngle = 137
        drw.endAngle = 223
        drw.radius = leftArcR
        vDXF.AddArc(drw)
        drw.Clear()
        drw.color = 1
        ' Lower middle arc, centred midArcR above y + tw_bolt so it too touches the rectangle's
        ' top edge at x.
        drw.point.X = -Me.Transform_x(x, y + tw_bolt + midArcR, xc, yc)
        drw.point.Y = Me.Transform_y(x, y + tw_bolt + midArcR, xc, yc)
        drw.startAngle = 158
        drw.endAngle = 202
        drw.radius = midArcR
        vDXF.AddArc(drw)
        drw.Clear()
        drw.color = 1
        ' Lower right arc, mirror of the lower left one about x.
        drw.point.X = -Me.Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + rightArcR, xc, yc)
        drw.point.Y = Me.Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + rightArcR, xc, yc)
        drw.startAngle = 137
        drw.endAngle = 223
        drw.radius = rightArcR
        vDXF.AddArc(drw)

        drw.Clear()
        drw.color = 1
        ' Head top line at y + tw_bolt + tn_bolt. It runs between the side-arc centres, x ±
        ' 3dn_bolt/(4√3), so it ends at the middle of each side face rather than at the outer edge
        ' lines.
        drw.point.X = -Me.Transform_x(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        drw.point.Y = Me.Transform_y(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        drw.point1.X = -Me.Transform_x(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        drw.point1.Y = Me.Transform_y(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(drw)

        ' Sin(a) / (√2 × √(1 − Cos(a))) equals Cos(a/2), since 1 − Cos(a) = 2 Sin²(a/2). With a =
        ' 1.5009831567151235 rad (86°), this gives leftArcR × cos43°. Each edge line therefore starts
        ' and ends at the height of the side arcs' end points. For M12 that is 1.02 inside the top
        ' and bottom of the head.
        drw.Clear()
        drw.color = 1
        ' Outer left edge line at x − dn_bolt/√3. For M12 it is tn_bolt − 2.04 long, and a tn_bolt
        ' below 2.04 would make the upper and lower arcs overlap in height, so its ends swap.
        drw.point.X = -Me.Transform_x(x - dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point.Y = Me.Transform_y(x - dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point1.X = -Me.Transform_x(x - dn_bolt / Sqrt(3), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point1.Y = Me.Transform_y(x - dn_bolt / Sqrt(3), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Inner left edge line at x − dn_bolt/(2√3), where the left side arc meets the middle arc.
        ' Its end heights use leftArcR even at this shared corner, which is why both radii must
        ' give nearly the same drop from the edge.
        drw.point.X = -Me.Transform_x(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point.Y = Me.Transform_y(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point1.X = -Me.Transform_x(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point1.Y = Me.Transform_y(x - dn_bolt / (2 * Sqrt(3)), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Inner right edge line, mirror of the inner left one about x.
        drw.point.X = -Me.Transform_x(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point.Y = Me.Transform_y(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point1.X = -Me.Transform_x(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point1.Y = Me.Transform_y(x + dn_bolt / (2 * Sqrt(3)), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Outer right edge line at x + dn_bolt/√3, with the same end heights as the other three.
        drw.point.X = -Me.Transform_x(x + dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point.Y = Me.Transform_y(x + dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point1.X = -Me.Transform_x(x + dn_bolt / Sqrt(3), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        drw.point1.Y = Me.Transform_y(x + dn_bolt / Sqrt(3), y + tw_bolt + leftArcR - leftArcR * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(drw)

        'стержень
        drw.Clear()
        drw.color = 1
        ' Left outline. Each of the next nine lines starts at the end of the previous one, so the
        ' point formulas grow by one term per line. Changing one lv or lh shifts every later
        ' vertex, the top line and every stroke that starts on them.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + lv1, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + lv1, xc, yc)
        vDXF.AddLine(drw)

        drw.Clear()
        drw.color = 1
        ' Diagonal right by lh1 while rising lv2; for M12 it ends 0.9 in and 1.1 up.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + lv1, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + lv1, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1, y + tw_bolt + tn_bolt + lv1 + lv2, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1, y + tw_bolt + tn_bolt + lv1 + lv2, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1, y + tw_bolt + tn_bolt + lv1 + lv2, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1, y + tw_bolt + tn_bolt + lv1 + lv2, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3, xc, yc)
        ' Steps back left by lh2, returning the outline to the stem edge x − d_bolt/2 before the
        ' vertical segment lv4.
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4, xc, yc)
        ' Vertical segment lv4, from 2.2 to 2.7 for M12; the kx1 stroke pair hangs from its two
        ' ends.
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7, xc, yc)
        ' Vertical segment lv7, from 4.5 to 5.0 for M12, where the kx2 stroke pair starts.
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        ' Diagonal right by lh5 up lv8. Its end, 0.9 in and 5.7 up for M12, is where the tx
        ' strokes and the second cross stroke start.
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + lh6, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8 + lv9, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + lh6, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8 + lv9, xc, yc)
        ' The last segment keeps going right by lh6 instead of stepping back, so the outline ends
        ' lh5 + lh6 = 1.6 in and 6.9 up for M12, where the top line starts.
        vDXF.AddLine(drw)

        drw.Clear()
        drw.color = 1
        ' Right outline, the same chained construction from x + d_bolt/2 with the sideways steps
        ' reversed.
        drw.point.X = -Me.Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + rv1, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + rv1, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' For M12 the first inward step goes 0.9 left while rising from 0.2 to 1.3, whereas the
        ' left outline's first step rises from 0.4 to 1.1.
        drw.point.X = -Me.Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + rv1, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + rv1, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1, y + tw_bolt + tn_bolt + rv1 + rv2, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1, y + tw_bolt + tn_bolt + rv1 + rv2, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1, y + tw_bolt + tn_bolt + rv1 + rv2, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1, y + tw_bolt + tn_bolt + rv1 + rv2, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3, xc, yc)
        ' Vertical segment rv4. Its lower end at rv1 + rv2 + rv3 (2.0 for M12) and its upper end
        ' (2.5) each start one of the sx strokes.
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4 - rh5, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7 + rv8, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4 - rh5, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7 + rv8, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4 - rh5, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7 + rv8, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4 - rh5, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7 + rv8, xc, yc)
        ' Ends the right outline rh5 + rh6 in from x + d_bolt/2 and rv1 + … + rv9 up, which is 1.6
        ' and 6.9 for M12.
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4 - rh5 - rh6, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7 + rv8 + rv9, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4 - rh5 - rh6, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7 + rv8 + rv9, xc, yc)
        vDXF.AddLine(drw)

        drw.Clear()
        drw.color = 1
        ' Top line joining the two outline ends, recomputed from the same sums. For M12 both ends
        ' lie 6.9 up and 1.6 in from their sides, so the line is level and centred. It is level
        ' only for sizes whose lv and rv sums agree.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + lh6, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8 + lv9, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + lh6, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8 + lv9, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4 - rh5 - rh6, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7 + rv8 + rv9, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4 - rh5 - rh6, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7 + rv8 + rv9, xc, yc)
        vDXF.AddLine(drw)

        drw.Clear()
        drw.color = 1
        ' Lowest left stroke, from the top of vertical lv1 down to the head's top edge cx1 in; for
        ' M12 it runs from (0, 0.4) to (1.9, 0) relative to x − d_bolt/2.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + lv1, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + lv1, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + cx1, y + tw_bolt + tn_bolt, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + cx1, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Second stroke, from the first diagonal's end (lh1, lv1 + lv2) to cx1 + cx2 along the
        ' head's top edge; for M12 it drops 1.1 over 5.2 across.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1, y + tw_bolt + tn_bolt + lv1 + lv2, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1, y + tw_bolt + tn_bolt + lv1 + lv2, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + cx1 + cx2, y + tw_bolt + tn_bolt, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + cx1 + cx2, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Upper stroke of the first pair, from the top of segment lv4, running kx1 right and ky1
        ' down; for M12, from (0, 2.7) to (7.7, 1.1).
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + kx1, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 - ky1, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + kx1, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 - ky1, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' The partner starts at the bottom of lv4 but takes its end from the top of lv4 minus ky1
        ' and ky2. With ky2 equal to lv4 the end lies exactly lv4 below the first stroke's end, so
        ' the two are parallel; for M12, from (0, 2.2) to (7.7, 0.6).
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + kx1, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 - ky1 - ky2, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + kx1, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 - ky1 - ky2, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Cross stroke from the left vertex after lh3 to the right outline's first inward vertex;
        ' for M12 it runs from 0.9 in at 3.4 down to 0.9 in from the right side at 1.3.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1, y + tw_bolt + tn_bolt + rv1 + rv2, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1, y + tw_bolt + tn_bolt + rv1 + rv2, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Second stroke pair, built like the kx1 pair but from the ends of segment lv7; for M12
        ' this one goes from (0, 5.0) to (7.7, 3.4).
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + kx2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 - ky3, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + kx2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 - ky3, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' With ky4 equal to lv7 this partner runs parallel to the stroke above, from (0, 4.5) to
        ' (7.7, 2.9) for M12.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + kx2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 - ky3 - ky4, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + kx2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 - ky3 - ky4, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Second cross stroke, from the left vertex after lh5 to the right outline's vertex after
        ' rh3; for M12, from 0.9 in at 5.7 to 0.9 in from the right side at 3.6.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Horizontal stroke at the height of the lh5 vertex, starting tx1 further right and
        ' running tx2; it shares its start point with the next line.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + tx1, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + tx1, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + tx1 + tx2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + tx1 + tx2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Same start and the same length in x, but its end drops ty1, so the two lines open into a
        ' narrow wedge, 2.6 across and 0.5 high for M12.
        drw.point.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + tx1, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + tx1, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8, xc, yc)
        drw.point1.X = -Me.Transform_x(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + tx1 + tx2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8 - ty1, xc, yc)
        drw.point1.Y = Me.Transform_y(x - d_bolt / 2 + lh1 - lh2 + lh3 - lh4 + lh5 + tx1 + tx2, y + tw_bolt + tn_bolt + lv1 + lv2 + lv3 + lv4 + lv5 + lv6 + lv7 + lv8 - ty1, xc, yc)
        vDXF.AddLine(drw)

        drw.Clear()
        drw.color = 1
        ' Right strokes: each starts on a right-outline vertex at x + d_bolt/2 and ends sx inward
        ' at height sy. This first one climbs from 0.2 to 0.5 for M12.
        drw.point.X = -Me.Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + rv1, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + rv1, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy1, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy1, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Starts at the bottom of vertical segment rv4, where −rh1 + rh2 brings x back to x +
        ' d_bolt/2; for M12 it climbs from 2.0 to 2.3.
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy2, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy2, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Starts at the top of rv4; for M12 it climbs from 2.5 to 2.8.
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy3, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy3, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Starts at the bottom of vertical segment rv7; for M12 it climbs from 4.3 to 4.5.
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy4, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy4, xc, yc)
        vDXF.AddLine(drw)
        drw.Clear()
        drw.color = 1
        ' Starts at the top of rv7 and is the method's last entity; for M12 it climbs from 4.8 to
        ' 5.0.
        drw.point.X = -Me.Transform_x(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7, xc, yc)
        drw.point.Y = Me.Transform_y(x + d_bolt / 2 - rh1 + rh2 - rh3 + rh4, y + tw_bolt + tn_bolt + rv1 + rv2 + rv3 + rv4 + rv5 + rv6 + rv7, xc, yc)
        drw.point1.X = -Me.Transform_x(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy5, xc, yc)
        drw.point1.Y = Me.Transform_y(x + d_bolt / 2 - sx, y + tw_bolt + tn_bolt + sy5, xc, yc)
        vDXF.AddLine(drw)

    End Sub


End Class
