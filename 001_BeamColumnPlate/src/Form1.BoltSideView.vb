Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Imports BeamColumnPlate.Base_Plate
Imports BeamColumnPlate.Anchorage
Imports BeamColumnPlate.Stiffeners
Imports BeamColumnPlate.Splices
Imports BeamColumnPlate.General
Imports BeamColumnPlate.Beams
Imports BeamColumnPlate.Columns
Imports BeamColumnPlate.End_Plate
Imports BeamColumnPlate.Clip_Angle
Imports BeamColumnPlate.Front_Plate
Imports System.Management
Imports LicenseValidator.validator
Imports DGVPrinterHelper
Imports OpenGL

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one bolt in side view into vDXF. A washer and hexagon nut are built upward from
    ''' (x, y), with the thread end standing on the nut. A washer and hexagon head are built
    ''' downward from (x1, y1), and two shank lines join y and y1. dw_bolt and tw_bolt size both
    ''' washers, and dn_bolt places the hexagon edges. tn_bolt and th_bolt are the nut and head
    ''' heights, and d_bolt is the shank width. Arc radii, arc angles and every thread offset
    ''' are fixed numbers picked by Connection.Data.Bolts.Type and are not derived from these
    ''' arguments. If the arguments and the type disagree, the arcs and edges no longer meet.
    ''' All output goes through AddRectangle, AddArc and AddLine; nothing is returned.
    ''' </summary>
    Private Sub Bolt2(ByRef vDXF As DXF.DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, ByVal tw_bolt As Double, ByVal tn_bolt As Double, ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double)
        ' The l values step the left outline of the thread end and the r values step the right
        ' one. Each Dx is a sideways step and each Dy or Rise an upward step. Every point is
        ' the running sum of the steps before it, measured from the nut top y + tw_bolt +
        ' tn_bolt, so changing one step moves every later point of that outline.
        Dim lRise, lDx1, lDy1, lDx2, lDy2, lRise2, lDx3, lDy3, lDx4, lDy4, lRise4, lDx5, lDy5, lDx6, lDy6 As Double
        ' The r set is declared in the same order as the l set. In every size block, though, its
        ' first Dy is the longer flank step where the left's is the shorter, so the right
        ' outline's inward points fall at other heights. For M12 they are 1.3, 3.6 and 5.9 above
        ' the nut top, against 1.1, 3.4 and 5.7 on the left.
        Dim rRise, rDx1, rDy1, rDx2, rDy2, rRise2, rDx3, rDy3, rDx4, rDy4, rRise4, rDx5, rDy5, rDx6, rDy6 As Double
        ' hatchX, hatchLen and hatchDrop place a two-line wedge inside the thread end. The
        ' crest values place pairs of slanted lines from the left outline, and rootDx1 and
        ' rootDx2 place two lines running down to the nut top. helixDx and helixY1 to helixY5
        ' place short strokes from the right outline. The helixY values are absolute heights
        ' above the nut top, not steps, so they do not follow a change to rRise or any rDy.
        Dim hatchX, hatchLen, hatchDrop, crestDx2, crestDy2, crestDrop2, crestDx1, crestDy1, crestDrop1 As Double
        ' Each size block assigns every one of these thread-end variables before any line reads
        ' them, and no line outside those blocks reads them. A bolt type that matches no block
        ' therefore leaves them at their default of zero, and nothing is drawn from them.
        Dim rootDx1, rootDx2, helixDx, helixY1, helixY2, helixY3, helixY4, helixY5 As Double
        ' boltType is read once, before the first If chain, and both chains test this one local.
        ' Within one call the nut side and the head side therefore take the same size branch, or
        ' both take none.
        Dim boltType As String
        ' One DXFData is refilled for every entity. Each entity starts with Clear and color 1,
        ' then sets the fields its Add call reads: point and point1 for lines and rectangles,
        ' and point, radius and both angles for arcs.
        Dim shape As New DXF.DXFData()
        shape.Clear()
        shape.color = 1
        ' Washer under the nut, with corners (x − dw_bolt/2, y + tw_bolt) and (x + dw_bolt/2,
        ' y). It rests on y, and its top face y + tw_bolt is the base for everything above.
        ' With dw_bolt = 24, tw_bolt = 3, x = 0 and y = 0 the corners are (−12, 3) and (12,
        ' 0). CSng narrows each coordinate to Single; near 100 000 a Single resolves about
        ' 0.008, which is still finer than the smallest 0.2 step used here.
        shape.point.X = CSng(x - dw_bolt / 2)
        shape.point.Y = CSng(y + tw_bolt)
        shape.point1.X = CSng(x + dw_bolt / 2)
        shape.point1.Y = CSng(y)
        vDXF.AddRectangle(shape)
        ' The size comes from the connection's bolt data, not from a parameter, while every
        ' coordinate comes from the parameters. Only the exact strings M12, M16, M20, M22,
        ' M24, M27, M30 and M36 draw a nut, thread end and head. Any other value skips both If
        ' chains and leaves only the two washers and the shank lines.
        boltType = Connection.Data.Bolts.Type
        ' leftArcR and rightArcR are the arcs on the two outer faces of the hexagon, and
        ' midArcR is the arc on the middle face. Each size block sets them before drawing, and
        ' the head chain sets them again to the same numbers.
        Dim leftArcR, midArcR, rightArcR As Double
        ' Every branch of this chain runs in the same order: set the three radii, draw six arcs,
        ' the nut top line and four edge lines, then set the thread-end steps and draw the thread
        ' end. The radii and steps must be assigned before the lines that read them. Apart from
        ' that, each entity is computed from scratch from the parameters and these locals, so no
        ' entity depends on another entity's values.
        If boltType = "M12" Then
            ' M12 uses radii 3.8 and 13.8 with arcs from 47° to 133° and from 68° to 112°.
            leftArcR = 3.8
            midArcR = 13.8
            ' The four edge lines compute both of their ends from leftArcR only. They meet the
            ' ends of the right-hand arcs only while rightArcR equals leftArcR.
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            ' Centre of the left outer face: dn_bolt/(2√3) + dn_bolt/(4√3) = 3·dn_bolt/(4√3).
            ' This is halfway between the edge lines at dn_bolt/(2√3) and dn_bolt/√3 drawn
            ' further down. With dn_bolt = 18 the edges are 5.20 and 10.39 from x and the
            ' centre is 7.79 from x.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            ' The centre sits one radius below the nut top, so the arc just touches y +
            ' tw_bolt + tn_bolt. Its ends sit 3.8 × (1 − sin 47°) ≈ 1.02 lower and 3.8 × cos
            ' 47° ≈ 2.59 to each side. The radius is fixed while the face width follows
            ' dn_bolt, so the arc ends reach the face edges for one dn_bolt only: 2.59 equals
            ' dn_bolt/(4√3) when dn_bolt is about 18.
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            ' Angles are in degrees and symmetric about 90°. The edge lines below use the
            ' sweep in radians (133 − 47 = 86°), so these two numbers and that radian constant
            ' have to change together.
            shape.startAngle = 47
            shape.endAngle = 133
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The middle arc is centred on x itself, and its radius and angles are fixed numbers.
            ' For M12 its drawn part therefore spans from about x − 5.17 to x + 5.17, whatever
            ' dn_bolt is.
            shape.point.X = CSng(x)
            ' Middle-face arc. It drops 13.8 × (1 − sin 68°) ≈ 1.00 at its ends, with a half
            ' chord of 13.8 × cos 68° ≈ 5.17. That is close to the outer arcs' 1.02 drop and
            ' to the half face width dn_bolt/(2√3) = 5.20 when dn_bolt = 18. The inner edge
            ' lines are drawn to the outer arcs' height, so they meet this arc within about
            ' 0.02.
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - midArcR)
            shape.startAngle = 68
            shape.endAngle = 112
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Right outer arc, the mirror of the left one about x. Its centre lies 3·dn_bolt/(4√3)
            ' to the right, which is 7.79 for dn_bolt = 18. It has the same radius and angles, so
            ' both outer arcs end at the same height.
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - rightArcR)
            shape.startAngle = 47
            shape.endAngle = 133
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            ' The lower arcs mirror the upper ones. Each centre sits one radius above the
            ' washer top, and the angles are the upper range plus 180°, so each arc's lowest
            ' point touches y + tw_bolt.
            shape.point.Y = CSng(y + tw_bolt + leftArcR)
            shape.startAngle = 227
            shape.endAngle = 313
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Lower middle arc, centred 13.8 above the washer top. Its ends at 248° and 292° rise
            ' about 1.00 above y + tw_bolt, matching the upper middle arc's drop below the nut
            ' top.
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + midArcR)
            shape.startAngle = 248
            shape.endAngle = 292
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Lower right arc, mirroring the lower left one about x. Together with the upper right
            ' arc it bounds the right outer face between the edge lines at x + dn_bolt/(2√3) and x
            ' + dn_bolt/√3.
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + rightArcR)
            shape.startAngle = 227
            shape.endAngle = 313
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The nut top line runs only between the centres of the two outer faces, where the
            ' outer arcs touch the top. Beyond those points the arcs form the outline down to
            ' the corners. No line is drawn along the nut base; only the washer's top edge
            ' lies there, and only across dw_bolt.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Four vertical edges at ±dn_bolt/√3 and ±dn_bolt/(2√3) from x. These are the
            ' side-view corners of a regular hexagon whose corners lie dn_bolt/√3 from its
            ' centre.
            shape.point.X = CSng(x - dn_bolt / Math.Sqrt(3))
            ' This term is leftArcR·cos(θ/2), since 1 − cos θ = 2·sin²(θ/2) and sin θ =
            ' 2·sin(θ/2)·cos(θ/2). θ = 1.5009831567151235 rad is 86°, the sweep from 47° to
            ' 133° of the arcs above. cos 43° equals sin 47°, so the edge starts exactly at
            ' the end height of the upper arcs. For M12 that is top − 3.8 + 3.8 × 0.731, or
            ' about top − 1.02.
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x - dn_bolt / Math.Sqrt(3))
            ' The same term taken from a centre one radius above the washer top gives the end
            ' height of the lower arcs, y + tw_bolt + 1.02 for M12. The edge runs upward only
            ' while tn_bolt is more than twice that drop, 2.04 for M12. Below that, its start
            ' lies above its end and the line crosses the arcs.
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left edge at x − dn_bolt/(2√3), where the left outer face meets the middle
            ' face. Its ends take the outer arcs' end height, not the middle arc's, so this one
            ' line serves both faces.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner right edge. As a worked case with dn_bolt = 18 and tn_bolt = 10, it stands
            ' 5.20 right of x and runs from y + tw_bolt + 8.98 down to y + tw_bolt + 1.02 for M12.
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer right edge at x + dn_bolt/√3, which is 10.39 from x when dn_bolt = 18. All
            ' four edges share the same two end heights, so the nut outline is symmetric about x.
            shape.point.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            ' Thread-end steps for M12. The left outline rises 0.4 + (0.7 + 1.1 + 0.5) × 2 +
            ' 0.7 + 1.2 = 6.9 and the right rises 0.2 + (1.1 + 0.7 + 0.5) × 2 + 1.1 + 1.0 =
            ' 6.9, so the end line that joins them is level. The 0.9 steps in and out cancel
            ' in pairs. That leaves the last left point 0.9 + 0.7 = 1.6 inside x − d_bolt/2
            ' and the last right point 1.0 + 0.6 = 1.6 inside x + d_bolt/2. The end face stays
            ' level and centred on x only while both sums and both insets stay equal. One
            ' tooth of the left outline takes 0.7 + 1.1 + 0.5 = 2.3 of height.
            lRise = 0.4
            lDx1 = 0.9
            lDy1 = 0.7
            lDx2 = 0.9
            lDy2 = 1.1
            lRise2 = 0.5
            lDx3 = 0.9
            lDy3 = 0.7
            lDx4 = 0.9
            lDy4 = 1.1
            lRise4 = 0.5
            lDx5 = 0.9
            lDy5 = 0.7
            lDx6 = 0.7
            lDy6 = 1.2
            ' The right outline opens with a shorter straight rise than the left, 0.2 against 0.4,
            ' and then takes its longer 1.1 flank first. Together these give the right side's
            ' point heights for M12: 0.2, 1.3, 2.0, 2.5, 3.6, 4.3, 4.8, 5.9 and 6.9.
            rRise = 0.2
            rDx1 = 0.9
            rDy1 = 1.1
            rDx2 = 0.9
            rDy2 = 0.7
            rRise2 = 0.5
            rDx3 = 0.9
            rDy3 = 1.1
            rDx4 = 0.9
            rDy4 = 0.7
            rRise4 = 0.5
            rDx5 = 1
            rDy5 = 1.1
            rDx6 = 0.6
            rDy6 = 1
            ' In M12 the wedge ends at x − d_bolt/2 + 0.9 + 4.2 + 2.6, which is 7.7 in from
            ' the left side, the same x as the ends of the crest lines (crestDx2 = 7.7).
            hatchX = 4.2
            hatchLen = 2.6
            hatchDrop = 0.5
            ' crestDrop2 and crestDrop1 equal lRise4 and lRise2 (0.5), which keeps each pair
            ' of crest lines parallel.
            crestDx2 = 7.7
            crestDy2 = 1.6
            crestDrop2 = 0.5
            ' crestDx1, crestDy1 and crestDrop1 equal crestDx2, crestDy2 and crestDrop2. The
            ' second crest pair is therefore the first pair moved up by one left tooth, 2.3 for
            ' M12, with its lines starting at 5.0 and 4.5 instead of 2.7 and 2.2.
            crestDx1 = 7.7
            crestDy1 = 1.6
            crestDrop1 = 0.5
            ' rootDx2 holds the same number as hatchX, 4.2 here, and the two are equal in every
            ' size block. They are still separate variables, so changing one does not move the
            ' other.
            rootDx1 = 1.9
            rootDx2 = 4.2
            ' Each helixY sits 0.3 or 0.2 above the right-outline point its stroke starts
            ' from: 0.2 to 0.5, 2.0 to 2.3, 2.5 to 2.8, 4.3 to 4.5 and 4.8 to 5.0. Each stroke
            ' therefore climbs slightly over helixDx = 1.8. helixY2 equals the 2.3 tooth
            ' height.
            helixDx = 1.8
            helixY1 = 0.5
            helixY2 = 2.3
            helixY3 = 2.8
            helixY4 = 4.5
            helixY5 = 5
            shape.Clear()
            shape.color = 1
            ' The left outline is drawn upward from the nut top one segment at a time. Each
            ' segment starts where the previous one ended, and both ends are recomputed from
            ' the same sums rather than stored.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x - d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Second left segment. It starts at the top of the first rise, 0.4 above the nut for
            ' M12, and moves inward by lDx1 = 0.9 and up by lDy1 = 0.7 to the first inward point
            ' at 1.1. The second root line starts at this point.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Back out by lDx2 to the side line at 2.2. Because lDx2 equals lDx1, this point sits
            ' exactly on x − d_bolt/2 again, and it starts the lower line of the first crest pair.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Straight rise of lRise2 along the side line, from 2.2 to 2.7. Its top starts the
            ' upper line of the first crest pair.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Second tooth: inward by lDx3 to 3.4 above the nut top, 0.9 in. This point is the
            ' start of the first cross line.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Back out by lDx4 to the side line at 4.5, where the lower line of the second crest
            ' pair starts.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Rise of lRise4 from 4.5 to 5.0. The upper line of the second crest pair starts at
            ' its top.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inward by lDx5 to 5.7, again 0.9 in. This point starts the second cross line, and
            ' the hatch wedge is placed from its x and its height.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The final left segment is steeper than the tooth flanks. It moves 0.7 across for 1.2
            ' up, where the flanks below move 0.9 across for 0.7 or 1.1 up.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The right outline uses the same scheme from x + d_bolt/2, mirrored: inward steps
            ' subtract rDx and outward steps add it.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Right segment inward by rDx1 over rDy1, from 0.2 to the first right inward point at
            ' 1.3 for M12, 0.9 in from x + d_bolt/2. The first cross line ends here.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Back out by rDx2 to the right side line at 2.0, where the second helix stroke
            ' starts.
            shape.point.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Rise of rRise2 on the side line, from 2.0 to 2.5. The third helix stroke starts at
            ' its top.
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inward by rDx3 to 3.6, 0.9 in. The second cross line ends at this point.
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Back out by rDx4 to the side line at 4.3, where the fourth helix stroke starts.
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Rise of rRise4 from 4.3 to 4.8. The fifth helix stroke starts at its top.
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inward by rDx5 = 1.0 to 5.9. This point is 0.1 further in than the earlier inward
            ' points on this side, because rDx5 is not 0.9.
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Final right segment: 0.6 across for 1.0 up, ending at the right end of the end face.
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' End face of the thread end, joining the last left point to the last right point.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Two lines from left-outline points down to the nut top line, ending rootDx1 and
            ' rootDx1 + rootDx2 in from x − d_bolt/2 (1.9 and 6.1 for M12). Their lower ends
            ' depend only on the rootDx values, not on d_bolt.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Second root line, from the first inward point (0.9 in and 1.1 up for M12) to the nut
            ' top 6.1 in. It falls 1.1 over a run of 5.2. That is far more gently than the first
            ' root line, which falls 0.4 over 1.9.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1 + rootDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First crest pair. This line starts at the top of the second left tooth, 2.7
            ' above the nut for M12, and ends crestDx1 across and crestDy1 lower, at 1.1. The
            ' next line starts lRise2 lower, at 2.2, but its end is computed from the higher
            ' start minus crestDrop1, giving 0.6. Because crestDrop1 equals lRise2, both lines
            ' fall 1.6 over 7.7 and stay parallel, 0.5 apart. If the two values differ, the
            ' pair fans open.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Cross line from the second inward point on the left (3.4 above the nut for M12)
            ' to the first inward point on the right (1.3). The next cross line, from 5.7 to
            ' 3.6, falls the same 2.1, so the two are parallel while the l and r steps repeat
            ' as they do here.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Second crest pair, from the third left tooth. The same rule applies with
            ' crestDrop2 and lRise4.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Lower line of the second crest pair, from 4.5 on the side line to 2.9 at 7.7 in. The
            ' upper line just drawn ran from 5.0 to 3.4.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Second cross line. Both cross lines join a left inward point to a right inward
            ' point, so their run is d_bolt − 1.8 for M12 while their fall stays 2.1. Unlike the
            ' crest lines, their slope therefore changes with d_bolt.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Two lines from one start point hatchX in from the fifth left point. One is level
            ' and the other ends hatchDrop lower, so the wedge is hatchDrop tall at its far
            ' end.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Sloped hatch line for M12. It runs from 5.1 in at 5.7 above the nut top down to 7.7
            ' in at 5.2, ending 0.5 below the far end of the level line.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Short strokes from right-outline points to x + d_bolt/2 − helixDx, at the fixed
            ' helixY heights. Because rDx1 equals rDx2 and rDx3 equals rDx4, every start point
            ' lies on x + d_bolt/2.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Fourth helix stroke, from the side point at 4.3 to x + d_bolt/2 − 1.8 at 4.5. If an
            ' r step changes, only this start point moves; the end stays at helixY4.
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY5)
            vDXF.AddLine(shape)
        ElseIf boltType = "M16" Then
            ' M16 uses the same angles as M12, so its edge lines reuse the 86° constant. The
            ' outer arcs drop 5.1 × (1 − sin 47°) ≈ 1.37 at their ends.
            leftArcR = 5.1
            ' For M16 the middle arc has radius 18.3 and runs from 68° to 112°. It drops about
            ' 1.33 at its ends over a half chord of about 6.86, against the outer arcs' drop of
            ' 1.37.
            midArcR = 18.3
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            ' The M16 outer arcs have a half chord of 5.1 × cos 47° ≈ 3.48. That equals
            ' dn_bolt/(4√3) only when dn_bolt is about 24.1.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 47
            shape.endAngle = 133
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - midArcR)
            shape.startAngle = 68
            shape.endAngle = 112
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - rightArcR)
            shape.startAngle = 47
            shape.endAngle = 133
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M16 arcs are centred 5.1 and 18.3 above the washer top. The outer ones
            ' therefore end 1.37 above y + tw_bolt, and the middle one about 1.33 above it.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + leftArcR)
            shape.startAngle = 227
            shape.endAngle = 313
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + midArcR)
            shape.startAngle = 248
            shape.endAngle = 292
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + rightArcR)
            shape.startAngle = 227
            shape.endAngle = 313
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Nut top line for M16. With dn_bolt = 24 it runs 10.39 either side of x, from the top
            ' of one outer arc to the top of the other.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M16 edges start 1.37 below the nut top and end 1.37 above the washer top, so tn_bolt
            ' must exceed about 2.74 for them to run upward. With tn_bolt = 13 each edge spans y +
            ' tw_bolt + 1.37 to y + tw_bolt + 11.63.
            shape.point.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' With dn_bolt = 24 the inner edges stand 6.93 from x. The outer edges, drawn just
            ' before and just after this pair, stand 13.86 from x.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            ' M16 thread end. One left tooth spans 1 + 1.4 + 0.6 = 3.0, matching helixY2.
            ' crestDrop and hatchDrop are 0.6, equal to lRise2 and lRise4, so each crest pair
            ' stays parallel.
            lRise = 0.5
            ' M16 left points, in order: 0.5, 1.5, 2.9, 3.5, 4.5, 5.9, 6.5, 7.5 and 9.1 above the
            ' nut top. The inward points at 1.5, 4.5 and 7.5 lie 1.3 in from x − d_bolt/2. The
            ' last point lies 1.3 + 0.9 = 2.2 in.
            lDx1 = 1.3
            lDy1 = 1
            lDx2 = 1.3
            lDy2 = 1.4
            lRise2 = 0.6
            lDx3 = 1.3
            lDy3 = 1
            lDx4 = 1.3
            lDy4 = 1.4
            lRise4 = 0.6
            lDx5 = 1.3
            lDy5 = 1
            lDx6 = 0.9
            lDy6 = 1.6
            ' M16 right points: 0.2, 1.6, 2.6, 3.2, 4.6, 5.6, 6.2, 7.7 and 9.0 above the nut top.
            ' The inward points at 1.6, 4.6 and 7.7 lie 1.3 in, since rDx5 also equals 1.3 here.
            ' The last point lies 1.3 + 0.8 = 2.1 in.
            rRise = 0.2
            rDx1 = 1.3
            rDy1 = 1.4
            rDx2 = 1.3
            rDy2 = 1
            rRise2 = 0.6
            rDx3 = 1.3
            rDy3 = 1.4
            rDx4 = 1.3
            rDy4 = 1
            rRise4 = 0.6
            rDx5 = 1.3
            rDy5 = 1.5
            rDx6 = 0.8
            rDy6 = 1.3
            ' M16 hatch wedge. It starts 1.3 + 5.6 = 6.9 in from x − d_bolt/2, at 7.5 above the
            ' nut top. Its level line ends 6.9 + 3.4 = 10.3 in, the same x as the crest line ends,
            ' and its sloped line ends at 6.9.
            hatchX = 5.6
            hatchLen = 3.4
            hatchDrop = 0.6
            ' M16 crest line ends, all 10.3 in from x − d_bolt/2. The first pair ends at 1.4 and
            ' 0.8 above the nut top, and the second at 4.4 and 3.8, one 3.0 tooth higher.
            crestDx2 = 10.3
            crestDy2 = 2.1
            crestDrop2 = 0.6
            crestDx1 = 10.3
            crestDy1 = 2.1
            crestDrop1 = 0.6
            ' The M16 root lines start from the left points at 0.5 and 1.5. They reach the nut top
            ' 2.6 and 2.6 + 5.6 = 8.2 in from x − d_bolt/2.
            rootDx1 = 2.6
            rootDx2 = 5.6
            ' M16 helix strokes end 2.3 in from x + d_bolt/2. From their side points at 0.2, 2.6,
            ' 3.2, 5.6 and 6.2 they climb 0.4, 0.4, 0.5, 0.5 and 0.5.
            helixDx = 2.3
            helixY1 = 0.6
            helixY2 = 3
            helixY3 = 3.7
            helixY4 = 6.1
            helixY5 = 6.7
            shape.Clear()
            shape.color = 1
            ' The M16 left outline repeats the M12 sequence line for line. Only the step values
            ' set above differ, so each segment can be read off the point list given with lDx1.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x - d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The M16 right outline likewise repeats the M12 sequence, starting from x + d_bolt/2
            ' and reading the r steps.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M16 end face. It joins the last left point, 9.1 above the nut top and 2.2 in, to the
            ' last right point, 9.0 above and 2.1 in.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First M16 root line, from the left side at 0.5 down to the nut top 2.6 in. It falls
            ' 0.5 over 2.6.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1 + rootDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The M16 cross lines fall 2.9. This one runs from the left point at 4.5 to the right
            ' point at 1.6, and the second from 7.5 to 4.6. Each has a run of d_bolt − 2.6.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First M16 helix stroke, from (x + d_bolt/2, 0.2) to (x + d_bolt/2 − 2.3, 0.6) above
            ' the nut top. It starts on the side line because rDx1 through rDx4 are equal here.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY5)
            vDXF.AddLine(shape)
        ElseIf boltType = "M20" Then
            ' M20 arcs run from 48° to 132° and from 228° to 312°, an 84° sweep. That is why
            ' its edge lines use 1.4660765716752369 rad (84°) instead of the M12 and M16
            ' constant. The outer arcs drop 6.4 × (1 − sin 48°) ≈ 1.64.
            leftArcR = 6.4
            ' For M20 the middle arc has radius 23.2 and runs from 68° to 112°. It drops about
            ' 1.69 at its ends over a half chord of about 8.69, against the outer arcs' drop of
            ' 1.64.
            midArcR = 23.2
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            ' The M20 outer arcs have a half chord of 6.4 × cos 48° ≈ 4.28. That equals
            ' dn_bolt/(4√3) only when dn_bolt is about 29.7.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 48
            shape.endAngle = 132
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - midArcR)
            shape.startAngle = 68
            shape.endAngle = 112
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - rightArcR)
            shape.startAngle = 48
            shape.endAngle = 132
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M20 arcs use 228° to 312° for the outer faces and 248° to 292° for the
            ' middle face. Their ends stand about 1.64 and 1.69 above the washer top.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + leftArcR)
            shape.startAngle = 228
            shape.endAngle = 312
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + midArcR)
            shape.startAngle = 248
            shape.endAngle = 292
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + rightArcR)
            shape.startAngle = 228
            shape.endAngle = 312
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Nut top line for M20. With dn_bolt = 30 it runs 12.99 either side of x.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M20 edges sit 1.64 in from the nut top and from the washer top, so tn_bolt must
            ' exceed about 3.29 for them to run upward. With tn_bolt = 16 each edge spans y +
            ' tw_bolt + 1.64 to y + tw_bolt + 14.36.
            shape.point.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            shape.point1.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' With dn_bolt = 30 the inner edges stand 8.66 from x and the outer ones 17.32.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            shape.point1.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            shape.point1.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            vDXF.AddLine(shape)
            ' M20 thread end. One left tooth spans 1.2 + 1.8 + 0.8 = 3.8, matching helixY2,
            ' and each helixY sits 0.5 above the right point its stroke starts from. crestDrop
            ' is 0.8, equal to lRise2 and lRise4.
            lRise = 0.6
            ' M20 left points: 0.6, 1.8, 3.6, 4.4, 5.6, 7.4, 8.2, 9.4 and 11.4 above the nut top.
            ' The inward points at 1.8, 5.6 and 9.4 lie 1.6 in from x − d_bolt/2. The last point
            ' lies 1.6 + 1.1 = 2.7 in.
            lDx1 = 1.6
            lDy1 = 1.2
            lDx2 = 1.6
            lDy2 = 1.8
            lRise2 = 0.8
            lDx3 = 1.6
            lDy3 = 1.2
            lDx4 = 1.6
            lDy4 = 1.8
            lRise4 = 0.8
            lDx5 = 1.6
            lDy5 = 1.2
            lDx6 = 1.1
            lDy6 = 2
            ' M20 right points: 0.3, 2.1, 3.3, 4.1, 5.9, 7.1, 7.9, 9.8 and 11.5. The inward points
            ' at 2.1 and 5.9 lie 1.6 in, and the one at 9.8 lies 1.7 in because rDx5 is 1.7. The
            ' last point lies 1.7 + 1.0 = 2.7 in.
            rRise = 0.3
            rDx1 = 1.6
            rDy1 = 1.8
            rDx2 = 1.6
            rDy2 = 1.2
            rRise2 = 0.8
            rDx3 = 1.6
            rDy3 = 1.8
            rDx4 = 1.6
            rDy4 = 1.2
            rRise4 = 0.8
            rDx5 = 1.7
            rDy5 = 1.9
            rDx6 = 1
            rDy6 = 1.7
            ' M20 hatch wedge. It starts 1.6 + 7 = 8.6 in, at 9.4 above the nut top. Its level
            ' line ends 8.6 + 4.3 = 12.9 in, and its sloped line ends at 8.6.
            hatchX = 7
            hatchLen = 4.3
            hatchDrop = 0.8
            ' M20 crest line ends, all 12.8 in from x − d_bolt/2. The first pair ends at 1.8 and
            ' 1.0, and the second at 5.6 and 4.8, one 3.8 tooth higher.
            crestDx2 = 12.8
            crestDy2 = 2.6
            crestDrop2 = 0.8
            crestDx1 = 12.8
            crestDy1 = 2.6
            crestDrop1 = 0.8
            ' The M20 root lines start from the left points at 0.6 and 1.8. They reach the nut top
            ' 3.2 and 3.2 + 7 = 10.2 in from x − d_bolt/2.
            rootDx1 = 3.2
            rootDx2 = 7
            ' M20 helix strokes end 2.9 in from x + d_bolt/2. They start from the side points at
            ' 0.3, 3.3, 4.1, 7.1 and 7.9.
            helixDx = 2.9
            helixY1 = 0.8
            helixY2 = 3.8
            helixY3 = 4.6
            helixY4 = 7.6
            helixY5 = 8.4
            shape.Clear()
            shape.color = 1
            ' The M20 left and right outlines below repeat the M12 sequence, using the M20 steps
            ' set above.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x - d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M20 end face. It joins the last left point, 11.4 above the nut top and 2.7 in, to
            ' the last right point, 11.5 above and 2.7 in.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1 + rootDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The M20 cross lines fall 3.5. This one runs from 5.6 on the left to 2.1 on the
            ' right, and the second from 9.4 to 5.9. Each has a run of d_bolt − 3.2.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First M20 helix stroke, from (x + d_bolt/2, 0.3) to (x + d_bolt/2 − 2.9, 0.8) above
            ' the nut top.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY5)
            vDXF.AddLine(shape)
        ElseIf boltType = "M22" Then
            ' M22 arcs run from 52° to 128° and from 232° to 308°, a 76° sweep, matched by the
            ' 1.3264502315156905 rad (76°) constant in its edge lines. The outer arcs drop 8.8
            ' × (1 − sin 52°) ≈ 1.87.
            leftArcR = 8.8
            ' For M22 the middle arc has radius 32.2 and runs from 70° to 110°. It drops about
            ' 1.94 at its ends over a half chord of about 11.01, against the outer arcs' drop of
            ' 1.87.
            midArcR = 32.2
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            ' The M22 outer arcs have a half chord of 8.8 × cos 52° ≈ 5.42. That equals
            ' dn_bolt/(4√3) only when dn_bolt is about 37.5.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR)
            shape.startAngle = 52
            shape.endAngle = 128
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - midArcR)
            shape.startAngle = 70
            shape.endAngle = 110
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - rightArcR)
            shape.startAngle = 52
            shape.endAngle = 128
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M22 arcs use 232° to 308° for the outer faces and 250° to 290° for the
            ' middle face. They end about 1.87 and 1.94 above the washer top.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + leftArcR)
            shape.startAngle = 232
            shape.endAngle = 308
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + midArcR)
            shape.startAngle = 250
            shape.endAngle = 290
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + rightArcR)
            shape.startAngle = 232
            shape.endAngle = 308
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Nut top line for M22. With dn_bolt = 36 it runs 15.59 either side of x.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M22 edges sit 1.87 in from the nut top and from the washer top, so tn_bolt must
            ' exceed about 3.73 for them to run upward. With tn_bolt = 18 each edge spans y +
            ' tw_bolt + 1.87 to y + tw_bolt + 16.13.
            shape.point.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            shape.point1.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' With dn_bolt = 36 the inner edges stand 10.39 from x and the outer ones 20.78.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            shape.point1.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            shape.point1.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            vDXF.AddLine(shape)
            ' M22 thread end. One left tooth spans 1.3 + 2 + 0.9 = 4.2, matching helixY2.
            ' crestDrop is 0.9, equal to lRise2 and lRise4.
            lRise = 0.7
            ' M22 left points: 0.7, 2.0, 4.0, 4.9, 6.2, 8.2, 9.1, 10.4 and 12.6 above the nut top.
            ' The inward points at 2.0, 6.2 and 10.4 lie 1.7 in. The last point lies 1.7 + 1.2 =
            ' 2.9 in.
            lDx1 = 1.7
            lDy1 = 1.3
            lDx2 = 1.7
            lDy2 = 2
            lRise2 = 0.9
            lDx3 = 1.7
            lDy3 = 1.3
            lDx4 = 1.7
            lDy4 = 2
            lRise4 = 0.9
            lDx5 = 1.7
            lDy5 = 1.3
            lDx6 = 1.2
            lDy6 = 2.2
            ' M22 right points: 0.3, 2.3, 3.6, 4.5, 6.5, 7.8, 8.7, 10.8 and 12.7. The inward
            ' points at 2.3 and 6.5 lie 1.7 in, and the one at 10.8 lies 1.8 in. The last point
            ' lies 1.8 + 1.1 = 2.9 in.
            rRise = 0.3
            rDx1 = 1.7
            rDy1 = 2
            rDx2 = 1.7
            rDy2 = 1.3
            rRise2 = 0.9
            rDx3 = 1.7
            rDy3 = 2
            rDx4 = 1.7
            rDy4 = 1.3
            rRise4 = 0.9
            rDx5 = 1.8
            rDy5 = 2.1
            rDx6 = 1.1
            rDy6 = 1.9
            ' M22 hatch wedge. It starts 1.7 + 7.7 = 9.4 in, at 10.4 above the nut top. Its level
            ' line ends 9.4 + 4.7 = 14.1 in, the crest line x, and its sloped line ends at 9.5.
            hatchX = 7.7
            hatchLen = 4.7
            hatchDrop = 0.9
            ' M22 crest line ends, all 14.1 in. The first pair ends at 2.1 and 1.2, and the second
            ' at 6.3 and 5.4, one 4.2 tooth higher.
            crestDx2 = 14.1
            crestDy2 = 2.8
            crestDrop2 = 0.9
            crestDx1 = 14.1
            crestDy1 = 2.8
            crestDrop1 = 0.9
            ' The M22 root lines start from the left points at 0.7 and 2.0. They reach the nut top
            ' 3.6 and 3.6 + 7.7 = 11.3 in.
            rootDx1 = 3.6
            rootDx2 = 7.7
            ' M22 helix strokes end 3.2 in from x + d_bolt/2. From the side points at 0.3, 3.6,
            ' 4.5, 7.8 and 8.7 they climb 0.6, 0.6, 0.6, 0.5 and 0.5.
            helixDx = 3.2
            helixY1 = 0.9
            helixY2 = 4.2
            helixY3 = 5.1
            helixY4 = 8.3
            helixY5 = 9.2
            shape.Clear()
            shape.color = 1
            ' The M22 outlines repeat the M12 sequence, using the M22 steps set above.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x - d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M22 end face. It joins 12.6 above the nut top and 2.9 in on the left to 12.7 above
            ' and 2.9 in on the right.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1 + rootDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The M22 cross lines fall 3.9. This one runs from 6.2 to 2.3, and the second from
            ' 10.4 to 6.5. Each has a run of d_bolt − 3.4.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First M22 helix stroke, from (x + d_bolt/2, 0.3) to (x + d_bolt/2 − 3.2, 0.9) above
            ' the nut top.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY5)
            vDXF.AddLine(shape)
        ElseIf boltType = "M24" Then
            ' M24 has the same leftArcR of 8.8 as M22 but arcs from 50° to 130°, an 80° sweep,
            ' so its edge constant is 1.3962634015954636 rad (80°). The outer arcs drop 8.8 ×
            ' (1 − sin 50°) ≈ 2.06.
            leftArcR = 8.8
            ' For M24 the middle arc has radius 32.1 and runs from 70° to 110°, dropping about
            ' 1.94 over a half chord of about 10.98. The outer arcs keep M22's radius but sweep
            ' wider, so they drop 2.06.
            midArcR = 32.1
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            ' The M24 outer arcs have a half chord of 8.8 × cos 50° ≈ 5.66. That equals
            ' dn_bolt/(4√3) only when dn_bolt is about 39.2.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR)
            shape.startAngle = 50
            shape.endAngle = 130
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - midArcR)
            shape.startAngle = 70
            shape.endAngle = 110
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - rightArcR)
            shape.startAngle = 50
            shape.endAngle = 130
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M24 arcs use 230° to 310° and 250° to 290°. They end about 2.06 and 1.94
            ' above the washer top.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + leftArcR)
            shape.startAngle = 230
            shape.endAngle = 310
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + midArcR)
            shape.startAngle = 250
            shape.endAngle = 290
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + rightArcR)
            shape.startAngle = 230
            shape.endAngle = 310
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Nut top line for M24. With dn_bolt = 40 it runs 17.32 either side of x.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M24 edges sit 2.06 in from each face, so tn_bolt must exceed about 4.12 for them to
            ' run upward. With tn_bolt = 20 each edge spans y + tw_bolt + 2.06 to y + tw_bolt +
            ' 17.94.
            shape.point.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' With dn_bolt = 40 the inner edges stand 11.55 from x and the outer ones 23.09.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            ' M24 thread end. One left tooth spans 1.4 + 2.1 + 1 = 4.5, matching helixY2.
            ' crestDrop is 1, equal to lRise2 and lRise4.
            lRise = 0.7
            ' M24 left points: 0.7, 2.1, 4.2, 5.2, 6.6, 8.7, 9.7, 11.1 and 13.5 above the nut top.
            ' The inward points at 2.1, 6.6 and 11.1 lie 1.9 in. The last point lies 1.9 + 1.4 =
            ' 3.3 in.
            lDx1 = 1.9
            lDy1 = 1.4
            lDx2 = 1.9
            lDy2 = 2.1
            lRise2 = 1
            lDx3 = 1.9
            lDy3 = 1.4
            lDx4 = 1.9
            lDy4 = 2.1
            lRise4 = 1
            lDx5 = 1.9
            lDy5 = 1.4
            lDx6 = 1.4
            lDy6 = 2.4
            ' M24 right points: 0.3, 2.4, 3.8, 4.8, 6.9, 8.3, 9.3, 11.6 and 13.6. The inward
            ' points at 2.4 and 6.9 lie 1.9 in, and the one at 11.6 lies 2.0 in. The last point
            ' lies 2.0 + 1.2 = 3.2 in.
            rRise = 0.3
            rDx1 = 1.9
            rDy1 = 2.1
            rDx2 = 1.9
            rDy2 = 1.4
            rRise2 = 1
            rDx3 = 1.9
            rDy3 = 2.1
            rDx4 = 1.9
            rDy4 = 1.4
            rRise4 = 1
            rDx5 = 2
            rDy5 = 2.3
            rDx6 = 1.2
            rDy6 = 2
            ' M24 hatch wedge. It starts 1.9 + 8.3 = 10.2 in, at 11.1 above the nut top. Its level
            ' line ends 10.2 + 3.9 = 14.1 in, the crest line x, and its sloped line ends at 10.1.
            hatchX = 8.3
            hatchLen = 3.9
            hatchDrop = 1
            ' M24 crest line ends, all 14.1 in, the same crest x as M22. The first pair ends at
            ' 2.1 and 1.1, and the second at 6.6 and 5.6, one 4.5 tooth higher.
            crestDx2 = 14.1
            crestDy2 = 3.1
            crestDrop2 = 1
            crestDx1 = 14.1
            crestDy1 = 3.1
            crestDrop1 = 1
            ' The M24 root lines start from the left points at 0.7 and 2.1. They reach the nut top
            ' 3.9 and 3.9 + 8.3 = 12.2 in.
            rootDx1 = 3.9
            rootDx2 = 8.3
            ' M24 helix strokes end 3.5 in from x + d_bolt/2. From the side points at 0.3, 3.8,
            ' 4.8, 8.3 and 9.3 they climb 0.7, 0.7, 0.7, 0.8 and 0.7.
            helixDx = 3.5
            helixY1 = 1
            helixY2 = 4.5
            helixY3 = 5.5
            helixY4 = 9.1
            helixY5 = 10
            shape.Clear()
            shape.color = 1
            ' The M24 outlines repeat the M12 sequence, using the M24 steps set above.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x - d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M24 end face. It joins 13.5 above the nut top and 3.3 in on the left to 13.6 above
            ' and 3.2 in on the right.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1 + rootDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The M24 cross lines fall 4.2. This one runs from 6.6 to 2.4, and the second from
            ' 11.1 to 6.9. Each has a run of d_bolt − 3.8.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First M24 helix stroke, from (x + d_bolt/2, 0.3) to (x + d_bolt/2 − 3.5, 1.0) above
            ' the nut top.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY5)
            vDXF.AddLine(shape)
        ElseIf boltType = "M27" Then
            ' M27 arcs run from 51° to 129°, a 78° sweep, matched by the 1.3613568165555772
            ' rad (78°) edge constant. The outer arcs drop 10 × (1 − sin 51°) ≈ 2.23.
            leftArcR = 10
            ' For M27 the middle arc has radius 36.6 and runs from 70° to 110°. It drops about
            ' 2.21 over a half chord of about 12.52, against the outer arcs' drop of 2.23.
            midArcR = 36.6
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            ' The M27 outer arcs have a half chord of 10 × cos 51° ≈ 6.29. That equals
            ' dn_bolt/(4√3) only when dn_bolt is about 43.6.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR)
            shape.startAngle = 51
            shape.endAngle = 129
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - midArcR)
            shape.startAngle = 70
            shape.endAngle = 110
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - rightArcR)
            shape.startAngle = 51
            shape.endAngle = 129
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M27 arcs use 231° to 309° and 250° to 290°. They end about 2.23 and 2.21
            ' above the washer top.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + leftArcR)
            shape.startAngle = 231
            shape.endAngle = 309
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + midArcR)
            shape.startAngle = 250
            shape.endAngle = 290
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + rightArcR)
            shape.startAngle = 231
            shape.endAngle = 309
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Nut top line for M27. With dn_bolt = 44 it runs 19.05 either side of x.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M27 edges sit 2.23 in from each face, so tn_bolt must exceed about 4.46 for them to
            ' run upward. With tn_bolt = 22 each edge spans y + tw_bolt + 2.23 to y + tw_bolt +
            ' 19.77.
            shape.point.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            shape.point1.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' With dn_bolt = 44 the inner edges stand 12.70 from x and the outer ones 25.40.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            shape.point1.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            shape.point1.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            vDXF.AddLine(shape)
            ' M27 thread end. One left tooth spans 1.6 + 2.4 + 1.1 = 5.1, matching helixY2.
            ' crestDrop is 1.1, equal to lRise2 and lRise4.
            lRise = 0.8
            ' M27 left points: 0.8, 2.4, 4.8, 5.9, 7.5, 9.9, 11.0, 12.6 and 15.3 above the nut
            ' top. The inward points at 2.4, 7.5 and 12.6 lie 2.1 in. The last point lies 2.1 +
            ' 1.5 = 3.6 in.
            lDx1 = 2.1
            lDy1 = 1.6
            lDx2 = 2.1
            lDy2 = 2.4
            lRise2 = 1.1
            lDx3 = 2.1
            lDy3 = 1.6
            lDx4 = 2.1
            lDy4 = 2.4
            lRise4 = 1.1
            lDx5 = 2.1
            lDy5 = 1.6
            lDx6 = 1.5
            lDy6 = 2.7
            ' M27 right points: 0.4, 2.8, 4.4, 5.5, 7.9, 9.5, 10.6, 13.1 and 15.4. The inward
            ' points at 2.8 and 7.9 lie 2.1 in, and the one at 13.1 lies 2.2 in. The last point
            ' lies 2.2 + 1.4 = 3.6 in.
            rRise = 0.4
            rDx1 = 2.1
            rDy1 = 2.4
            rDx2 = 2.1
            rDy2 = 1.6
            rRise2 = 1.1
            rDx3 = 2.1
            rDy3 = 2.4
            rDx4 = 2.1
            rDy4 = 1.6
            rRise4 = 1.1
            rDx5 = 2.2
            rDy5 = 2.5
            rDx6 = 1.4
            rDy6 = 2.3
            ' M27 hatch wedge. It starts 2.1 + 9.4 = 11.5 in, at 12.6 above the nut top. Its level
            ' line ends 11.5 + 5.8 = 17.3 in, the crest line x, and its sloped line ends at 11.5.
            hatchX = 9.4
            hatchLen = 5.8
            hatchDrop = 1.1
            ' M27 crest line ends, all 17.3 in. The first pair ends at 2.4 and 1.3, and the second
            ' at 7.5 and 6.4, one 5.1 tooth higher.
            crestDx2 = 17.3
            crestDy2 = 3.5
            crestDrop2 = 1.1
            crestDx1 = 17.3
            crestDy1 = 3.5
            crestDrop1 = 1.1
            ' The M27 root lines start from the left points at 0.8 and 2.4. They reach the nut top
            ' 4.4 and 4.4 + 9.4 = 13.8 in.
            rootDx1 = 4.4
            rootDx2 = 9.4
            ' M27 helix strokes end 3.9 in from x + d_bolt/2. Each climbs 0.7 from its side point
            ' at 0.4, 4.4, 5.5, 9.5 or 10.6.
            helixDx = 3.9
            helixY1 = 1.1
            helixY2 = 5.1
            helixY3 = 6.2
            helixY4 = 10.2
            helixY5 = 11.3
            shape.Clear()
            shape.color = 1
            ' The M27 outlines repeat the M12 sequence, using the M27 steps set above.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x - d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M27 end face. It joins 15.3 above the nut top and 3.6 in on the left to 15.4 above
            ' and 3.6 in on the right.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1 + rootDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The M27 cross lines fall 4.7. This one runs from 7.5 to 2.8, and the second from
            ' 12.6 to 7.9. Each has a run of d_bolt − 4.2.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First M27 helix stroke, from (x + d_bolt/2, 0.4) to (x + d_bolt/2 − 3.9, 1.1) above
            ' the nut top.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY5)
            vDXF.AddLine(shape)
        ElseIf boltType = "M30" Then
            ' M30 outer arcs run from 50° to 130°, as for M24, so the same 80° constant
            ' applies. The middle arc runs from 71° to 109°. The outer arcs drop 10.8 × (1 −
            ' sin 50°) ≈ 2.53.
            leftArcR = 10.8
            ' For M30 the middle arc has radius 45.7 and runs from 71° to 109°. It drops about
            ' 2.49 over a half chord of about 14.88, against the outer arcs' drop of 2.53.
            midArcR = 45.7
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            ' The M30 outer arcs have a half chord of 10.8 × cos 50° ≈ 6.94. That equals
            ' dn_bolt/(4√3) only when dn_bolt is about 48.1.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR)
            shape.startAngle = 50
            shape.endAngle = 130
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - midArcR)
            shape.startAngle = 71
            shape.endAngle = 109
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - rightArcR)
            shape.startAngle = 50
            shape.endAngle = 130
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M30 arcs use 230° to 310° for the outer faces and 251° to 289° for the
            ' middle face. They end about 2.53 and 2.49 above the washer top.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + leftArcR)
            shape.startAngle = 230
            shape.endAngle = 310
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + midArcR)
            shape.startAngle = 251
            shape.endAngle = 289
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + rightArcR)
            shape.startAngle = 230
            shape.endAngle = 310
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Nut top line for M30. With dn_bolt = 48 it runs 20.78 either side of x.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M30 edges sit 2.53 in from each face, so tn_bolt must exceed about 5.05 for them to
            ' run upward. With tn_bolt = 24 each edge spans y + tw_bolt + 2.53 to y + tw_bolt +
            ' 21.47.
            shape.point.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' With dn_bolt = 48 the inner edges stand 13.86 from x and the outer ones 27.71.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            ' M30 thread end. One left tooth spans 1.8 + 2.7 + 1.2 = 5.7, matching helixY2.
            ' crestDrop is 1.2, equal to lRise2 and lRise4.
            lRise = 0.9
            ' M30 left points: 0.9, 2.7, 5.4, 6.6, 8.4, 11.1, 12.3, 14.1 and 17.2 above the nut
            ' top. The inward points at 2.7, 8.4 and 14.1 lie 2.4 in. The last point lies 2.4 +
            ' 1.7 = 4.1 in.
            lDx1 = 2.4
            lDy1 = 1.8
            lDx2 = 2.4
            lDy2 = 2.7
            lRise2 = 1.2
            lDx3 = 2.4
            lDy3 = 1.8
            lDx4 = 2.4
            lDy4 = 2.7
            lRise4 = 1.2
            lDx5 = 2.4
            lDy5 = 1.8
            lDx6 = 1.7
            lDy6 = 3.1
            ' M30 right points: 0.4, 3.1, 4.9, 6.1, 8.8, 10.6, 11.8, 14.6 and 17.1. The inward
            ' points at 3.1 and 8.8 lie 2.4 in, and the one at 14.6 lies 2.5 in. The last point
            ' lies 2.5 + 1.6 = 4.1 in.
            rRise = 0.4
            rDx1 = 2.4
            rDy1 = 2.7
            rDx2 = 2.4
            rDy2 = 1.8
            rRise2 = 1.2
            rDx3 = 2.4
            rDy3 = 2.7
            rDx4 = 2.4
            rDy4 = 1.8
            rRise4 = 1.2
            rDx5 = 2.5
            rDy5 = 2.8
            rDx6 = 1.6
            rDy6 = 2.5
            ' M30 hatch wedge. It starts 2.4 + 10.4 = 12.8 in, at 14.1 above the nut top. Its
            ' level line ends 12.8 + 6.4 = 19.2 in, the crest line x, and its sloped line ends at
            ' 12.9.
            hatchX = 10.4
            hatchLen = 6.4
            hatchDrop = 1.2
            ' M30 crest line ends, all 19.2 in. The first pair ends at 2.7 and 1.5, and the second
            ' at 8.4 and 7.2, one 5.7 tooth higher.
            crestDx2 = 19.2
            crestDy2 = 3.9
            crestDrop2 = 1.2
            crestDx1 = 19.2
            crestDy1 = 3.9
            crestDrop1 = 1.2
            ' The M30 root lines start from the left points at 0.9 and 2.7. They reach the nut top
            ' 4.8 and 4.8 + 10.4 = 15.2 in.
            rootDx1 = 4.8
            rootDx2 = 10.4
            ' M30 helix strokes end 4.4 in from x + d_bolt/2. Each climbs 0.8 from its side point
            ' at 0.4, 4.9, 6.1, 10.6 or 11.8.
            helixDx = 4.4
            helixY1 = 1.2
            helixY2 = 5.7
            helixY3 = 6.9
            helixY4 = 11.4
            helixY5 = 12.6
            shape.Clear()
            shape.color = 1
            ' The M30 outlines repeat the M12 sequence, using the M30 steps set above.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x - d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M30 end face. It joins 17.2 above the nut top and 4.1 in on the left to 17.1 above
            ' and 4.1 in on the right.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1 + rootDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The M30 cross lines fall 5.3. This one runs from 8.4 to 3.1, and the second from
            ' 14.1 to 8.8. Each has a run of d_bolt − 4.8.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First M30 helix stroke, from (x + d_bolt/2, 0.4) to (x + d_bolt/2 − 4.4, 1.2) above
            ' the nut top.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY5)
            vDXF.AddLine(shape)
        ElseIf boltType = "M36" Then
            ' M36 arcs run from 55° to 125°, a 70° sweep, matched by the 1.2217304763960306
            ' rad (70°) edge constant. The outer arcs drop 14.2 × (1 − sin 55°) ≈ 2.57.
            leftArcR = 14.2
            ' For M36 the middle arc has radius 52.9 and runs from 72° to 108°. It drops about
            ' 2.59 over a half chord of about 16.35, against the outer arcs' drop of 2.57.
            midArcR = 52.9
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            ' The M36 outer arcs have a half chord of 14.2 × cos 55° ≈ 8.14. That equals
            ' dn_bolt/(4√3) only when dn_bolt is about 56.4.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR)
            shape.startAngle = 55
            shape.endAngle = 125
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - midArcR)
            shape.startAngle = 72
            shape.endAngle = 108
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - rightArcR)
            shape.startAngle = 55
            shape.endAngle = 125
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M36 arcs use 235° to 305° for the outer faces and 252° to 288° for the
            ' middle face. They end about 2.57 and 2.59 above the washer top.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + leftArcR)
            shape.startAngle = 235
            shape.endAngle = 305
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x)
            shape.point.Y = CSng(y + tw_bolt + midArcR)
            shape.startAngle = 252
            shape.endAngle = 288
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + rightArcR)
            shape.startAngle = 235
            shape.endAngle = 305
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Nut top line for M36. With dn_bolt = 56 it runs 24.25 either side of x.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M36 edges sit 2.57 in from each face, so tn_bolt must exceed about 5.14 for them to
            ' run upward. With tn_bolt = 29 each edge spans y + tw_bolt + 2.57 to y + tw_bolt +
            ' 26.43.
            shape.point.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            shape.point1.X = CSng(x - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' With dn_bolt = 56 the inner edges stand 16.17 from x and the outer ones 32.33.
            shape.point.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            shape.point1.X = CSng(x - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            shape.point1.X = CSng(x + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y + tw_bolt + tn_bolt - leftArcR + leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            shape.point1.X = CSng(x + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y + tw_bolt + leftArcR - leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            vDXF.AddLine(shape)
            ' The M36 thread-end values are the same as M30's, so both sizes get the same
            ' thread end; only the nut and head arcs differ.
            lRise = 0.9
            ' The thread end is built only from these fixed steps and the arguments. An M36 thread
            ' end therefore differs from an M30 one only through the x, y, d_bolt, tw_bolt and
            ' tn_bolt passed in, and the point heights listed for M30 apply unchanged.
            lDx1 = 2.4
            lDy1 = 1.8
            lDx2 = 2.4
            lDy2 = 2.7
            lRise2 = 1.2
            lDx3 = 2.4
            lDy3 = 1.8
            lDx4 = 2.4
            lDy4 = 2.7
            lRise4 = 1.2
            lDx5 = 2.4
            lDy5 = 1.8
            lDx6 = 1.7
            lDy6 = 3.1
            rRise = 0.4
            rDx1 = 2.4
            rDy1 = 2.7
            rDx2 = 2.4
            rDy2 = 1.8
            rRise2 = 1.2
            rDx3 = 2.4
            rDy3 = 2.7
            rDx4 = 2.4
            rDy4 = 1.8
            rRise4 = 1.2
            rDx5 = 2.5
            rDy5 = 2.8
            rDx6 = 1.6
            rDy6 = 2.5
            hatchX = 10.4
            hatchLen = 6.4
            hatchDrop = 1.2
            crestDx2 = 19.2
            crestDy2 = 3.9
            crestDrop2 = 1.2
            crestDx1 = 19.2
            crestDy1 = 3.9
            crestDrop1 = 1.2
            rootDx1 = 4.8
            rootDx2 = 10.4
            helixDx = 4.4
            helixY1 = 1.2
            helixY2 = 5.7
            helixY3 = 6.9
            helixY4 = 11.4
            helixY5 = 12.6
            shape.Clear()
            shape.color = 1
            ' The M36 outlines repeat the M12 sequence with the same steps as M30.
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x - d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt)
            shape.point1.X = CSng(x + d_bolt / 2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' M36 end face, from 17.2 above the nut top and 4.1 in on the left to 17.1 above and
            ' 4.1 in on the right, as for M30.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1)
            shape.point1.X = CSng(x - d_bolt / 2 + rootDx1 + rootDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + crestDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' The M36 cross lines fall 5.3, as for M30: from 8.4 to 3.1, and from 14.1 to 8.8.
            ' Each has a run of d_bolt − 4.8.
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5)
            shape.point1.X = CSng(x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' First M36 helix stroke, from (x + d_bolt/2, 0.4) to (x + d_bolt/2 − 4.4, 1.2) above
            ' the nut top, the same offsets as M30.
            shape.point.X = CSng(x + d_bolt / 2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY1)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY2)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY3)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY4)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4)
            shape.point.Y = CSng(y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4)
            shape.point1.X = CSng(x + d_bolt / 2 - helixDx)
            shape.point1.Y = CSng(y + tw_bolt + tn_bolt + helixY5)
            vDXF.AddLine(shape)
        End If
        ' Everything from here on runs for every boltType: the head washer, the head chain test
        ' and the two shank lines. Only the arcs and edges inside the head chain depend on a size
        ' matching.
        shape.Clear()
        shape.color = 1
        ' Washer under the head, with corners (x1 − dw_bolt/2, y1) and (x1 + dw_bolt/2, y1 −
        ' tw_bolt). The corners are given in the same order as for the nut washer, but this
        ' washer hangs below y1. The head is built downward from its lower face y1 − tw_bolt.
        shape.point.X = CSng(x1 - dw_bolt / 2)
        shape.point.Y = CSng(y1)
        shape.point1.X = CSng(x1 + dw_bolt / 2)
        shape.point1.Y = CSng(y1 - tw_bolt)
        vDXF.AddRectangle(shape)
        ' The head chain tests the same sizes and repeats the nut chain's radii, angles and
        ' edge constants, mirrored downward. Its upper arcs touch the washer's lower face at
        ' y1 − tw_bolt, and its lower arcs and end line sit at y1 − tw_bolt − th_bolt. th_bolt
        ' here does what tn_bolt does for the nut, and no thread end is drawn on this side.
        ' Each size's numbers appear in both chains, so an edit to one chain must be copied to
        ' the other.
        If boltType = "M12" Then
            leftArcR = 3.8
            midArcR = 13.8
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            ' The centre sits one radius below y1 − tw_bolt, so the top of the arc touches the
            ' washer.
            shape.point.Y = CSng(y1 - tw_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 47
            shape.endAngle = 133
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Middle head arc, centred on x1 and 13.8 below the washer's lower face. Its top
            ' touches that face, and its ends sit about 1.00 below it.
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - midArcR)
            shape.startAngle = 68
            shape.endAngle = 112
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Right upper head arc, the mirror of the left one about x1. Its centre lies 7.79
            ' right of x1 when dn_bolt = 18.
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - rightArcR)
            shape.startAngle = 47
            shape.endAngle = 133
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            ' The lower arcs are centred one radius above the head end y1 − tw_bolt − th_bolt,
            ' so their lowest points touch it.
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR)
            shape.startAngle = 227
            shape.endAngle = 313
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Lower middle head arc. With th_bolt = 8 and tw_bolt = 3 its centre is at y1 − 11 +
            ' 13.8 = y1 + 2.8. Its lowest point is y1 − 11, the head end, and its 248° and 292°
            ' ends sit at about y1 − 10.
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + midArcR)
            shape.startAngle = 248
            shape.endAngle = 292
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Lower right head arc. With the upper right arc it bounds the right outer face of the
            ' head between the edges at x1 + dn_bolt/(2√3) and x1 + dn_bolt/√3.
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + rightArcR)
            shape.startAngle = 227
            shape.endAngle = 313
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' End line of the head at y1 − tw_bolt − th_bolt, spanning only between the outer
            ' face centres, as on the nut top.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt)
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            ' This is the same R·cos(θ/2) term as on the nut side with the signs swapped.
            ' point is the end height of the lower arcs, y1 − tw_bolt − th_bolt + R·(1 − cos
            ' 43°), and point1 is that of the upper arcs, y1 − tw_bolt − R·(1 − cos 43°). For
            ' M12 each end is 1.02 in from its face, so th_bolt must exceed 2.04 for the edge
            ' to run upward.
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left head edge. With th_bolt = 8 and tw_bolt = 3 for M12, its lower end is y1
            ' − 11 + 1.02 = y1 − 9.98 and its upper end is y1 − 3 − 1.02 = y1 − 4.02.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner right head edge at x1 + dn_bolt/(2√3), which is 5.20 from x1 when dn_bolt =
            ' 18.
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer right head edge at x1 + dn_bolt/√3. The four head edges share the same two end
            ' heights, as on the nut.
            shape.point.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
        ElseIf boltType = "M16" Then
            ' M16 head: same radii, angles and 86° edge constant as the M16 nut block.
            leftArcR = 5.1
            ' M16 head edges sit 1.37 in from the washer face and from the head end, so th_bolt
            ' must exceed about 2.74 for them to run upward. With th_bolt = 10 they span y1 −
            ' tw_bolt − 8.63 to y1 − tw_bolt − 1.37.
            midArcR = 18.3
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 47
            shape.endAngle = 133
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - midArcR)
            shape.startAngle = 68
            shape.endAngle = 112
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - rightArcR)
            shape.startAngle = 47
            shape.endAngle = 133
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M16 head arcs are centred 5.1 and 18.3 above the head end y1 − tw_bolt −
            ' th_bolt. Their ends sit 1.37 and about 1.33 above it.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR)
            shape.startAngle = 227
            shape.endAngle = 313
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + midArcR)
            shape.startAngle = 248
            shape.endAngle = 292
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + rightArcR)
            shape.startAngle = 227
            shape.endAngle = 313
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Head end line for M16. With dn_bolt = 24 it reaches 10.39 either side of x1.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt)
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer left M16 head edge at x1 − dn_bolt/√3, which is 13.86 from x1 when dn_bolt =
            ' 24.
            shape.point.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left M16 head edge at x1 − dn_bolt/(2√3), which is 6.93 from x1 when dn_bolt =
            ' 24.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            shape.point1.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.5009831567151235) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.5009831567151235))))
            vDXF.AddLine(shape)
        ElseIf boltType = "M20" Then
            ' M20 head: same radii, angles and 84° edge constant as the M20 nut block.
            leftArcR = 6.4
            ' M20 head edges sit 1.64 in from each face, so th_bolt must exceed about 3.29 for
            ' them to run upward. With th_bolt = 13 they span y1 − tw_bolt − 11.36 to y1 − tw_bolt
            ' − 1.64.
            midArcR = 23.2
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 48
            shape.endAngle = 132
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - midArcR)
            shape.startAngle = 68
            shape.endAngle = 112
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - rightArcR)
            shape.startAngle = 48
            shape.endAngle = 132
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M20 head arcs use 228° to 312° and 248° to 292°. Their ends sit about 1.64
            ' and 1.69 above the head end.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR)
            shape.startAngle = 228
            shape.endAngle = 312
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + midArcR)
            shape.startAngle = 248
            shape.endAngle = 292
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + rightArcR)
            shape.startAngle = 228
            shape.endAngle = 312
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Head end line for M20. With dn_bolt = 30 it reaches 12.99 either side of x1.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt)
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer left M20 head edge. With dn_bolt = 30 the outer edges stand 17.32 from x1 and
            ' the inner ones 8.66.
            shape.point.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            shape.point1.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left M20 head edge, using the same 84° constant as the M20 nut edges.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            shape.point1.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            shape.point1.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.4660765716752369) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.4660765716752369))))
            vDXF.AddLine(shape)
        ElseIf boltType = "M22" Then
            ' M22 head: same radii, angles and 76° edge constant as the M22 nut block.
            leftArcR = 8.8
            ' M22 head edges sit 1.87 in from each face, so th_bolt must exceed about 3.73 for
            ' them to run upward. With th_bolt = 14 they span y1 − tw_bolt − 12.13 to y1 − tw_bolt
            ' − 1.87.
            midArcR = 32.2
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 52
            shape.endAngle = 128
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - midArcR)
            shape.startAngle = 70
            shape.endAngle = 110
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - rightArcR)
            shape.startAngle = 52
            shape.endAngle = 128
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M22 head arcs use 232° to 308° and 250° to 290°. Their ends sit about 1.87
            ' and 1.94 above the head end.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR)
            shape.startAngle = 232
            shape.endAngle = 308
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + midArcR)
            shape.startAngle = 250
            shape.endAngle = 290
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + rightArcR)
            shape.startAngle = 232
            shape.endAngle = 308
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Head end line for M22. With dn_bolt = 36 it reaches 15.59 either side of x1.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt)
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer left M22 head edge. With dn_bolt = 36 the outer edges stand 20.78 from x1 and
            ' the inner ones 10.39.
            shape.point.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            shape.point1.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left M22 head edge, using the same 76° constant as the M22 nut edges.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            shape.point1.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            shape.point1.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3264502315156905) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3264502315156905))))
            vDXF.AddLine(shape)
        ElseIf boltType = "M24" Then
            ' M24 head: same radii, angles and 80° edge constant as the M24 nut block.
            leftArcR = 8.8
            ' M24 head edges sit 2.06 in from each face, so th_bolt must exceed about 4.12 for
            ' them to run upward. With th_bolt = 15 they span y1 − tw_bolt − 12.94 to y1 − tw_bolt
            ' − 2.06.
            midArcR = 32.1
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 50
            shape.endAngle = 130
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - midArcR)
            shape.startAngle = 70
            shape.endAngle = 110
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - rightArcR)
            shape.startAngle = 50
            shape.endAngle = 130
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M24 head arcs use 230° to 310° and 250° to 290°. Their ends sit about 2.06
            ' and 1.94 above the head end.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR)
            shape.startAngle = 230
            shape.endAngle = 310
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + midArcR)
            shape.startAngle = 250
            shape.endAngle = 290
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + rightArcR)
            shape.startAngle = 230
            shape.endAngle = 310
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Head end line for M24. With dn_bolt = 40 it reaches 17.32 either side of x1.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt)
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer left M24 head edge. With dn_bolt = 40 the outer edges stand 23.09 from x1 and
            ' the inner ones 11.55.
            shape.point.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left M24 head edge, using the same 80° constant as the M24 nut edges.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
        ElseIf boltType = "M27" Then
            ' M27 head: same radii, angles and 78° edge constant as the M27 nut block.
            leftArcR = 10
            ' M27 head edges sit 2.23 in from each face, so th_bolt must exceed about 4.46 for
            ' them to run upward. With th_bolt = 17 they span y1 − tw_bolt − 14.77 to y1 − tw_bolt
            ' − 2.23.
            midArcR = 36.6
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 51
            shape.endAngle = 129
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - midArcR)
            shape.startAngle = 70
            shape.endAngle = 110
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - rightArcR)
            shape.startAngle = 51
            shape.endAngle = 129
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M27 head arcs use 231° to 309° and 250° to 290°. Their ends sit about 2.23
            ' and 2.21 above the head end.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR)
            shape.startAngle = 231
            shape.endAngle = 309
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + midArcR)
            shape.startAngle = 250
            shape.endAngle = 290
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + rightArcR)
            shape.startAngle = 231
            shape.endAngle = 309
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Head end line for M27. With dn_bolt = 44 it reaches 19.05 either side of x1.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt)
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer left M27 head edge. With dn_bolt = 44 the outer edges stand 25.40 from x1 and
            ' the inner ones 12.70.
            shape.point.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            shape.point1.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left M27 head edge, using the same 78° constant as the M27 nut edges.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            shape.point1.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            shape.point1.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3613568165555772) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3613568165555772))))
            vDXF.AddLine(shape)
        ElseIf boltType = "M30" Then
            ' M30 head: same radii, angles and 80° edge constant as the M30 nut block.
            leftArcR = 10.8
            ' M30 head edges sit 2.53 in from each face, so th_bolt must exceed about 5.05 for
            ' them to run upward. With th_bolt = 19 they span y1 − tw_bolt − 16.47 to y1 − tw_bolt
            ' − 2.53.
            midArcR = 45.7
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 50
            shape.endAngle = 130
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - midArcR)
            shape.startAngle = 71
            shape.endAngle = 109
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - rightArcR)
            shape.startAngle = 50
            shape.endAngle = 130
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M30 head arcs use 230° to 310° and 251° to 289°. Their ends sit about 2.53
            ' and 2.49 above the head end.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR)
            shape.startAngle = 230
            shape.endAngle = 310
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + midArcR)
            shape.startAngle = 251
            shape.endAngle = 289
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + rightArcR)
            shape.startAngle = 230
            shape.endAngle = 310
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Head end line for M30. With dn_bolt = 48 it reaches 20.78 either side of x1.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt)
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer left M30 head edge. With dn_bolt = 48 the outer edges stand 27.71 from x1 and
            ' the inner ones 13.86. These edges use the same 80° constant as the M24 head.
            shape.point.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left M30 head edge, using the same 80° constant as the M30 nut edges.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            shape.point1.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.3962634015954636) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.3962634015954636))))
            vDXF.AddLine(shape)
        ElseIf boltType = "M36" Then
            ' M36 head: same radii, angles and 70° edge constant as the M36 nut block.
            leftArcR = 14.2
            ' M36 head edges sit 2.57 in from each face, so th_bolt must exceed about 5.14 for
            ' them to run upward. With th_bolt = 23 they span y1 − tw_bolt − 20.43 to y1 − tw_bolt
            ' − 2.57.
            midArcR = 52.9
            rightArcR = leftArcR
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - leftArcR)
            shape.radius = CSng(leftArcR)
            shape.startAngle = 55
            shape.endAngle = 125
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - midArcR)
            shape.startAngle = 72
            shape.endAngle = 108
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - rightArcR)
            shape.startAngle = 55
            shape.endAngle = 125
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' The lower M36 head arcs use 235° to 305° and 252° to 288°. Their ends sit about 2.57
            ' and 2.59 above the head end.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR)
            shape.startAngle = 235
            shape.endAngle = 305
            shape.radius = CSng(leftArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1)
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + midArcR)
            shape.startAngle = 252
            shape.endAngle = 288
            shape.radius = CSng(midArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + rightArcR)
            shape.startAngle = 235
            shape.endAngle = 305
            shape.radius = CSng(rightArcR)
            vDXF.AddArc(shape)
            shape.Clear()
            shape.color = 1
            ' Head end line for M36. With dn_bolt = 56 it reaches 24.25 either side of x1.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt)
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Outer left M36 head edge. With dn_bolt = 56 the outer edges stand 32.33 from x1 and
            ' the inner ones 16.17.
            shape.point.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            shape.point1.X = CSng(x1 - dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            ' Inner left M36 head edge, using the same 70° constant as the M36 nut edges.
            shape.point.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            shape.point1.X = CSng(x1 - dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            shape.point1.X = CSng(x1 + dn_bolt / (2 * Math.Sqrt(3)))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            vDXF.AddLine(shape)
            shape.Clear()
            shape.color = 1
            shape.point.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point.Y = CSng(y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            shape.point1.X = CSng(x1 + dn_bolt / Math.Sqrt(3))
            shape.point1.Y = CSng(y1 - tw_bolt - leftArcR + leftArcR * Math.Sin(1.2217304763960306) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(1.2217304763960306))))
            vDXF.AddLine(shape)
        End If
        ' Shank sides at x ± d_bolt/2, running from y to y1, drawn for every bolt type whether
        ' it matched or not. Both ends use x, so they line up with the head drawn around x1
        ' only when x1 equals x. They stop at the washer faces; no shank line is drawn through
        ' the nut or the head.
        shape.Clear()
        shape.color = 1
        ' The nut stack grows upward from y and the head stack downward from y1. The two stacks
        ' therefore point away from each other when y is above y1, and these lines span the gap
        ' between the washer faces.
        shape.point.X = CSng(x - d_bolt / 2)
        shape.point.Y = CSng(y)
        shape.point1.X = CSng(x - d_bolt / 2)
        shape.point1.Y = CSng(y1)
        vDXF.AddLine(shape)
        shape.Clear()
        shape.color = 1
        ' Right shank side, the mirror of the left one. With d_bolt = 12, x = 0, y = 40 and y1 = 0
        ' it runs from (6, 40) to (6, 0).
        shape.point.X = CSng(x + d_bolt / 2)
        shape.point.Y = CSng(y)
        shape.point1.X = CSng(x + d_bolt / 2)
        shape.point1.Y = CSng(y1)
        vDXF.AddLine(shape)
    End Sub

End Class
