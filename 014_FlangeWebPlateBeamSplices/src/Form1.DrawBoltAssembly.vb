' Builds a two-dimensional outline of a bolt assembly as entities in a DXF export: two flat
' rectangles, two hexagon-style blocks drawn from arcs and lines, a stepped end profile with
' crossing lines above the upper block, and two shaft edges joining the two ends. Bolt_Type picks
' a hard-coded table of step lengths and arc radii. The caller passes the main sizes (dw_bolt,
' dn_bolt, d_bolt, tw_bolt, tn_bolt, th_bolt) and two anchor points: x, y for the upper group and
' x1, y1 for the lower group. Every point goes through Transform_x and Transform_y with xc, yc
' before it reaches vDXF. One DXFData object is reused for every entity, so each entity resets it,
' sets colour 1, fills its fields and is added before the next one starts.
Imports System
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Math
Imports Tao.Platform.Windows
Imports Tao.OpenGl
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the whole assembly into vDXF through AddRectangle, AddArc and AddLine calls and
    ''' returns nothing. The local y axis grows upward from y: rectangle from y to y + tw_bolt,
    ''' upper hex block from y + tw_bolt to y + tw_bolt + tn_bolt, then the end profile above that.
    ''' Around x1, y1 the lower rectangle runs from y1 down to y1 - tw_bolt, and the lower hex block
    ''' runs from there down a further th_bolt. The shaft edges run from y to y1. Entity order
    ''' follows the code order exactly, because each entity is added the moment its fields are
    ''' filled.
    ''' </summary>
    Private Sub Bolt3(ByRef vDXF As DXF.DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, ByVal tw_bolt As Double, ByVal tn_bolt As Double, ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal xc As Double, ByVal yc As Double, ByVal Bolt_Type As String)

        ' The only entity record. It is refilled for every rectangle, arc and line below, and
        ' Clear is called first each time so fields from the previous entity are not carried over.
        Dim dat As New DXF.DXFData

        ' Radii for the hex-block arcs. Ac_head is used for the two side arcs, Ac_head1 for the
        ' wide centre arc, and Ac_head2 for the right-hand side arcs. Every branch below sets
        ' Ac_head2 equal to Ac_head.
        Dim Ac_head As Double, Ac_head1 As Double, Ac_head2 As Double
        ' Step lengths for the left edge of the end profile. Each Aa/Ab value is added to, or
        ' subtracted from, the running x or y of the previous vertex. A vertex's coordinates are
        ' therefore sums of every earlier step, not stand-alone offsets.
        Dim Aa1 As Double, Aa2 As Double, Aa3 As Double, Aa4 As Double, Aa5 As Double, Aa6 As Double, Aa7 As Double, Aa8 As Double, Aa9 As Double
        Dim Ab1 As Double, Ab2 As Double, Ab3 As Double, Ab4 As Double, Ab5 As Double, Ab6 As Double, Ab7 As Double, Ab8 As Double
        ' Step lengths for the right edge of the end profile, which starts at Ab8 above the top
        ' face. Each vertex again adds to the previous one: Ac, then As, then Ae, then Ad, and
        ' finally Af1/Af2.
        Dim Ac1 As Double, Ac2 As Double, As1 As Double, As2 As Double, As3 As Double, As4 As Double, As5 As Double
        Dim Ae1 As Double, Ae2 As Double, Ae3 As Double, Ad1 As Double, Ad2 As Double
        ' Af3 to Af7 and Ag1 to Ag8 size the crossing lines that join vertices of the two profile
        ' edges, or join them to the top face. Ag5 and Ag6 are horizontal distances measured along
        ' the top face from x - d_bolt / 2.
        Dim Af1 As Double, Af2 As Double, Af3 As Double, Af4 As Double, Af5 As Double, Af6 As Double, Af7 As Double
        Dim Ag1 As Double, Ag2 As Double, Ag3 As Double, Ag4 As Double, Ag5 As Double, Ag6 As Double, Ag7 As Double, Ag8 As Double
        ' Heights measured directly above the top face (y + tw_bolt + tn_bolt), not added to a
        ' running sum. They set where four of the right-hand crossing lines end, at x + d_bolt / 2
        ' - Ag7.
        Dim bb2 As Double, cc2 As Double, dd2 As Double, ee2 As Double

        ' Upper rectangle. Its corners are (x - dw_bolt/2, y + tw_bolt) and (x + dw_bolt/2, y), so
        ' it is dw_bolt wide, tw_bolt tall and centred on x. Its top edge also serves as the lower
        ' face of the upper hex block, which gets no line of its own.
        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        dat.point.Y = Transform_y(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        dat.point1.X = Transform_x(x + dw_bolt / 2, y, xc, yc)
        dat.point1.Y = Transform_y(x + dw_bolt / 2, y, xc, yc)
        vDXF.AddRectangle(dat)

        ' Chooses the size table by whole-string comparison against eight names. A value that
        ' matches none of them leaves every local at its Double default of 0. The drawing still
        ' runs: the arcs get radius 0 and every profile step is zero length.
        If Bolt_Type = "M12" Then
            ' Worked example for M12 on the left profile, with heights above the top face. The
            ' running sums are Aa1 0.4, then 1.1, 2.2, 2.7, 3.4, 4.5, 5.0, 5.7, and finally 6.9
            ' after Ab6. The x offsets from x - d_bolt/2 go 0, 0.9, 0, 0.9, 0, 0.9, and end at
            ' 1.6.
            Ac_head = 3.8
            Ac_head1 = 13.8
            Ac_head2 = Ac_head
            Aa1 = 0.4
            Aa2 = 0.9
            Aa3 = 0.7
            Aa4 = 0.9
            Aa5 = 1.1
            Aa6 = 0.5
            Aa7 = 0.9
            Aa8 = 0.7
            Aa9 = 0.9

            Ab1 = 1.1
            Ab2 = 0.5
            Ab3 = 0.9
            Ab4 = 0.7
            Ab5 = 0.7
            Ab6 = 1.2
            Ab7 = 8.7
            Ab8 = 0.2

            ' M12 right profile heights are 0.2, 1.3, 2.0, 2.5, 3.6, 4.3, 4.8, 5.9 and 6.9. The x
            ' offsets from x + d_bolt/2 go 0, -0.9, 0, -0.9, 0, -1.0, and end at -1.6. Both edges
            ' therefore end 1.6 inward at height 6.9, so the closing line is level for this size.
            Ac1 = 0.9
            Ac2 = 1.1

            As1 = 0.9
            As2 = 0.7
            As3 = 0.5
            As4 = 0.9
            As5 = 1.1

            Ae1 = 0.9
            Ae2 = 0.7
            Ae3 = 0.5
            Ad1 = 1
            Ad2 = 1.1

            ' In this table Af6 equals Ag2 and Af7 equals Ag3, so the two groups of long crossing
            ' lines share the same run and drop. The same pairing holds in every branch.
            Af1 = 0.6
            Af2 = 1
            Af3 = 4.2
            Af4 = 2.6
            Af5 = 0.5
            Af6 = 7.7
            Af7 = 1.6
            Ag1 = 0.5
            Ag2 = 7.7
            Ag3 = 1.6
            Ag4 = 0.5
            Ag5 = 1.9
            Ag6 = 4.2
            Ag7 = 1.8
            Ag8 = 0.5

            ' For M12 these place the right-hand crossing-line ends at 2.3, 2.8, 4.5 and 5.0 above
            ' the top face. Each is 0.2 to 0.3 above the matching profile vertex at 2.0, 2.5, 4.3
            ' and 4.8, so those lines rise slightly as they run inward by Ag7.
            bb2 = 2.3
            cc2 = 2.8
            dd2 = 4.5
            ee2 = 5

        ElseIf Bolt_Type = "M16" Then
            ' The M16 branch keeps the same pattern with larger steps. Its left edge ends 2.2
            ' inward at height 9.1, and its right edge ends 2.1 inward at height 9.0. The closing
            ' line for this size is therefore slightly sloped, not level.
            Ac_head = 5.1
            Ac_head1 = 18.3
            Ac_head2 = Ac_head
            Aa1 = 0.5
            Aa2 = 1.3
            Aa3 = 1
            Aa4 = 1.3
            Aa5 = 1.4
            Aa6 = 0.6
            Aa7 = 1.3
            Aa8 = 1
            Aa9 = 1.3

            Ab1 = 1.4
            Ab2 = 0.6
            Ab3 = 1.3
            Ab4 = 1
            Ab5 = 0.9
            Ab6 = 1.6
            Ab7 = 11.7
            Ab8 = 0.2

            Ac1 = 1.3
            Ac2 = 1.4

            As1 = 1.3
            As2 = 1
            As3 = 0.6
            As4 = 1.3
            As5 = 1.4

            Ae1 = 1.3
            Ae2 = 1
            Ae3 = 0.6
            Ad1 = 1.3
            Ad2 = 1.5

            Af1 = 0.8
            Af2 = 1.3
            Af3 = 5.6
            Af4 = 3.4
            Af5 = 0.6
            Af6 = 10.3
            Af7 = 2.1
            Ag1 = 0.6
            Ag2 = 10.3
            Ag3 = 2.1
            Ag4 = 0.6
            Ag5 = 2.6
            Ag6 = 5.6
            Ag7 = 2.3
            Ag8 = 0.6

            bb2 = 3
            cc2 = 3.7
            dd2 = 6.1
            ee2 = 6.7

        ElseIf Bolt_Type = "M20" Then
            Ac_head = 6.4
            Ac_head1 = 23.2
            Ac_head2 = Ac_head
            Aa1 = 0.6
            Aa2 = 1.6
            Aa3 = 1.2
            Aa4 = 1.6
            Aa5 = 1.8
            Aa6 = 0.8
            Aa7 = 1.6
            Aa8 = 1.2
            Aa9 = 1.6

            Ab1 = 1.8
            Ab2 = 0.8
            Ab3 = 1.6
            Ab4 = 1.2
            Ab5 = 1.1
            Ab6 = 2
            Ab7 = 14.6
            Ab8 = 0.3

            Ac1 = 1.6
            Ac2 = 1.8

            As1 = 1.6
            As2 = 1.2
            As3 = 0.8
            As4 = 1.6
            As5 = 1.8

            Ae1 = 1.6
            Ae2 = 1.2
            Ae3 = 0.8
            Ad1 = 1.7
            Ad2 = 1.9

            Af1 = 1
            Af2 = 1.7
            Af3 = 7
            Af4 = 4.3
            Af5 = 0.8
            Af6 = 12.8
            Af7 = 2.6
            Ag1 = 0.8
            Ag2 = 12.8
            Ag3 = 2.6
            Ag4 = 0.8
            Ag5 = 3.2
            Ag6 = 7
            Ag7 = 2.9
            Ag8 = 0.8

            bb2 = 3.8
            cc2 = 4.6
            dd2 = 7.6
            ee2 = 8.4

        ElseIf Bolt_Type = "M22" Then
            ' M22 and the following M24 share Ac_head 8.8 and differ only slightly in Ac_head1, so
            ' their hex side arcs have the same radius.
            Ac_head = 8.8
            Ac_head1 = 32.2
            Ac_head2 = Ac_head
            Aa1 = 0.7
            Aa2 = 1.7
            Aa3 = 1.3
            Aa4 = 1.7
            Aa5 = 2
            Aa6 = 0.9
            Aa7 = 1.7
            Aa8 = 1.3
            Aa9 = 1.7

            Ab1 = 2
            Ab2 = 0.9
            Ab3 = 1.7
            Ab4 = 1.3
            Ab5 = 1.2
            Ab6 = 2.2
            Ab7 = 16.1
            Ab8 = 0.3

            Ac1 = 1.7
            Ac2 = 2

            As1 = 1.7
            As2 = 1.3
            As3 = 0.9
            As4 = 1.7
            As5 = 2

            Ae1 = 1.7
            Ae2 = 1.3
            Ae3 = 0.9
            Ad1 = 1.8
            Ad2 = 2.1

            Af1 = 1.1
            Af2 = 1.9
            Af3 = 7.7
            Af4 = 4.7
            Af5 = 0.9
            Af6 = 14.1
            Af7 = 2.8
            Ag1 = 0.9
            Ag2 = 14.1
            Ag3 = 2.8
            Ag4 = 0.9
            Ag5 = 3.6
            Ag6 = 7.7
            Ag7 = 3.2
            Ag8 = 0.9

            bb2 = 4.2
            cc2 = 5.1
            dd2 = 8.3
            ee2 = 9.2

        ElseIf Bolt_Type = "M24" Then
            Ac_head = 8.8
            Ac_head1 = 32.1
            Ac_head2 = Ac_head
            Aa1 = 0.7
            Aa2 = 1.9
            Aa3 = 1.4
            Aa4 = 1.9
            Aa5 = 2.1
            Aa6 = 1
            Aa7 = 1.9
            Aa8 = 1.4
            Aa9 = 1.9

            Ab1 = 2.1
            Ab2 = 1
            Ab3 = 1.9
            Ab4 = 1.4
            Ab5 = 1.4
            Ab6 = 2.4
            Ab7 = 17.5
            Ab8 = 0.3

            Ac1 = 1.9
            Ac2 = 2.1

            As1 = 1.9
            As2 = 1.4
            As3 = 1
            As4 = 1.9
            As5 = 2.1

            Ae1 = 1.9
            Ae2 = 1.4
            Ae3 = 1
            Ad1 = 2
            Ad2 = 2.3

            Af1 = 1.2
            Af2 = 2
            Af3 = 8.3
            Af4 = 3.9
            Af5 = 1
            Af6 = 14.1
            Af7 = 3.1
            Ag1 = 1
            Ag2 = 14.1
            Ag3 = 3.1
            Ag4 = 1
            Ag5 = 3.9
            Ag6 = 8.3
            Ag7 = 3.5
            Ag8 = 1

            bb2 = 4.5
            cc2 = 5.5
            dd2 = 9.1
            ee2 = 10

        ElseIf Bolt_Type = "M27" Then
            Ac_head = 10
            Ac_head1 = 36.6
            Ac_head2 = Ac_head
            Aa1 = 0.8
            Aa2 = 2.1
            Aa3 = 1.6
            Aa4 = 2.1
            Aa5 = 2.4
            Aa6 = 1.1
            Aa7 = 2.1
            Aa8 = 1.6
            Aa9 = 2.1

            Ab1 = 2.4
            Ab2 = 1.1
            Ab3 = 2.1
            Ab4 = 1.6
            Ab5 = 1.5
            Ab6 = 2.7
            Ab7 = 19.7
            Ab8 = 0.4

            Ac1 = 2.1
            Ac2 = 2.4

            As1 = 2.1
            As2 = 1.6
            As3 = 1.1
            As4 = 2.1
            As5 = 2.4

            Ae1 = 2.1
            Ae2 = 1.6
            Ae3 = 1.1
            Ad1 = 2.2
            Ad2 = 2.5

            Af1 = 1.4
            Af2 = 2.3
            Af3 = 9.4
            Af4 = 5.8
            Af5 = 1.1
            Af6 = 17.3
            Af7 = 3.5
            Ag1 = 1.1
            Ag2 = 17.3
            Ag3 = 3.5
            Ag4 = 1.1
            Ag5 = 4.4
            Ag6 = 9.4
            Ag7 = 3.9
            Ag8 = 1.1

            bb2 = 5.1
            cc2 = 6.2
            dd2 = 10.2
            ee2 = 11.3

        ElseIf Bolt_Type = "M30" Then
            Ac_head = 10.8
            Ac_head1 = 39.8
            Ac_head2 = Ac_head
            Aa1 = 0.9
            Aa2 = 2.4
            Aa3 = 1.8
            Aa4 = 2.4
            Aa5 = 2.7
            Aa6 = 1.2
            Aa7 = 2.4
            Aa8 = 1.8
            Aa9 = 2.4

            Ab1 = 2.7
            Ab2 = 1.2
            Ab3 = 2.4
            Ab4 = 1.8
            Ab5 = 1.7
            Ab6 = 3.1
            Ab7 = 21.9
            Ab8 = 0.4

            Ac1 = 2.4
            Ac2 = 2.7

            As1 = 2.4
            As2 = 1.8
            As3 = 1.2
            As4 = 2.4
            As5 = 2.7

            Ae1 = 2.4
            Ae2 = 1.8
            Ae3 = 1.2
            Ad1 = 2.5
            Ad2 = 2.8

            Af1 = 1.6
            Af2 = 2.5
            Af3 = 10.4
            Af4 = 6.4
            Af5 = 1.2
            Af6 = 19.2
            Af7 = 3.9
            Ag1 = 1.2
            Ag2 = 19.2
            Ag3 = 3.9
            Ag4 = 1.2
            Ag5 = 4.8
            Ag6 = 10.4
            Ag7 = 4.4
            Ag8 = 1.2

            bb2 = 5.7
            cc2 = 6.9
            dd2 = 11.4
            ee2 = 12.6

        ElseIf Bolt_Type = "M36" Then
            ' This branch sets the same profile and crossing-line values as the M30 branch. Only
            ' Ac_head and Ac_head1 differ, so the end profile of an M36 draws the same as an M30
            ' while its hex arcs are larger.
            Ac_head = 14.2
            Ac_head1 = 52.9
            Ac_head2 = Ac_head
            Aa1 = 0.9
            Aa2 = 2.4
            Aa3 = 1.8
            Aa4 = 2.4
            Aa5 = 2.7
            Aa6 = 1.2
            Aa7 = 2.4
            Aa8 = 1.8
            Aa9 = 2.4

            Ab1 = 2.7
            Ab2 = 1.2
            Ab3 = 2.4
            Ab4 = 1.8
            Ab5 = 1.7
            Ab6 = 3.1
            Ab7 = 21.9
            Ab8 = 0.4

            Ac1 = 2.4
            Ac2 = 2.7

            As1 = 2.4
            As2 = 1.8
            As3 = 1.2
            As4 = 2.4
            As5 = 2.7

            Ae1 = 2.4
            Ae2 = 1.8
            Ae3 = 1.2
            Ad1 = 2.5
            Ad2 = 2.8

            Af1 = 1.6
            Af2 = 2.5
            Af3 = 10.4
            Af4 = 6.4
            Af5 = 1.2
            Af6 = 19.2
            Af7 = 3.9
            Ag1 = 1.2
            Ag2 = 19.2
            Ag3 = 3.9
            Ag4 = 1.2
            Ag5 = 4.8
            Ag6 = 10.4
            Ag7 = 4.4
            Ag8 = 1.2

            bb2 = 5.7
            cc2 = 6.9
            dd2 = 11.4
            ee2 = 12.6

        End If

        'For the nut
        dat.Clear()
        ' Left arc at the far (top) face of the upper block. The centre's x offset is
        ' dn_bolt/(2√3) + dn_bolt/(4√3) = dn_bolt·√3/4. For dn_bolt = 30 that is 8.660 + 4.330 =
        ' 12.990 left of x. The centre sits Ac_head below the top face.
        dat.color = 1
        dat.point.X = Transform_x(x - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt - Ac_head, xc, yc)
        dat.point.Y = Transform_y(x - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt - Ac_head, xc, yc)
        dat.radius = Ac_head
        ' The sweep of 137 to 223 degrees is 86 degrees, symmetric about 180, so the arc bulges
        ' toward −x. Its ends lie about 0.68·Ac_head above and below the centre height.
        dat.startAngle = 137
        dat.endAngle = 223
        vDXF.AddArc(dat)

        'For the nut2
        dat.Clear()
        dat.color = 1
        ' The wide centre arc is centred on x with radius Ac_head1, its centre Ac_head1 below the
        ' top face. Its sweep of 158 to 202 degrees is 44 degrees, symmetric about 180.
        dat.point.X = Transform_x(x, y + tw_bolt + tn_bolt - Ac_head1, xc, yc)
        dat.point.Y = Transform_y(x, y + tw_bolt + tn_bolt - Ac_head1, xc, yc)
        dat.startAngle = 158
        dat.endAngle = 202
        dat.radius = Ac_head1
        vDXF.AddArc(dat)

        'For the nut3
        dat.Clear()
        dat.color = 1
        ' Mirror of the left arc at +dn_bolt·√3/4. It uses Ac_head2, which every size branch sets
        ' equal to Ac_head, so the two side arcs match.
        dat.point.X = Transform_x(x + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt - Ac_head2, xc, yc)
        dat.point.Y = Transform_y(x + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt - Ac_head2, xc, yc)
        dat.startAngle = 137
        dat.endAngle = 223
        dat.radius = Ac_head2
        vDXF.AddArc(dat)

        'For the nut others
        dat.Clear()
        dat.color = 1
        ' Arcs at the near face of the upper block. Their centres sit Ac_head (or Ac_head1) above
        ' y + tw_bolt, mirroring the three top arcs across the block.
        dat.point.X = Transform_x(x - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + Ac_head, xc, yc)
        dat.point.Y = Transform_y(x - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + Ac_head, xc, yc)
        ' An end angle of 403 is 43 past a full turn, so this sweep runs from 317 through 0 and is
        ' again 86 degrees. Being symmetric about 0, it bulges toward +x, the opposite way from
        ' the top arcs.
        dat.startAngle = 317
        dat.endAngle = 403
        dat.radius = Ac_head
        vDXF.AddArc(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x, y + tw_bolt + Ac_head1, xc, yc)
        dat.point.Y = Transform_y(x, y + tw_bolt + Ac_head1, xc, yc)
        ' The 338 to 382 sweep is the 44-degree centre arc, crossing 0 degrees in the same way.
        dat.startAngle = 338
        dat.endAngle = 382
        dat.radius = Ac_head1
        vDXF.AddArc(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + Ac_head2, xc, yc)
        dat.point.Y = Transform_y(x + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + Ac_head2, xc, yc)
        dat.startAngle = 317
        dat.endAngle = 403
        dat.radius = Ac_head2
        vDXF.AddArc(dat)

        dat.Clear()
        dat.color = 1
        ' Top face line of the upper block. It spans exactly between the two side-arc centre x
        ' positions, x ± dn_bolt·√3/4, so for dn_bolt = 30 it is about 25.98 long.
        dat.point.X = Transform_x(x - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        dat.point.Y = Transform_y(x - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        dat.point1.X = Transform_x(x + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        dat.point1.Y = Transform_y(x + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Outer left vertical edge at x - dn_bolt/√3 (17.32 left of x for dn_bolt = 30). Each end
        ' is pulled in from the faces by Ac_head minus the term Ac_head·Sin(a)/(√2·√(1 − Cos(a))).
        ' For a in (0, 2π) that term reduces to Ac_head·cos(a/2), so the pull-in is the same
        ' fraction of Ac_head for every size.
        dat.point.X = Transform_x(x - dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point.Y = Transform_y(x - dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.X = Transform_x(x - dn_bolt / Sqrt(3), y + tw_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.Y = Transform_y(x - dn_bolt / Sqrt(3), y + tw_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Inner left vertical edge at x - dn_bolt/(2√3), which is 8.66 left of x for dn_bolt = 30.
        ' It has the same trimmed ends as the outer edge, so all four verticals share one length.
        dat.point.X = Transform_x(x - dn_bolt / (2 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point.Y = Transform_y(x - dn_bolt / (2 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.X = Transform_x(x - dn_bolt / (2 * System.Math.Sqrt(3)), y + tw_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.Y = Transform_y(x - dn_bolt / (2 * System.Math.Sqrt(3)), y + tw_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Inner right vertical edge, the mirror of the inner left edge about x.
        dat.point.X = Transform_x(x + dn_bolt / (2 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point.Y = Transform_y(x + dn_bolt / (2 * System.Math.Sqrt(3)), y + tw_bolt + tn_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.X = Transform_x(x + dn_bolt / (2 * System.Math.Sqrt(3)), y + tw_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.Y = Transform_y(x + dn_bolt / (2 * System.Math.Sqrt(3)), y + tw_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Outer right vertical edge at x + dn_bolt/√3. The four verticals, x ± dn_bolt/√3 and x ±
        ' dn_bolt/(2√3), are evenly spaced at dn_bolt/(2√3).
        dat.point.X = Transform_x(x + dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point.Y = Transform_y(x + dn_bolt / Sqrt(3), y + tw_bolt + tn_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.X = Transform_x(x + dn_bolt / Sqrt(3), y + tw_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.Y = Transform_y(x + dn_bolt / Sqrt(3), y + tw_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dat)

        'For the bolt
        dat.Clear()
        dat.color = 1
        ' Left edge of the end profile begins at the shaft's left line on the top face, x -
        ' d_bolt/2, at height y + tw_bolt + tn_bolt. Each following segment starts where the
        ' previous one ended, so the expressions repeat the running sums. Any change to one step
        ' must be copied into every later coordinate that includes it.
        dat.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + Aa1, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + Aa1, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' The step goes inward by Aa2 and up by Aa3. Next the outline returns outward by Aa4. In
        ' all eight tables Aa4 equals Aa2, so it returns to the shaft line.
        dat.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + Aa1, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + Aa1, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2, y + tw_bolt + tn_bolt + Aa1 + Aa3, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2, y + tw_bolt + tn_bolt + Aa1 + Aa3, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2, y + tw_bolt + tn_bolt + Aa1 + Aa3, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2, y + tw_bolt + tn_bolt + Aa1 + Aa3, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5, xc, yc)
        ' Vertical rise of Aa6 on the shaft line before the next inward step.
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6, xc, yc)
        ' Inward by Aa7 and up by Aa8, then back out by Aa9. As before, the tables keep Aa9 equal
        ' to Aa7.
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1, xc, yc)
        ' Vertical rise of Ab2 on the shaft line.
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2, xc, yc)
        ' The last two left segments step inward without returning, first by Ab3 and then by Ab5.
        ' The final vertex is the left end of the closing line drawn further down.
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Ab5, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4 + Ab6, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Ab5, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4 + Ab6, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Right edge of the end profile begins at x + d_bolt/2 and first rises only Ab8, a smaller
        ' first step than the left edge's Aa1.
        dat.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + Ab8, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + Ab8, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + Ab8, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + Ab8, xc, yc)
        ' Inward by Ac1 and up by Ac2, then back out by As1. The tables keep As1 equal to Ac1, so
        ' the outline returns to x + d_bolt/2.
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1, y + tw_bolt + tn_bolt + Ab8 + Ac2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1, y + tw_bolt + tn_bolt + Ab8 + Ac2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1, y + tw_bolt + tn_bolt + Ab8 + Ac2, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1, y + tw_bolt + tn_bolt + Ab8 + Ac2, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2, xc, yc)
        ' Vertical rise of As3 on the shaft line.
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3, xc, yc)
        ' Inward by As4 and up by As5, then out by Ae1. In every table Ae1 equals As4.
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2, xc, yc)
        ' Vertical rise of Ae3 before the last two inward steps, Ad1/Ad2 and then Af1/Af2, which
        ' reach the right end of the closing line.
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1 - Ad1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3 + Ad2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1 - Ad1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3 + Ad2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1 - Ad1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3 + Ad2, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1 - Ad1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3 + Ad2, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1 - Ad1 - Af1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3 + Ad2 + Af2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1 - Ad1 - Af1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3 + Ad2 + Af2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Closing line across the top of the end profile, from the last left vertex to the last
        ' right vertex. For M12 both ends are at height 6.9, so it is level. For M16 they differ
        ' by 0.1.
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Ab5, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4 + Ab6, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Ab5, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4 + Ab6, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1 - Ad1 - Af1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3 + Ad2 + Af2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1 - Ad1 - Af1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3 + Ad2 + Af2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' First crossing line, from the left edge's first vertex down to the top face at Ag5
        ' inward. For M12 it runs from (0, 0.4) to (1.9, 0), measured from x - d_bolt/2 and the
        ' top face.
        dat.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + Aa1, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + Aa1, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Ag5, y + tw_bolt + tn_bolt, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Ag5, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' From the second left vertex down to the top face at Ag5 + Ag6 inward. For M12 that is
        ' from (0.9, 1.1) to (6.1, 0).
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2, y + tw_bolt + tn_bolt + Aa1 + Aa3, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2, y + tw_bolt + tn_bolt + Aa1 + Aa3, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Ag5 + Ag6, y + tw_bolt + tn_bolt, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Ag5 + Ag6, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Long line from the left vertex at height Aa1+Aa3+Aa5+Aa6, running Ag2 inward and
        ' dropping Ag3. For M12 it goes from (0, 2.7) to (7.7, 1.1).
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Ag2, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 - Ag3, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Ag2, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 - Ag3, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Starts Aa6 lower than the previous line and ends Ag4 lower at the same x. For M12 it
        ' goes from (0, 2.2) to (7.7, 0.6), so the two lines are parallel.
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Ag2, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 - Ag3 - Ag4, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Ag2, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 - Ag3 - Ag4, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Joins a left-edge vertex to the first inner vertex of the right edge. For M12 it goes
        ' from 0.9 inward at height 3.4 to 0.9 inward from the right at height 1.3.
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1, y + tw_bolt + tn_bolt + Ab8 + Ac2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1, y + tw_bolt + tn_bolt + Ab8 + Ac2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Same shape as the Ag2/Ag3 pair above but one section higher, using Af6 and Af7. For M12
        ' it runs from (0, 5.0) to (7.7, 3.4).
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Af6, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 - Af7, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Af6, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 - Af7, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Parallel partner of the line above, starting Ab2 lower and ending Ag1 lower. For M12 it
        ' runs from (0, 4.5) to (7.7, 2.9).
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Af6, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 - Af7 - Ag1, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Af6, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 - Af7 - Ag1, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Joins the left vertex at Ab3 inward to the right-edge vertex after As4/As5. For M12 it
        ' goes from height 5.7 on the left to height 3.6 on the right.
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Short level segment at the height of the Ab4 vertex, starting Af3 further inward and Af4
        ' long. For M12 it runs from 5.1 to 7.7 inward at height 5.7.
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Af3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Af3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Af3 + Af4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Af3 + Af4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Shares its start point with the level segment above and ends Af5 lower at the same far
        ' x, forming a narrow wedge. For M12 the wedge drops from 5.7 to 5.2.
        dat.point.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Af3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Af3, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Af3 + Af4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4 - Af5, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2 + Aa2 - Aa4 + Aa7 - Aa9 + Ab3 + Af3 + Af4, y + tw_bolt + tn_bolt + Aa1 + Aa3 + Aa5 + Aa6 + Aa8 + Ab1 + Ab2 + Ab4 - Af5, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Right-hand crossing lines all end at x + d_bolt/2 - Ag7. This first one goes from the
        ' Ab8 vertex to the absolute height Ag8. For M12 it runs from (0, 0.2) to (-1.8, 0.5).
        dat.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + Ab8, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + Ab8, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + Ag8, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + Ag8, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' From the right-edge vertex after As2 to height bb2. For M12 it runs from height 2.0 to
        ' 2.3.
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + bb2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + bb2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' From the vertex after As3 to height cc2. For M12 it runs from 2.5 to 2.8.
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + cc2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + cc2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' From the vertex after Ae2 to height dd2. For M12 it runs from 4.3 to 4.5.
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + dd2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + dd2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' From the vertex after Ae3 to height ee2. For M12 it runs from 4.8 to 5.0. This is the
        ' last entity of the upper group.
        dat.point.X = Transform_x(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2 - Ac1 + As1 - As4 + Ae1, y + tw_bolt + tn_bolt + Ab8 + Ac2 + As2 + As3 + As5 + Ae2 + Ae3, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + ee2, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2 - Ag7, y + tw_bolt + tn_bolt + ee2, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Lower rectangle, centred on x1. It hangs below y1, from y1 down to y1 - tw_bolt, which
        ' is the mirror of the upper rectangle's placement above y.
        dat.point.X = Transform_x(x1 - dw_bolt / 2, y1, xc, yc)
        dat.point.Y = Transform_y(x1 - dw_bolt / 2, y1, xc, yc)
        dat.point1.X = Transform_x(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        dat.point1.Y = Transform_y(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        vDXF.AddRectangle(dat)

        ' Sets the three arc radii again with the same values per size as the first table, so the
        ' lower block matches the upper one. A new size or a changed radius must be entered in
        ' both tables. A non-matching Bolt_Type again leaves them at 0.
        If Bolt_Type = "M12" Then
            Ac_head = 3.8
            Ac_head1 = 13.8
            Ac_head2 = Ac_head
        ElseIf Bolt_Type = "M16" Then
            Ac_head = 5.1
            Ac_head1 = 18.3
            Ac_head2 = Ac_head
        ElseIf Bolt_Type = "M20" Then
            Ac_head = 6.4
            Ac_head1 = 23.2
            Ac_head2 = Ac_head
        ElseIf Bolt_Type = "M22" Then
            Ac_head = 8.8
            Ac_head1 = 32.2
            Ac_head2 = Ac_head
        ElseIf Bolt_Type = "M24" Then
            Ac_head = 8.8
            Ac_head1 = 32.1
            Ac_head2 = Ac_head
        ElseIf Bolt_Type = "M27" Then
            Ac_head = 10
            Ac_head1 = 36.6
            Ac_head2 = Ac_head
        ElseIf Bolt_Type = "M30" Then
            Ac_head = 10.8
            Ac_head1 = 39.8
            Ac_head2 = Ac_head
        ElseIf Bolt_Type = "M36" Then
            Ac_head = 14.2
            Ac_head1 = 52.9
            Ac_head2 = Ac_head
        End If

        'For the nut
        dat.Clear()
        dat.color = 1
        ' The lower block is the upper block turned half a turn. Here the 137–223 arcs sit at the
        ' near face y1 - tw_bolt, with centres Ac_head below it. The 317–403 arcs sit at the far
        ' face y1 - tw_bolt - th_bolt.
        dat.point.X = Transform_x(x1 - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - Ac_head, xc, yc)
        dat.point.Y = Transform_y(x1 - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - Ac_head, xc, yc)
        dat.radius = Ac_head
        dat.startAngle = 137
        dat.endAngle = 223
        vDXF.AddArc(dat)

        'For the nut2
        dat.Clear()
        dat.color = 1
        ' The wide centre arc at the near face, centred on x1 and Ac_head1 below y1 - tw_bolt.
        dat.point.X = Transform_x(x1, y1 - tw_bolt - Ac_head1, xc, yc)
        dat.point.Y = Transform_y(x1, y1 - tw_bolt - Ac_head1, xc, yc)
        dat.startAngle = 158
        dat.endAngle = 202
        dat.radius = Ac_head1
        vDXF.AddArc(dat)

        'For the nut3
        dat.Clear()
        dat.color = 1
        ' Right side arc at the near face, at x1 + dn_bolt·√3/4 with radius Ac_head2.
        dat.point.X = Transform_x(x1 + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - Ac_head2, xc, yc)
        dat.point.Y = Transform_y(x1 + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - Ac_head2, xc, yc)
        dat.startAngle = 137
        dat.endAngle = 223
        dat.radius = Ac_head2
        vDXF.AddArc(dat)

        'For the nut others
        dat.Clear()
        dat.color = 1
        ' The block height here is th_bolt, not tn_bolt, so the far-face arcs are centred Ac_head
        ' above y1 - tw_bolt - th_bolt.
        dat.point.X = Transform_x(x1 - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt + Ac_head, xc, yc)
        dat.point.Y = Transform_y(x1 - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt + Ac_head, xc, yc)
        dat.startAngle = 317
        dat.endAngle = 403
        dat.radius = Ac_head
        vDXF.AddArc(dat)

        dat.Clear()
        dat.color = 1
        ' Wide centre arc at the far face, centred Ac_head1 above it.
        dat.point.X = Transform_x(x1, y1 - tw_bolt - th_bolt + Ac_head1, xc, yc)
        dat.point.Y = Transform_y(x1, y1 - tw_bolt - th_bolt + Ac_head1, xc, yc)
        dat.startAngle = 338
        dat.endAngle = 382
        dat.radius = Ac_head1
        vDXF.AddArc(dat)

        dat.Clear()
        dat.color = 1
        ' Right side arc at the far face, the mirror of the left one about x1.
        dat.point.X = Transform_x(x1 + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt + Ac_head2, xc, yc)
        dat.point.Y = Transform_y(x1 + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt + Ac_head2, xc, yc)
        dat.startAngle = 317
        dat.endAngle = 403
        dat.radius = Ac_head2
        vDXF.AddArc(dat)

        dat.Clear()
        dat.color = 1
        ' Far face line of the lower block at y1 - tw_bolt - th_bolt, spanning x1 ± dn_bolt·√3/4.
        ' The near face is the lower rectangle's bottom edge, so it gets no line.
        dat.point.X = Transform_x(x1 - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        dat.point.Y = Transform_y(x1 - dn_bolt / (2 * System.Math.Sqrt(3)) - dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        dat.point1.X = Transform_x(x1 + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        dat.point1.Y = Transform_y(x1 + dn_bolt / (2 * System.Math.Sqrt(3)) + dn_bolt / (4 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Outer left vertical of the lower block. It is drawn from the far-face end up to the
        ' near-face end, with the same Ac_head·cos(a/2) trim as the upper verticals.
        dat.point.X = Transform_x(x1 - dn_bolt / Sqrt(3), y1 - tw_bolt - th_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point.Y = Transform_y(x1 - dn_bolt / Sqrt(3), y1 - tw_bolt - th_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.X = Transform_x(x1 - dn_bolt / Sqrt(3), y1 - tw_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.Y = Transform_y(x1 - dn_bolt / Sqrt(3), y1 - tw_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Inner left vertical at x1 - dn_bolt/(2√3).
        dat.point.X = Transform_x(x1 - dn_bolt / (2 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point.Y = Transform_y(x1 - dn_bolt / (2 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.X = Transform_x(x1 - dn_bolt / (2 * System.Math.Sqrt(3)), y1 - tw_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.Y = Transform_y(x1 - dn_bolt / (2 * System.Math.Sqrt(3)), y1 - tw_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Inner right vertical at x1 + dn_bolt/(2√3).
        dat.point.X = Transform_x(x1 + dn_bolt / (2 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point.Y = Transform_y(x1 + dn_bolt / (2 * System.Math.Sqrt(3)), y1 - tw_bolt - th_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.X = Transform_x(x1 + dn_bolt / (2 * System.Math.Sqrt(3)), y1 - tw_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.Y = Transform_y(x1 + dn_bolt / (2 * System.Math.Sqrt(3)), y1 - tw_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Outer right vertical at x1 + dn_bolt/√3, the last edge of the lower block.
        dat.point.X = Transform_x(x1 + dn_bolt / Sqrt(3), y1 - tw_bolt - th_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point.Y = Transform_y(x1 + dn_bolt / Sqrt(3), y1 - tw_bolt - th_bolt + Ac_head - Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.X = Transform_x(x1 + dn_bolt / Sqrt(3), y1 - tw_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        dat.point1.Y = Transform_y(x1 + dn_bolt / Sqrt(3), y1 - tw_bolt - Ac_head + Ac_head * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))), xc, yc)
        vDXF.AddLine(dat)

        'For the bolt
        dat.Clear()
        dat.color = 1
        ' Left shaft edge, from y to y1 at x - d_bolt/2. Both ends use x, so the shaft is vertical
        ' whatever x1 is, and x1 only places the lower rectangle and block. The line runs through
        ' both rectangles and blocks, and no entity above trims it.
        dat.point.X = Transform_x(x - d_bolt / 2, y, xc, yc)
        dat.point.Y = Transform_y(x - d_bolt / 2, y, xc, yc)
        dat.point1.X = Transform_x(x - d_bolt / 2, y1, xc, yc)
        dat.point1.Y = Transform_y(x - d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(dat)

        dat.Clear()
        dat.color = 1
        ' Right shaft edge at x + d_bolt/2, also from y to y1. It is the last entity added to
        ' vDXF.
        dat.point.X = Transform_x(x + d_bolt / 2, y, xc, yc)
        dat.point.Y = Transform_y(x + d_bolt / 2, y, xc, yc)
        dat.point1.X = Transform_x(x + d_bolt / 2, y1, xc, yc)
        dat.point1.Y = Transform_y(x + d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(dat)

    End Sub
End Class
