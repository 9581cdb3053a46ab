Imports LicenseValidator.Validate
Imports System.Math
Imports EvlaVo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Geometry Functions"

    ''' <summary>
    ''' Draws one bolt assembly into vDXF as rectangles, arcs and lines, all in colour 1. The top
    ''' group stacks upward from (x, y): a rectangle tw_bolt high, a hexagon outline tn_bolt high,
    ''' then a thread outline. The bottom group hangs downward from (x1, y1): a rectangle tw_bolt
    ''' high, then a hexagon outline th_bolt high. Two vertical lines at x ± d_bolt/2 join y to y1.
    ''' The size comes from Connection.Data.Bolts.Type, not from the parameters. The fixed radii,
    ''' angles and thread steps below therefore fit only when the dimensions passed in belong to
    ''' that same size and are in the same length unit. vDXF only receives Add calls and is never
    ''' reassigned.
    ''' </summary>
    Private Sub Bolt2(ByRef vDXF As DXF.DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, _
    ByVal tw_bolt As Double, ByVal tn_bolt As Double, ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double)

        ' Coordinates for bolt thread
        Dim k1, k2, k3, k4, k5, k6, k7, k8, k9, k10, k11, k12, k13, k14, k15, k16, k17, k18, k19 As Double
        ' The k values are step lengths of the thread outline drawn above the nut. Each top branch
        ' assigns every one of them before drawing, so no value carries over between sizes. k1 to
        ' k15 step up the left flank and k17 to k32 step up the right flank; there is no k29, so
        ' that chain runs k28 then k30. k33 to k49 place the lines that cross the thread. When no
        ' size matches they keep their initial 0, but no code reads them in that case.
        Dim k20, k21, k22, k23, k24, k25, k26, k27, k28, k30, k31, k32, k33, k34, k35, k36, k37 As Double
        ' These locals belong to one call of Bolt2, so every call starts each k at 0 and no step
        ' value survives from one bolt to the next. Within a call only the matching top branch
        ' writes them. The head chain and the shank lines further down never read any k, so the
        ' bottom group does not depend on them at all.
        Dim k38, k39, k40, k41, k42, k43, k44, k45, k46, k47, k48, k49 As Double

        ' One DXFData is reused for every entity. Each entity starts with Clear() and then sets
        ' only the fields it uses. Dropping a Clear() would leave the previous entity's radius,
        ' angles or point1 in place for the next Add call.
        Dim dxfdata As New DXF.DXFData

        'Set initial values of all dxf variables. 
        dxfdata.Clear()

        ' Draw Bolt in top  plate ***--------
        '1. Draw Bolt Rectangle
        dxfdata.color = 1
        ' The rectangle is given by two opposite corners, (x − dw_bolt/2, y + tw_bolt) and (x +
        ' dw_bolt/2, y). It spans y to y + tw_bolt, which is why every nut coordinate below starts
        ' from y + tw_bolt. Example: dw_bolt = 24 and tw_bolt = 3 at (100, 50) give corners (88,
        ' 53) and (112, 50).
        dxfdata.point.X = CSng(x - dw_bolt / 2)
        ' Coordinates are computed in Double and narrowed to Single only when stored. A Single
        ' keeps about 7 significant digits, so near X = 10,000 the step between representable
        ' values is about 0.001.
        dxfdata.point.Y = CSng(y + tw_bolt)
        ' point.X and point1.X sit at x ∓ dw_bolt/2, so the rectangle is centred on x and its
        ' width does not depend on dn_bolt. If dw_bolt is less than 2·dn_bolt/√3, the nut's outer
        ' edge lines at x ± dn_bolt/√3 stand outside the rectangle's ends. For dn_bolt = 18 that
        ' happens for any dw_bolt under about 20.8.
        dxfdata.point1.X = CSng(x + dw_bolt / 2)
        ' point1.Y is the base line y. Both shank lines at the end of the method start at this
        ' same height, so the rectangle's lower edge and the shank tops meet without any joining
        ' line.
        dxfdata.point1.Y = CSng(y)
        ' AddRectangle receives only the two corners. A tw_bolt of 0 collapses the rectangle to a
        ' horizontal segment dw_bolt long, and the nut then stands directly on y, because every
        ' nut Y is y + tw_bolt plus something.
        vDXF.AddRectangle(dxfdata)

        '2. Draw Large Bolt
        Dim bolt_type As String = Connection.Data.Bolts.Type
        ' a_bolt is the radius of the arcs on the left outer face, r_bolt the radius on the right
        ' outer face, and m_bolt the radius on the middle face. r_bolt is always set equal to
        ' a_bolt, and the edge-line formulas use a_bolt on both sides. A separate value for r_bolt
        ' would leave the right-hand arcs ending away from the right-hand edge lines. All three
        ' stay 0 when no branch matches.
        Dim a_bolt, m_bolt, r_bolt As Double
        ' There is one branch per listed size, chosen by comparing the string. A Type outside M12,
        ' M16, M20, M22, M24, M27, M30 and M36 matches no branch. In that case the nut and thread
        ' (and, in the second chain, the head) are not drawn, while the two rectangles and the
        ' shank lines still are. Every branch draws the same set of entities with its own numbers.
        ' The M12 branch is annotated step by step; the other branches note only their numbers.
        If bolt_type = "M12" Then
            ' bolts 12
            a_bolt = 3.8
            ' Worked numbers for M12 (a_bolt 3.8, m_bolt 13.8, arcs 47–133 and 68–112). An outer
            ' arc ends 3.8 − 3.8·sin 47° ≈ 1.02 below the nut top. The middle arc ends 13.8 −
            ' 13.8·sin 68° ≈ 1.00 below it. So all three face curves end at about the same height.
            ' Change one radius or angle without the others and the curves end at different
            ' heights.
            m_bolt = 13.8
            r_bolt = a_bolt
            dxfdata.Clear()
            ' Each entity writes color = 1 straight after Clear(). Every entity therefore comes
            ' out in colour 1 whether or not Clear() itself resets the colour field, and a new
            ' entity needs these same two lines to match.
            dxfdata.color = 1
            ' The outer-face centre is dn_bolt/(2√3) + dn_bolt/(4√3) = 3·dn_bolt/(4√3) from x.
            ' That is halfway between the edge lines at dn_bolt/(2√3) and dn_bolt/√3. For dn_bolt
            ' = 18 the centre is 7.79, between 5.20 and 10.39. The arc's ends sit 3.8·cos 47° ≈
            ' 2.59 either side of the centre, at 5.20 and 10.38, so they land on the edge lines.
            ' In general they meet only when dn_bolt ≈ 4√3·a_bolt·cos(startAngle), which is about
            ' 17.96 here. a_bolt is a fixed number per size and does not scale with dn_bolt.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' The centre is one radius below the nut top, so the arc's highest point, at 90°,
            ' touches the top face line at y + tw_bolt + tn_bolt.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt)
            ' a_bolt is both this radius and the centre's drop below the top face, which is what
            ' puts the cap's peak exactly on the top face line. Taking the radius from any other
            ' value would lift the peak above that line or sink it below.
            dxfdata.radius = CSng(a_bolt)
            ' Angles are in degrees, and as in DXF the arc runs counterclockwise from startAngle
            ' to endAngle. 47 to 133 is an 86° span centred on 90°, which is the upper cap.
            ' Swapping the two values would draw the other 274° of the circle.
            dxfdata.startAngle = 47
            ' 133 = 180 − 47 mirrors the start angle about 90°, so both ends of the cap are at one
            ' height. The edge-line formula further down depends on this, because it gives the
            ' inner and the outer edge lines the same end height.
            dxfdata.endAngle = 133
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' The middle arc has no dn_bolt term in its centre or radius. A different dn_bolt
            ' moves the outer caps and all four edge lines, while this arc stays where it is; only
            ' m_bolt and the 68°/112° pair set its width and position.
            dxfdata.point.X = CSng(x)
            ' The middle face uses a much larger radius, centred m_bolt below the top, which gives
            ' a flatter curve. Its ends at 68° and 112° lie 13.8·cos 68° ≈ 5.17 either side of x.
            ' That is close to the inner edge lines at dn_bolt/(2√3), which are 5.20 for dn_bolt =
            ' 18.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - m_bolt)
            ' 68 and 112 mirror each other about 90° (180 − 68 = 112). The sweep is only 44°
            ' because the radius is large, so the curve stays shallow across the middle face
            ' instead of bulging down into the nut.
            dxfdata.startAngle = 68
            dxfdata.endAngle = 112
            ' The order of these assignments does not matter. Nothing reaches vDXF until the
            ' AddArc call that follows, and that call gets the finished centre, angles and radius
            ' together.
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' The right outer arc mirrors the left one about x. Its radius is r_bolt, which equals
            ' a_bolt, so both sides stay the same.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' The right cap's centre height matches the left one's only because r_bolt equals
            ' a_bolt. For dn_bolt = 18 its X is x + 7.79, the mirror of the left cap at x − 7.79.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - r_bolt)
            dxfdata.startAngle = 47
            dxfdata.endAngle = 133
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' The lower-left cap reuses the upper-left cap's X. Each outer face is thus closed top
            ' and bottom by two caps on one vertical through x − 3·dn_bolt/(4√3), with the edge
            ' lines filling the straight part between them.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' The lower arcs mirror the upper ones about the nut's mid-height. Their centres are
            ' a_bolt above the nut base y + tw_bolt, and their angles run from 227 = 180 + 47 to
            ' 313 = 360 − 47, so each lowest point touches y + tw_bolt. Changing one set of angles
            ' without the other breaks the symmetry and the match with the edge lines.
            dxfdata.point.Y = CSng(y + tw_bolt + a_bolt)
            dxfdata.startAngle = 227
            dxfdata.endAngle = 313
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' The lower middle centre is 13.8 above the nut base, which is above the nut top
            ' whenever tn_bolt is under 13.8. Only the short 248°–292° piece near the base is
            ' drawn, so the rest of that large circle never appears.
            dxfdata.point.Y = CSng(y + tw_bolt + m_bolt)
            ' The lower middle arc runs from 248 = 180 + 68 to 292 = 360 − 68, matching the upper
            ' middle arc.
            dxfdata.startAngle = 248
            dxfdata.endAngle = 292
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' The lower-right cap mirrors the lower-left one: centre at x + 3·dn_bolt/(4√3),
            ' r_bolt above the base, with the same 227°–313° angles.
            dxfdata.point.Y = CSng(y + tw_bolt + r_bolt)
            dxfdata.startAngle = 227
            dxfdata.endAngle = 313
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts 12
            dxfdata.Clear()
            dxfdata.color = 1
            ' Horizontal line along the nut's top face, from the left outer-face centre to the
            ' right one, where the outer arcs peak. No line is drawn at the nut base, because the
            ' rectangle's top edge already lies at y + tw_bolt.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' This height equals the upper caps' centre, y + tw_bolt + tn_bolt − a_bolt, plus
            ' their radius a_bolt. Each cap therefore meets the line at its single highest point,
            ' and the middle arc's peak lands on it the same way.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            ' The line stops at the right outer-face centre, x + 3·dn_bolt/(4√3), not at the
            ' corner x + dn_bolt/√3. Past that point the cap curves down onto the outer edge line,
            ' so the outline stays closed without the line running on to the corner.
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts 12
            dxfdata.Clear()
            dxfdata.color = 1
            ' Four vertical edge lines at x ± dn_bolt/√3 and x ± dn_bolt/(2√3). The factor
            ' Sin(θ)/(√2·√(1 − Cos θ)) equals cos(θ/2). Here θ is the arcs' sweep: 1.50098… rad is
            ' 86°, which is 133 − 47. So cos(θ/2) = cos 43° = sin 47°, and each end sits at
            ' exactly the height where the 47°/133° arcs end. Math.Sin and Math.Cos take radians
            ' while the arcs take degrees, so the sweep is written in radians here. If the arc
            ' angles change, this constant must change with them, or the edges and the curves come
            ' apart.
            dxfdata.point.X = CSng(x - dn_bolt / Sqrt(3))
            ' Worked for M12: 3.8 × cos 43° ≈ 3.8 × 0.7314 ≈ 2.78. The line starts 3.8 − 2.78 ≈
            ' 1.02 below the nut top and stops 1.02 above the nut base, which leaves both caps to
            ' the arcs. If tn_bolt is less than about 2.04, the two ends cross and the line is
            ' drawn with point above point1.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x - dn_bolt / Sqrt(3))
            ' point1 is the top formula with tn_bolt removed and the signs of the a_bolt terms
            ' flipped. This mirrors the end about the nut's mid-height. Its distance from the base
            ' depends only on a_bolt and the sweep, never on tn_bolt.
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' The inner edge lines use the same end heights. The inner ends of the outer arcs and
            ' both ends of the middle arc meet them, each about 1.0 from the top and the base.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            ' The inner edge lines take their end heights from a_bolt, although the middle arc, of
            ' radius m_bolt, also ends on them. That only works while m_bolt·(1 − sin 68°) stays
            ' close to a_bolt·(1 − sin 47°). Retuning m_bolt alone would leave a gap or an overlap
            ' at each inner edge.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right edge, the mirror of the inner-left one at x + dn_bolt/(2√3), which is
            ' 5.20 right of x for dn_bolt = 18.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right edge at x + dn_bolt/√3, 10.39 right of x for dn_bolt = 18. The four X
            ' values match a regular hexagon dn_bolt across flats, seen square-on to one flat. Its
            ' side is dn_bolt/√3, the middle face spans half a side either side of x, and the
            ' corners sit a full side out.
            dxfdata.point.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            ' Coordinates for bolt 12
            k1 = 0.4
            ' Thread steps for M12, in the drawing's length unit. The outline starts at the nut
            ' top, y + tw_bolt + tn_bolt. Its width comes from d_bolt, and its height comes only
            ' from these fixed numbers.
            k2 = 0.9
            ' k3 = 0.7 is the rise of the first outward step, which goes 0.9 right while climbing
            ' from 0.4 to 1.1 above the nut top.
            k3 = 0.7
            k4 = 0.9
            ' k5 = 1.1 is the rise of the step back onto the flank line, from 1.1 to 2.2. Outward
            ' steps rise 0.7 and inward ones rise 1.1, so the two sides of each tooth have
            ' different slopes.
            k5 = 1.1
            k6 = 0.5
            k7 = 0.9
            k8 = 0.7
            k9 = 0.9
            ' The second left tooth repeats the first exactly (k7 = k2, k8 = k3, k10 = k5, k11 =
            ' k6). The two teeth are congruent and start 2.3 apart in height, which is k3 + k5 +
            ' k6.
            k10 = 1.1
            k11 = 0.5
            k12 = 0.9
            k13 = 0.7
            ' k12 and k13 begin a third outward step, 0.7 across and 0.7 up. k14 and k15 then
            ' continue outward by another 0.7 while rising 1.2, so the left chain ends away from
            ' the flank instead of returning to it.
            k14 = 0.7
            k15 = 1.2
            k16 = 8.7
            k17 = 0.2
            k18 = 0.9
            k19 = 1.1
            ' On the right the first tooth rises 1.1 on the inward step (k19) and 0.7 on the
            ' outward one (k21). That is the reverse of the left's 0.7 then 1.1, so the two flanks
            ' are not mirror images in height.
            k20 = 0.9
            k21 = 0.7
            k22 = 0.5
            k23 = 0.9
            k24 = 1.1
            k25 = 0.9
            k26 = 0.7
            k27 = 0.5
            ' k28 = 1.0 and k31 = 0.6 take the right chain 1.6 in from its flank, while k12 + k14
            ' take the left chain 1.4 in. The end line's midpoint therefore sits 0.1 left of x.
            k28 = 1.0
            k30 = 1.1
            k31 = 0.6
            k32 = 1.0
            ' k33 = 4.2 equals k43 in every size. The wedge starts k33 right of the point after
            ' k12, which is the same run as between the feet of the two diagonals at the nut top.
            k33 = 4.2
            k34 = 2.6
            k35 = 0.5
            ' k36 equals k39, and k37 equals k40, in every size. Both crossing pairs therefore end
            ' on one vertical and drop by the same amount; a change to one of them has to be made
            ' to its partner too.
            k36 = 7.7
            k37 = 1.6
            k38 = 0.5
            k39 = 7.7
            k40 = 1.6
            k41 = 0.5
            k42 = 1.9
            k43 = 4.2
            k44 = 1.8
            ' k45 = 0.5 equals k6 in every size, so the lowest fan line ends as high above the nut
            ' top as the first straight run on the left flank is long.
            k45 = 0.5
            k46 = 2.3
            k47 = 2.8
            k48 = 4.5
            k49 = 5.0
            dxfdata.Clear()
            dxfdata.color = 1
            ' Left flank, drawn bottom to top as a chain: each segment starts where the previous
            ' one ended, so every coordinate repeats the running sums. Inserting a step means
            ' adding its k value to every later X or Y sum on this side.
            dxfdata.point.X = CSng(x - d_bolt / 2)
            ' Every thread Y is measured from y + tw_bolt + tn_bolt. A thicker nut or rectangle
            ' therefore lifts the whole outline without changing its shape, and tn_bolt = 0 stands
            ' the thread directly on the rectangle.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x - d_bolt / 2)
            ' The stub rises k1 = 0.4. Its top is where the first outward step and the first
            ' diagonal both start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' k2 = k4 and k7 = k9 (0.9 for M12). After each out-and-back pair the flank therefore
            ' returns to x − d_bolt/2, and the vertical runs k6 and k11 sit on that line. Unequal
            ' values would make the flank drift sideways, and every later point on this side would
            ' move with it.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2)
            ' This point is 0.9 right of the flank and 1.1 above the nut top. The second diagonal
            ' starts here and runs down to the nut top.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Back onto the flank line, since k2 − k4 = 0, at 0.4 + 0.7 + 1.1 = 2.2 above the nut
            ' top.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' The first straight run goes from 2.2 to 2.7 on x − d_bolt/2. The lower crossing pair
            ' starts from its two ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            ' Second outward step, 0.9 right at 2.7 + 0.7 = 3.4. The line that crosses to the
            ' right flank's first inner point starts here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Back onto the flank at 3.4 + 1.1 = 4.5.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Second straight run, from 4.5 to 5.0. The upper crossing pair starts from its two
            ' ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            ' Out by k12 = 0.7 to 5.7. This point starts the line to the right flank's second
            ' inner point and, 4.2 further right, the wedge.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' The last two left segments both step right, by k12 then k14. They end 0.7 + 1.2 =
            ' 1.9 inside the flank, 6.9 above the nut top.
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The last left point is k12 + k14 = 0.7 + 0.7 = 1.4 right of the flank, at 6.9 above
            ' the nut top. The end line starts from this same X and Y.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' The right flank is the same kind of chain, mirrored. It starts k17 = 0.2 above the
            ' nut top while the left starts k1 = 0.4, so the two flanks are offset in height by
            ' 0.2. k18 = k20 and k23 = k25 return it to x + d_bolt/2, in the same way as on the
            ' left.
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + d_bolt / 2)
            ' The right stub rises only k17 = 0.2. The lowest fan line and the first inward step
            ' both start at its top.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            ' First inward step: 0.9 in, up to 0.2 + 1.1 = 1.3. The crossing line from the left
            ' point at 3.4 ends here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Back out to x + d_bolt/2 (k18 = k20) at 1.3 + 0.7 = 2.0.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Straight run on the right flank line from 2.0 to 2.5. The second and third fan lines
            ' start from its two ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            ' Second inward step, 0.9 in at 2.5 + 1.1 = 3.6. The line from the left point at 5.7
            ' ends here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Back to the flank at 3.6 + 0.7 = 4.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Run from 4.3 to 4.8. The fourth and fifth fan lines start from its two ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            ' In by k28 = 1.0 while rising k30 = 1.1, to 4.8 + 1.1 = 5.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' The last two right segments both step inward, ending k28 + k31 = 1.6 inside the
            ' flank.
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            ' Last right point: 1.6 in and 5.9 + 1.0 = 6.9 up, where the end line finishes.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            '.............................
            dxfdata.Clear()
            dxfdata.color = 1
            ' End line joining the tops of both flanks. The left height is
            ' k1+k3+k5+k6+k8+k10+k11+k13+k15 = 6.9 and the right height is
            ' k17+k19+k21+k22+k24+k26+k27+k30+k32 = 6.9, so for M12 the line is level. In the
            ' other sizes the two sums differ by 0.1 (M16: 9.1 and 9.0), and the line tilts by
            ' that amount. Its ends sit 1.9 inside the left flank and 1.6 inside the right.
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            ' The end line runs from 1.4 inside the left flank to 1.6 inside the right. Its length
            ' is d_bolt − 3.0, which is 9.0 for d_bolt = 12.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' A diagonal from the left flank at height k1 down to the nut top, reaching it k42 =
            ' 1.9 to the right of the flank. k1 and k42 together set its slope: 0.4 down over 1.9
            ' across.
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' Both ends hang off x − d_bolt/2, so d_bolt only shifts this line sideways and never
            ' changes its slope. For d_bolt = 12 the foot is at x − 4.1.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' A second diagonal to the nut top. It starts from the first outer point, k2 right and
            ' k1 + k3 = 1.1 up, and meets the top k42 + k43 = 6.1 right of the flank. Both
            ' diagonals end on the nut's top face line, so they must stay shorter than d_bolt to
            ' end under the thread.
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            ' For d_bolt = 12 the foot is at x + 0.1, just right of the shank centre. The line
            ' falls 1.1 over 5.2 across.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42 + k43)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' A pair of lines leaving the left flank at the two ends of the vertical run k6, at
            ' heights k1+k3+k5+k6 = 2.7 and k1+k3+k5 = 2.2. Both end k39 = 7.7 to the right of x −
            ' d_bolt/2. The first drops k40 = 1.6. The second ends at its start + k6 − k40 − k41,
            ' which is also a drop of 1.6, because k41 = k6 in every size. The pair is therefore
            ' parallel and 0.5 apart; keep k41 equal to k6 if either one changes. The ends do not
            ' scale with d_bolt, so they stay inside the right flank only while d_bolt exceeds
            ' k39.
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            ' For d_bolt = 12 this end is at x + 1.7, 4.3 short of the right flank. The line falls
            ' from 2.7 to 1.1.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            ' The lower line of the pair runs from 2.2 at the flank to 2.7 − 1.6 − 0.5 = 0.6,
            ' directly under the upper line's end.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40 - k41)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' A line from the outer point after k7 to the right flank's first inner point. The
            ' start is 3.4 above the nut top and 0.9 right of the left flank. The end is k17 + k19
            ' = 1.3 above the nut top and k18 = 0.9 inside the right flank. It falls 2.1 across
            ' the shank.
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            ' The end X is x + d_bolt/2 − k18, which is tied to the right flank. Unlike the
            ' crossing pairs, this line stretches with d_bolt. For d_bolt = 12 it runs from x −
            ' 5.1 to x + 5.1.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            ' The same parallel-pair rule applies to the second vertical run. The lines start at
            ' the two ends of k11, at heights 5.0 and 4.5, both end k36 = 7.7 to the right, and
            ' both drop k37 = 1.6, because k38 = k11 in every size.
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            ' Upper line of the second pair: from 5.0 at the flank down to 3.4, ending 7.7 right
            ' of the flank, at x + 1.7 for d_bolt = 12.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            ' Lower line of the second pair: from 4.5 at the flank down to 5.0 − 1.6 − 0.5 = 2.9.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37 - k38)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' A line from the left point after k12 to the right point after k23. The start is 5.7
            ' above the nut top and 0.7 inside the left flank. The end is k17+k19+k21+k22+k24 =
            ' 3.6 above the nut top and 0.9 inside the right flank.
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' This line is also tied to the right flank, so its length follows d_bolt. For d_bolt
            ' = 12 it runs from x − 5.3 at 5.7 to x + 5.1 at 3.6. It drops the same 2.1 as the
            ' first crossing line, but over 0.2 more run, so the two are not quite parallel.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            ' Two short lines from one point, k33 = 4.2 beyond the left point after k12, which
            ' puts it 4.9 right of x − d_bolt/2 at height 5.7. One runs level for k34 = 2.6; the
            ' other ends k35 = 0.5 lower, so together they form a narrow wedge.
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The level line ends 4.9 + 2.6 = 7.5 right of the flank, 0.2 short of the vertical
            ' where both crossing pairs end.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            ' The sloped line ends 0.5 below the level one at the same X. The wedge is therefore
            ' 0.5 tall at its right end and closes to a point at its start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 - k35)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            ' Five lines from right-flank points. All five end on the vertical x + d_bolt/2 − k44,
            ' which is 1.8 inside the flank for M12. Their end heights above the nut top are k45,
            ' k46, k47, k48 and k49: 0.5, 2.3, 2.8, 4.5 and 5.0. Each end height is an absolute
            ' value, not a running sum of flank steps. Changing a right-flank step therefore moves
            ' the start of a line but not its end, and so changes its slope; for M12 each line
            ' rises 0.2 to 0.3 toward the inside.
            dxfdata.point.X = CSng(x + d_bolt / 2)
            ' The first fan line starts at the top of the right stub, the same point where the
            ' first inward step begins.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k45)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' x + d_bolt/2 − k18 + k20 reduces to x + d_bolt/2 because k18 = k20, so this start
            ' lies on the flank line at 2.0. The line rises 0.3 to 2.3 at the inset.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k46)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Starts at the top of the same run, 2.5, and rises 0.3 to 2.8.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k47)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Here − k23 + k25 cancels as well, so this start is on the flank at 4.3. The line
            ' rises 0.2 to 4.5.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k48)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Starts at 4.8, the top of the last run, and rises 0.2 to 5.0.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k49)
            vDXF.AddLine(dxfdata)
        ElseIf bolt_type = "M16" Then
            ' bolts 16
            a_bolt = 5.1
            ' M16 uses the M12 construction with a_bolt 5.1 and m_bolt 18.3, and the same 47°–133°
            ' and 68°–112° arcs. The outer arcs end 5.1·(1 − sin 47°) ≈ 1.37 below the top and the
            ' middle arc 18.3·(1 − sin 68°) ≈ 1.33 below it. The outer arcs meet the edge lines
            ' when dn_bolt ≈ 4√3·5.1·cos 47° ≈ 24.1.
            m_bolt = 18.3
            ' As in every top and head branch, r_bolt copies a_bolt, so the M16 right-hand caps
            ' also use radius 5.1.
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' For dn_bolt = 24 this centre is at x − 10.39. The cap's 47° and 133° ends land at x
            ' − 13.87 and x − 6.91, within 0.02 of the edge lines at x − 13.86 and x − 6.93.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 47
            dxfdata.endAngle = 133
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' The middle centre is 18.3 below the nut top, which is below the nut base whenever
            ' tn_bolt is less than 18.3. Only its top 44° is drawn.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - m_bolt)
            ' The middle arc's ends lie 18.3·cos 68° ≈ 6.86 either side of x. The outer arcs'
            ' inner ends lie at 2 × 5.1·cos 47° ≈ 6.96.
            dxfdata.startAngle = 68
            dxfdata.endAngle = 112
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Right cap centre: x + 10.39 for dn_bolt = 24, and 5.1 below the top, because r_bolt
            ' = a_bolt.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - r_bolt)
            dxfdata.startAngle = 47
            dxfdata.endAngle = 133
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left cap, centre 5.1 above the nut base, with 227°–313°, the mirror of
            ' 47°–133°.
            dxfdata.point.Y = CSng(y + tw_bolt + a_bolt)
            dxfdata.startAngle = 227
            dxfdata.endAngle = 313
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' Lower middle arc, centre 18.3 above the nut base, with 248°–292° as in M12.
            dxfdata.point.Y = CSng(y + tw_bolt + m_bolt)
            dxfdata.startAngle = 248
            dxfdata.endAngle = 292
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right cap, the mirror of the lower-left one at the right outer-face centre.
            dxfdata.point.Y = CSng(y + tw_bolt + r_bolt)
            dxfdata.startAngle = 227
            dxfdata.endAngle = 313
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Top face line; for dn_bolt = 24 it runs from x − 10.39 to x + 10.39.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / Sqrt(3))
            ' The sweep constant is the same 86° as M12, because the arc angles are the same. The
            ' edge lines run from 1.37 below the nut top to 1.37 above its base.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            ' Outer-left edge, at x − 13.86 for dn_bolt = 24. Its two ends stay in order only
            ' while tn_bolt is more than about 2 × 1.37 = 2.74.
            dxfdata.point1.X = CSng(x - dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left edge, at x − 6.93 for dn_bolt = 24, with the same end heights as the
            ' outer edge.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right edge, at x + 6.93 for dn_bolt = 24.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right edge, at x + 13.86 for dn_bolt = 24.
            dxfdata.point.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            ' Coordinates for bolt 16
            k1 = 0.5
            ' M16 thread steps. The left flank reaches 9.1 above the nut top and the right reaches
            ' 9.0, so the end line tilts by 0.1; it ends 2.2 and 2.1 inside the flanks. k41 = k6 =
            ' 0.6 and k38 = k11 = 0.6 keep the crossing pairs parallel; those pairs end 10.3 right
            ' of x − d_bolt/2 and drop 2.1. The diagonals meet the nut top at 2.6 and 8.2, and the
            ' right-side fan ends 2.3 inside the flank at heights 0.6, 3.0, 3.7, 6.1 and 6.7.
            k2 = 1.3
            k3 = 1.0
            k4 = 1.3
            ' An M16 left tooth rises 1.0 outward, then 1.4 back, then runs 0.6: 3.0 per tooth,
            ' against 2.3 for M12.
            k5 = 1.4
            k6 = 0.6
            k7 = 1.3
            k8 = 1.0
            k9 = 1.3
            k10 = 1.4
            k11 = 0.6
            k12 = 1.3
            k13 = 1.0
            k14 = 0.9
            ' The last left step goes 0.9 right and 1.6 up, taking the flank from 7.5 to 9.1.
            k15 = 1.6
            k16 = 11.7
            k17 = 0.2
            k18 = 1.3
            k19 = 1.4
            k20 = 1.3
            ' The right tooth rises 1.4 inward, then 1.0 outward, then runs 0.6. As in M12, this
            ' is reversed against the left.
            k21 = 1.0
            k22 = 0.6
            k23 = 1.3
            k24 = 1.4
            k25 = 1.3
            k26 = 1.0
            k27 = 0.6
            k28 = 1.3
            k30 = 1.5
            k31 = 0.8
            k32 = 1.3
            k33 = 5.6
            k34 = 3.4
            k35 = 0.6
            k36 = 10.3
            k37 = 2.1
            k38 = 0.6
            k39 = 10.3
            k40 = 2.1
            k41 = 0.6
            k42 = 2.6
            k43 = 5.6
            k44 = 2.3
            k45 = 0.6
            k46 = 3.0
            k47 = 3.7
            k48 = 6.1
            k49 = 6.7
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x - d_bolt / 2)
            ' The M16 left stub is k1 = 0.5, which is 0.3 longer than the right stub k17 = 0.2.
            ' This offset carries up both flanks.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2)
            ' Out 1.3 and up to 1.5. The second diagonal starts here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Back onto the flank at 1.5 + 1.4 = 2.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Run from 2.9 to 3.5. The lower crossing pair starts from its two ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            ' Out 1.3 to 4.5, where the first crossing line starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Back onto the flank at 5.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Run from 5.9 to 6.5. The upper crossing pair starts from its two ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            ' Out 1.3 to 7.5. The second crossing line starts here, and the wedge starts 5.6
            ' further right.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            ' Last left point: 1.3 + 0.9 = 2.2 right of the flank, at 9.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + d_bolt / 2)
            ' Right stub up to 0.2, the same height as for M12.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            ' In 1.3 and up to 1.6, where the first crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Back to the flank at 2.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Run from 2.6 to 3.2. The second and third fan lines start from its ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            ' In 1.3 to 4.6, where the second crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Back to the flank at 5.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Run from 5.6 to 6.2. The fourth and fifth fan lines start from its ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            ' In 1.3 while rising 1.5, to 7.7.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' Last right point: 2.1 in, at 9.0.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            '.............................
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' The end line falls 0.1, from 9.1 at the left to 9.0 at the right. For d_bolt = 16 it
            ' runs from x − 5.8 to x + 5.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' First diagonal: 0.5 down over 2.6, with its foot at x − 5.4 for d_bolt = 16.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            ' Second diagonal: from 1.3 right at 1.5 down to 8.2 right at the nut top, which is x
            ' + 0.2 for d_bolt = 16.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42 + k43)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            ' Upper line of the first pair: from 3.5 down to 1.4, ending at x + 2.3 for d_bolt =
            ' 16.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            ' Lower line: from 2.9 down to 3.5 − 2.1 − 0.6 = 0.8.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40 - k41)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            ' From 1.3 right at 4.5 to 1.3 inside the right flank at 1.6. That is a 2.9 drop over
            ' d_bolt − 2.6, which is 13.4 for d_bolt = 16.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            ' Upper line of the second pair: from 6.5 down to 4.4.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            ' Lower line: from 5.9 down to 6.5 − 2.1 − 0.6 = 3.8.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37 - k38)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' From 7.5 on the left to 4.6 on the right. Since k12 = k7, this line has the same run
            ' and the same 2.9 drop as the first crossing line, so for M16 the two are parallel.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The level wedge line runs from 1.3 + 5.6 = 6.9 to 10.3 right of the flank, at 7.5.
            ' Its end falls on the same vertical as the ends of the crossing pairs.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            ' The sloped partner ends 0.6 lower, at 6.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 - k35)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            ' First fan line: from the stub top at 0.2 to 2.3 in, at 0.6.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k45)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From the flank at 2.6, up 0.4 to 3.0.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k46)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 3.2, up 0.5 to 3.7.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k47)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 5.6, up 0.5 to 6.1.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k48)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 6.2, up 0.5 to 6.7.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k49)
            vDXF.AddLine(dxfdata)
        ElseIf bolt_type = "M20" Then
            ' bolts 20
            a_bolt = 6.4
            ' M20: a_bolt 6.4, m_bolt 23.2, outer arcs 48–132, middle 68–112. The outer arcs end
            ' 6.4·(1 − sin 48°) ≈ 1.64 below the top and the middle arc 23.2·(1 − sin 68°) ≈ 1.69
            ' below it. The outer arcs meet the edge lines when dn_bolt ≈ 4√3·6.4·cos 48° ≈ 29.7.
            m_bolt = 23.2
            ' r_bolt copies a_bolt = 6.4, so the right-hand M20 caps match the left.
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' For dn_bolt = 30 this centre is at x − 12.99. The cap's chord, 2 × 6.4·cos 48° ≈
            ' 8.56, is a little under the face width of 8.66, so each end stops about 0.05 short
            ' of its edge line.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            ' The outer arcs here start at 48°, one degree later than in M12 and M16. The sweep is
            ' therefore 84°, and the edge-line constant changes to match.
            dxfdata.startAngle = 48
            dxfdata.endAngle = 132
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' The middle centre is 23.2 below the nut top. Its ends at x ± 8.69 sit just outside
            ' the inner edge lines at x ± 8.66 for dn_bolt = 30.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - m_bolt)
            ' The middle arc's ends lie 23.2·cos 68° ≈ 8.69 either side of x. The outer arcs'
            ' inner ends lie at 2 × 6.4·cos 48° ≈ 8.56.
            dxfdata.startAngle = 68
            dxfdata.endAngle = 112
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Right cap centre, at x + 12.99 for dn_bolt = 30.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - r_bolt)
            dxfdata.startAngle = 48
            dxfdata.endAngle = 132
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left cap, 6.4 above the base. 228° and 312° are 180 + 48 and 360 − 48, so they
            ' match the 84° sweep of the upper caps.
            dxfdata.point.Y = CSng(y + tw_bolt + a_bolt)
            dxfdata.startAngle = 228
            dxfdata.endAngle = 312
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' Lower middle arc, 23.2 above the base, still 248°–292° because the middle angles do
            ' not change from M16.
            dxfdata.point.Y = CSng(y + tw_bolt + m_bolt)
            dxfdata.startAngle = 248
            dxfdata.endAngle = 292
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right cap, with the same 228°–312° pair.
            dxfdata.point.Y = CSng(y + tw_bolt + r_bolt)
            dxfdata.startAngle = 228
            dxfdata.endAngle = 312
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Top face line, at x ± 12.99 for dn_bolt = 30.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-left edge, at x − 17.32 for dn_bolt = 30.
            dxfdata.point.X = CSng(x - dn_bolt / Sqrt(3))
            ' 1.46608 rad is 84°. 6.4·cos 42° ≈ 4.76, so the edge lines stop 1.64 short of the top
            ' and the base.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            dxfdata.point1.X = CSng(x - dn_bolt / Sqrt(3))
            ' The lower end sits 1.64 above y + tw_bolt. Both ends stay in order only while
            ' tn_bolt is more than about 3.29.
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left edge, at x − 8.66 for dn_bolt = 30.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            dxfdata.point1.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right edge, at x + 8.66 for dn_bolt = 30.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right edge, at x + 17.32 for dn_bolt = 30.
            dxfdata.point.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            dxfdata.point1.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            vDXF.AddLine(dxfdata)
            ' Coordinates for bolt 20
            k1 = 0.6
            ' M20 thread steps. The left flank reaches 11.4 and the right 11.5; the end line ends
            ' 2.7 inside each flank. k41 = k6 and k38 = k11 (0.8) keep the crossing pairs
            ' parallel; they end 12.8 right of the left flank and drop 2.6. The diagonals meet the
            ' nut top at 3.2 and 10.2, and the fan ends 2.9 inside the right flank at 0.8, 3.8,
            ' 4.6, 7.6 and 8.4.
            k2 = 1.6
            k3 = 1.2
            k4 = 1.6
            ' An M20 tooth is 1.2 + 1.8 + 0.8 = 3.8 tall.
            k5 = 1.8
            k6 = 0.8
            k7 = 1.6
            k8 = 1.2
            k9 = 1.6
            k10 = 1.8
            k11 = 0.8
            k12 = 1.6
            k13 = 1.2
            k14 = 1.1
            ' The last left step goes 1.1 across and 2.0 up, from 9.4 to 11.4.
            k15 = 2.0
            k16 = 14.6
            k17 = 0.3
            k18 = 1.6
            k19 = 1.8
            k20 = 1.6
            k21 = 1.2
            k22 = 0.8
            k23 = 1.6
            k24 = 1.8
            k25 = 1.6
            k26 = 1.2
            k27 = 0.8
            ' k28 = 1.7 and k31 = 1.0 take the right end 2.7 in, matching the left's 1.6 + 1.1, so
            ' for d_bolt centred on x the M20 end line is centred too.
            k28 = 1.7
            k30 = 1.9
            k31 = 1.0
            k32 = 1.7
            k33 = 7.0
            k34 = 4.3
            k35 = 0.8
            k36 = 12.8
            k37 = 2.6
            k38 = 0.8
            k39 = 12.8
            k40 = 2.6
            k41 = 0.8
            k42 = 3.2
            k43 = 7.0
            k44 = 2.9
            k45 = 0.8
            k46 = 3.8
            k47 = 4.6
            k48 = 7.6
            k49 = 8.4
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x - d_bolt / 2)
            ' The left stub is k1 = 0.6, twice the right stub's 0.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2)
            ' Out 1.6, up to 1.8. The second diagonal starts here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Back onto the flank at 3.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Run from 3.6 to 4.4, where the lower crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            ' Out 1.6 to 5.6, where the first crossing line starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Back onto the flank at 7.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Run from 7.4 to 8.2, where the upper crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            ' Out 1.6 to 9.4, the start of the second crossing line and of the wedge.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            ' Last left point: 2.7 in, at 11.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + d_bolt / 2)
            ' Right stub up to 0.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            ' In 1.6 to 2.1, where the first crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Back at the flank at 3.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Run from 3.3 to 4.1, where the second and third fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            ' In 1.6 to 5.9, where the second crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Back at the flank at 7.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Run from 7.1 to 7.9, where the fourth and fifth fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            ' In 1.7 while rising 1.9, to 9.8.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' Last right point: 2.7 in, at 11.5.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            '.............................
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' For d_bolt = 20 the end line runs from x − 7.3 at 11.4 to x + 7.3 at 11.5, rising
            ' 0.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' First diagonal: 0.6 down over 3.2, with its foot at x − 6.8 for d_bolt = 20.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            ' Second diagonal: from 1.6 right at 1.8 to 10.2 right, which is x + 0.2 for d_bolt =
            ' 20.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42 + k43)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            ' Upper line of the first pair: from 4.4 down to 1.8, ending at x + 2.8 for d_bolt =
            ' 20.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            ' Lower line: from 3.6 down to 4.4 − 2.6 − 0.8 = 1.0.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40 - k41)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            ' From x − 8.4 at 5.6 to x + 8.4 at 2.1 for d_bolt = 20, a drop of 3.5.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            ' Upper line of the second pair: from 8.2 down to 5.6.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            ' Lower line: from 7.4 down to 4.8.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37 - k38)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' From x − 8.4 at 9.4 to x + 8.4 at 5.9. This is the same 3.5 drop over the same run,
            ' so it is parallel to the first crossing line.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The level wedge line runs from 1.6 + 7.0 = 8.6 to 12.9 right of the flank, at 9.4.
            ' Here its end is 0.1 beyond the 12.8 vertical where the crossing pairs end.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            ' The sloped partner ends 0.8 lower, at 8.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 - k35)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            ' First fan line: from the stub top at 0.3 to 2.9 in, at 0.8.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k45)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From the flank at 3.3 to 3.8.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k46)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 4.1 to 4.6.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k47)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 7.1 to 7.6.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k48)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 7.9 to 8.4. All five M20 fan lines rise 0.5.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k49)
            vDXF.AddLine(dxfdata)
        ElseIf bolt_type = "M22" Then
            ' bolts 22
            a_bolt = 8.8
            ' M22: a_bolt 8.8, m_bolt 32.2, outer arcs 52–128 (76°), middle 70–110. The outer arcs
            ' end 8.8·(1 − sin 52°) ≈ 1.87 below the top and the middle arc 32.2·(1 − sin 70°) ≈
            ' 1.94 below it. The outer arcs meet the edge lines when dn_bolt ≈ 4√3·8.8·cos 52° ≈
            ' 37.5.
            m_bolt = 32.2
            ' r_bolt copies a_bolt = 8.8, so the right-hand M22 caps match the left.
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' For dn_bolt = 36 this centre is at x − 15.59. The cap's chord, 2 × 8.8·cos 52° ≈
            ' 10.84, is wider than the 10.39 face, so each end overshoots its edge line by about
            ' 0.22.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt)
            ' The sweep narrows to 76° here, and the middle arc narrows to 70–110.
            dxfdata.startAngle = 52
            dxfdata.endAngle = 128
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' The middle centre is 32.2 below the top. For dn_bolt = 36 its ends at x ± 11.01 sit
            ' 0.62 outside the inner edge lines at x ± 10.39.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - m_bolt)
            ' The middle arc's ends lie 32.2·cos 70° ≈ 11.01 either side of x. The outer arcs'
            ' inner ends lie at 2 × 8.8·cos 52° ≈ 10.84.
            dxfdata.startAngle = 70
            dxfdata.endAngle = 110
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Right cap centre, at x + 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - r_bolt)
            dxfdata.startAngle = 52
            dxfdata.endAngle = 128
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left cap, 232°–308°, which is 180 + 52 to 360 − 52.
            dxfdata.point.Y = CSng(y + tw_bolt + a_bolt)
            dxfdata.startAngle = 232
            dxfdata.endAngle = 308
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' Lower middle arc, 250°–290°, the mirror of 70°–110°.
            dxfdata.point.Y = CSng(y + tw_bolt + m_bolt)
            dxfdata.startAngle = 250
            dxfdata.endAngle = 290
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right cap, with the same angles as the lower-left one.
            dxfdata.point.Y = CSng(y + tw_bolt + r_bolt)
            dxfdata.startAngle = 232
            dxfdata.endAngle = 308
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Top face line, at x ± 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-left edge, at x − 20.78 for dn_bolt = 36.
            dxfdata.point.X = CSng(x - dn_bolt / Sqrt(3))
            ' 1.32645 rad is 76°. 8.8·cos 38° ≈ 6.93, so the edge lines stop 1.87 from the top and
            ' the base.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            dxfdata.point1.X = CSng(x - dn_bolt / Sqrt(3))
            ' The lower end is 1.87 above the base. tn_bolt must be more than about 3.73 to keep
            ' the two ends in order.
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left edge, at x − 10.39 for dn_bolt = 36.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            dxfdata.point1.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right edge, at x + 10.39 for dn_bolt = 36.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right edge, at x + 20.78 for dn_bolt = 36.
            dxfdata.point.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            dxfdata.point1.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            vDXF.AddLine(dxfdata)
            ' Coordinates for bolt 22
            k1 = 0.7
            ' M22 thread steps. The left flank reaches 12.6 and the right 12.7; the end line ends
            ' 2.9 inside each flank. The crossing pairs end 14.1 right of the left flank and drop
            ' 2.8. The diagonals meet the nut top at 3.6 and 11.3, and the fan ends 3.2 inside the
            ' right flank at 0.9, 4.2, 5.1, 8.3 and 9.2.
            k2 = 1.7
            k3 = 1.3
            k4 = 1.7
            ' An M22 tooth is 1.3 + 2.0 + 0.9 = 4.2 tall.
            k5 = 2.0
            k6 = 0.9
            k7 = 1.7
            k8 = 1.3
            k9 = 1.7
            k10 = 2.0
            k11 = 0.9
            k12 = 1.7
            k13 = 1.3
            k14 = 1.2
            ' The last left step goes 1.2 across and 2.2 up, from 10.4 to 12.6.
            k15 = 2.2
            k16 = 16.1
            k17 = 0.3
            k18 = 1.7
            k19 = 2.0
            k20 = 1.7
            k21 = 1.3
            k22 = 0.9
            k23 = 1.7
            k24 = 2.0
            k25 = 1.7
            k26 = 1.3
            k27 = 0.9
            ' k28 + k31 = 1.8 + 1.1 = 2.9, matching the left's 1.7 + 1.2, so the end line is
            ' centred on x and rises 0.1 from left to right.
            k28 = 1.8
            k30 = 2.1
            k31 = 1.1
            k32 = 1.9
            k33 = 7.7
            k34 = 4.7
            k35 = 0.9
            k36 = 14.1
            k37 = 2.8
            k38 = 0.9
            k39 = 14.1
            k40 = 2.8
            k41 = 0.9
            k42 = 3.6
            k43 = 7.7
            k44 = 3.2
            k45 = 0.9
            k46 = 4.2
            k47 = 5.1
            k48 = 8.3
            k49 = 9.2
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x - d_bolt / 2)
            ' The left stub is 0.7; the right stub is 0.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2)
            ' Out 1.7, up to 2.0. The second diagonal starts here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Back onto the flank at 4.0.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Run from 4.0 to 4.9, where the lower crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            ' Out 1.7 to 6.2, where the first crossing line starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Back onto the flank at 8.2.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Run from 8.2 to 9.1, where the upper crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            ' Out 1.7 to 10.4, the start of the second crossing line and of the wedge.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            ' Last left point: 2.9 in, at 12.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + d_bolt / 2)
            ' Right stub up to 0.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            ' In 1.7 to 2.3, where the first crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Back at the flank at 3.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Run from 3.6 to 4.5, where the second and third fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            ' In 1.7 to 6.5, where the second crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Back at the flank at 7.8.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Run from 7.8 to 8.7, where the fourth and fifth fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            ' In 1.8 while rising 2.1, to 10.8.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' Last right point: 2.9 in, at 12.7.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            '.............................
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' For d_bolt = 22 the end line runs from x − 8.1 at 12.6 to x + 8.1 at 12.7.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' First diagonal: 0.7 down over 3.6, with its foot at x − 7.4 for d_bolt = 22.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            ' Second diagonal: from 1.7 right at 2.0 to 11.3 right, which is x + 0.3 for d_bolt =
            ' 22.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42 + k43)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            ' Upper line of the first pair: from 4.9 down to 2.1, ending at x + 3.1 for d_bolt =
            ' 22.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            ' Lower line: from 4.0 down to 1.2.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40 - k41)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            ' From x − 9.3 at 6.2 to x + 9.3 at 2.3 for d_bolt = 22, a drop of 3.9.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            ' Upper line of the second pair: from 9.1 down to 6.3.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            ' Lower line: from 8.2 down to 5.4.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37 - k38)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' From x − 9.3 at 10.4 to x + 9.3 at 6.5, parallel to the first crossing line.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The level wedge line runs from 1.7 + 7.7 = 9.4 to 14.1 right of the flank, at 10.4,
            ' and ends on the crossing pairs' vertical.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            ' The sloped partner ends 0.9 lower, at 9.5.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 - k35)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            ' First fan line: from the stub top at 0.3 to 3.2 in, at 0.9.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k45)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 3.6 to 4.2.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k46)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 4.5 to 5.1.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k47)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 7.8 to 8.3. Only the last two M22 fan lines rise 0.5; the first three rise 0.6.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k48)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 8.7 to 9.2.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k49)
            vDXF.AddLine(dxfdata)
        ElseIf bolt_type = "M24" Then
            ' bolts 24
            a_bolt = 8.8
            ' M24: a_bolt 8.8 as in M22, but m_bolt 32.1, outer arcs 50–130 (80°) and middle
            ' 70–110. The outer arcs end 8.8·(1 − sin 50°) ≈ 2.06 below the top and the middle arc
            ' 32.1·(1 − sin 70°) ≈ 1.94 below it. So here the outer curves end about 0.12 lower
            ' than the middle one. The outer arcs meet the edge lines when dn_bolt ≈ 4√3·8.8·cos
            ' 50° ≈ 39.2.
            m_bolt = 32.1
            ' r_bolt copies a_bolt = 8.8. M24 shares this radius with M22 and differs from it only
            ' in its angles and in m_bolt.
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' For dn_bolt = 36 this centre is at x − 15.59. The cap's chord, 2 × 8.8·cos 50° ≈
            ' 11.31, overshoots the 10.39 face, so each end lands about 0.46 past its edge line.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt)
            ' The outer sweep is 80° here. The edge-line constant below is set for 80° and must
            ' follow these two angles.
            dxfdata.startAngle = 50
            dxfdata.endAngle = 130
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' The middle centre is 32.1 below the top, 0.1 less than M22's 32.2, with the same
            ' 70°–110° angles.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - m_bolt)
            ' The middle arc's ends lie 32.1·cos 70° ≈ 10.98 either side of x. The outer arcs'
            ' inner ends lie at 2 × 8.8·cos 50° ≈ 11.31.
            dxfdata.startAngle = 70
            dxfdata.endAngle = 110
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Right cap centre, at x + 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - r_bolt)
            dxfdata.startAngle = 50
            dxfdata.endAngle = 130
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left cap, 230°–310°, which is 180 + 50 to 360 − 50.
            dxfdata.point.Y = CSng(y + tw_bolt + a_bolt)
            dxfdata.startAngle = 230
            dxfdata.endAngle = 310
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' Lower middle arc, 250°–290°.
            dxfdata.point.Y = CSng(y + tw_bolt + m_bolt)
            dxfdata.startAngle = 250
            dxfdata.endAngle = 290
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right cap, with the same angles.
            dxfdata.point.Y = CSng(y + tw_bolt + r_bolt)
            dxfdata.startAngle = 230
            dxfdata.endAngle = 310
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Top face line, at x ± 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-left edge, at x − 20.78 for dn_bolt = 36.
            dxfdata.point.X = CSng(x - dn_bolt / Sqrt(3))
            ' 1.39626 rad is 80°. 8.8·cos 40° ≈ 6.74, so the edge lines stop 2.06 from the top and
            ' the base.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x - dn_bolt / Sqrt(3))
            ' The lower end is 2.06 above the base. tn_bolt above about 4.12 keeps the two ends in
            ' order.
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left edge, at x − 10.39 for dn_bolt = 36.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right edge, at x + 10.39 for dn_bolt = 36.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right edge, at x + 20.78 for dn_bolt = 36.
            dxfdata.point.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            ' Coordinates for bolt 24
            k1 = 0.7
            ' M24 thread steps. The left flank reaches 13.5 and the right 13.6; the end line ends
            ' 3.3 and 3.2 inside the flanks. The crossing pairs end 14.1 right of the left flank
            ' and drop 3.1. The diagonals meet the nut top at 3.9 and 12.2, and the fan ends 3.5
            ' inside the right flank at 1.0, 4.5, 5.5, 9.1 and 10.0.
            k2 = 1.9
            k3 = 1.4
            k4 = 1.9
            ' An M24 tooth is 1.4 + 2.1 + 1.0 = 4.5 tall.
            k5 = 2.1
            k6 = 1.0
            k7 = 1.9
            k8 = 1.4
            k9 = 1.9
            k10 = 2.1
            k11 = 1.0
            k12 = 1.9
            k13 = 1.4
            k14 = 1.4
            ' The last left step goes 1.4 across and 2.4 up, from 11.1 to 13.5.
            k15 = 2.4
            k16 = 17.5
            k17 = 0.3
            k18 = 1.9
            k19 = 2.1
            k20 = 1.9
            k21 = 1.4
            k22 = 1.0
            k23 = 1.9
            k24 = 2.1
            k25 = 1.9
            k26 = 1.4
            k27 = 1.0
            ' k28 + k31 = 2.0 + 1.2 = 3.2, against 3.3 on the left, so the end line's midpoint is
            ' 0.05 right of x.
            k28 = 2.0
            k30 = 2.3
            k31 = 1.2
            k32 = 2.0
            k33 = 8.3
            k34 = 3.9
            k35 = 1.0
            k36 = 14.1
            k37 = 3.1
            k38 = 1.0
            k39 = 14.1
            k40 = 3.1
            k41 = 1.0
            k42 = 3.9
            k43 = 8.3
            k44 = 3.5
            k45 = 1.0
            k46 = 4.5
            k47 = 5.5
            k48 = 9.1
            k49 = 10.0
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x - d_bolt / 2)
            ' The left stub is 0.7; the right stub is 0.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2)
            ' Out 1.9, up to 2.1. The second diagonal starts here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Back onto the flank at 4.2.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Run from 4.2 to 5.2, where the lower crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            ' Out 1.9 to 6.6, where the first crossing line starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Back onto the flank at 8.7.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Run from 8.7 to 9.7, where the upper crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            ' Out 1.9 to 11.1, the start of the second crossing line and of the wedge.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            ' Last left point: 3.3 in, at 13.5.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + d_bolt / 2)
            ' Right stub up to 0.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            ' In 1.9 to 2.4, where the first crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Back at the flank at 3.8.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Run from 3.8 to 4.8, where the second and third fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            ' In 1.9 to 6.9, where the second crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Back at the flank at 8.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Run from 8.3 to 9.3, where the fourth and fifth fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            ' In 2.0 while rising 2.3, to 11.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' Last right point: 3.2 in, at 13.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            '.............................
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' For d_bolt = 24 the end line runs from x − 8.7 at 13.5 to x + 8.8 at 13.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' First diagonal: 0.7 down over 3.9, with its foot at x − 8.1 for d_bolt = 24.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            ' Second diagonal: from 1.9 right at 2.1 to 12.2 right, which is x + 0.2 for d_bolt =
            ' 24.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42 + k43)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            ' Upper line of the first pair: from 5.2 down to 2.1. k39 is 14.1, the same as for
            ' M22, so for d_bolt = 24 the pairs end at x + 2.1, nearer the centre than M22's x +
            ' 3.1.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            ' Lower line: from 4.2 down to 1.1.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40 - k41)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            ' From x − 10.1 at 6.6 to x + 10.1 at 2.4 for d_bolt = 24, a drop of 4.2.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            ' Upper line of the second pair: from 9.7 down to 6.6.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            ' Lower line: from 8.7 down to 5.6.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37 - k38)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' From x − 10.1 at 11.1 to x + 10.1 at 6.9, parallel to the first crossing line.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The level wedge line runs from 1.9 + 8.3 = 10.2 to 14.1 right of the flank, at 11.1.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            ' The sloped partner ends 1.0 lower, at 10.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 - k35)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            ' First fan line: from the stub top at 0.3 to 3.5 in, at 1.0.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k45)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 3.8 to 4.5.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k46)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 4.8 to 5.5.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k47)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 8.3 to 9.1. This is the one M24 fan line that rises 0.8; the other four rise
            ' 0.7.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k48)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 9.3 to 10.0.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k49)
            vDXF.AddLine(dxfdata)
        ElseIf bolt_type = "M27" Then
            ' bolts 27
            a_bolt = 10.0
            ' M27: a_bolt 10.0, m_bolt 36.6, outer arcs 51–129 (78°), middle 70–110. The outer
            ' arcs end 10·(1 − sin 51°) ≈ 2.23 below the top and the middle arc 36.6·(1 − sin 70°)
            ' ≈ 2.21 below it. The outer arcs meet the edge lines when dn_bolt ≈ 4√3·10·cos 51° ≈
            ' 43.6.
            m_bolt = 36.6
            ' r_bolt copies a_bolt = 10.0, so the right-hand M27 caps match the left.
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' For dn_bolt = 41 this centre is at x − 17.75. The cap's chord, 2 × 10·cos 51° ≈
            ' 12.59, is wider than the 11.84 face, so each end lands about 0.38 past its edge
            ' line.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt)
            ' The outer sweep is 78° here, and the edge-line constant below matches it.
            dxfdata.startAngle = 51
            dxfdata.endAngle = 129
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' The middle centre is 36.6 below the top. Its ends at x ± 12.52 sit 0.68 outside the
            ' inner edges at x ± 11.84 for dn_bolt = 41.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - m_bolt)
            ' The middle arc's ends lie 36.6·cos 70° ≈ 12.52 either side of x. The outer arcs'
            ' inner ends lie at 2 × 10·cos 51° ≈ 12.59.
            dxfdata.startAngle = 70
            dxfdata.endAngle = 110
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Right cap centre, at x + 17.75 for dn_bolt = 41.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - r_bolt)
            dxfdata.startAngle = 51
            dxfdata.endAngle = 129
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left cap, 231°–309°, which is 180 + 51 to 360 − 51.
            dxfdata.point.Y = CSng(y + tw_bolt + a_bolt)
            dxfdata.startAngle = 231
            dxfdata.endAngle = 309
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' Lower middle arc, 250°–290°.
            dxfdata.point.Y = CSng(y + tw_bolt + m_bolt)
            dxfdata.startAngle = 250
            dxfdata.endAngle = 290
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right cap, with the same angles.
            dxfdata.point.Y = CSng(y + tw_bolt + r_bolt)
            dxfdata.startAngle = 231
            dxfdata.endAngle = 309
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Top face line, at x ± 17.75 for dn_bolt = 41.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-left edge, at x − 23.67 for dn_bolt = 41.
            dxfdata.point.X = CSng(x - dn_bolt / Sqrt(3))
            ' 1.36136 rad is 78°. 10·cos 39° ≈ 7.77, so the edge lines stop 2.23 from the top and
            ' the base.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            dxfdata.point1.X = CSng(x - dn_bolt / Sqrt(3))
            ' The lower end is 2.23 above the base. tn_bolt above about 4.46 keeps the two ends in
            ' order.
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left edge, at x − 11.84 for dn_bolt = 41.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            dxfdata.point1.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right edge, at x + 11.84 for dn_bolt = 41.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right edge, at x + 23.67 for dn_bolt = 41.
            dxfdata.point.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            dxfdata.point1.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            vDXF.AddLine(dxfdata)
            ' Coordinates for bolt 27
            k1 = 0.8
            ' M27 thread steps. The left flank reaches 15.3 and the right 15.4; the end line ends
            ' 3.6 inside each flank. The crossing pairs end 17.3 right of the left flank and drop
            ' 3.5. The diagonals meet the nut top at 4.4 and 13.8, and the fan ends 3.9 inside the
            ' right flank at 1.1, 5.1, 6.2, 10.2 and 11.3.
            k2 = 2.1
            k3 = 1.6
            k4 = 2.1
            ' An M27 tooth is 1.6 + 2.4 + 1.1 = 5.1 tall.
            k5 = 2.4
            k6 = 1.1
            k7 = 2.1
            k8 = 1.6
            k9 = 2.1
            k10 = 2.4
            k11 = 1.1
            k12 = 2.1
            k13 = 1.6
            k14 = 1.5
            ' The last left step goes 1.5 across and 2.7 up, from 12.6 to 15.3.
            k15 = 2.7
            k16 = 19.7
            k17 = 0.4
            k18 = 2.1
            k19 = 2.4
            k20 = 2.1
            k21 = 1.6
            k22 = 1.1
            k23 = 2.1
            k24 = 2.4
            k25 = 2.1
            k26 = 1.6
            k27 = 1.1
            ' k28 + k31 = 2.2 + 1.4 = 3.6, equal to k12 + k14, so the end line is centred on x and
            ' rises 0.1.
            k28 = 2.2
            k30 = 2.5
            k31 = 1.4
            k32 = 2.3
            k33 = 9.4
            k34 = 5.8
            k35 = 1.1
            k36 = 17.3
            k37 = 3.5
            k38 = 1.1
            k39 = 17.3
            k40 = 3.5
            k41 = 1.1
            k42 = 4.4
            k43 = 9.4
            k44 = 3.9
            k45 = 1.1
            k46 = 5.1
            k47 = 6.2
            k48 = 10.2
            k49 = 11.3
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x - d_bolt / 2)
            ' The left stub is 0.8; the right stub is 0.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2)
            ' Out 2.1, up to 2.4. The second diagonal starts here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Back onto the flank at 4.8.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Run from 4.8 to 5.9, where the lower crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            ' Out 2.1 to 7.5, where the first crossing line starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Back onto the flank at 9.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Run from 9.9 to 11.0, where the upper crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            ' Out 2.1 to 12.6, the start of the second crossing line and of the wedge.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            ' Last left point: 3.6 in, at 15.3.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + d_bolt / 2)
            ' Right stub up to 0.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            ' In 2.1 to 2.8, where the first crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Back at the flank at 4.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Run from 4.4 to 5.5, where the second and third fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            ' In 2.1 to 7.9, where the second crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Back at the flank at 9.5.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Run from 9.5 to 10.6, where the fourth and fifth fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            ' In 2.2 while rising 2.5, to 13.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' Last right point: 3.6 in, at 15.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            '.............................
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' For d_bolt = 27 the end line runs from x − 9.9 at 15.3 to x + 9.9 at 15.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' First diagonal: 0.8 down over 4.4, with its foot at x − 9.1 for d_bolt = 27.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            ' Second diagonal: from 2.1 right at 2.4 to 13.8 right, which is x + 0.3 for d_bolt =
            ' 27.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42 + k43)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            ' Upper line of the first pair: from 5.9 down to 2.4, ending at x + 3.8 for d_bolt =
            ' 27.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            ' Lower line: from 4.8 down to 1.3.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40 - k41)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            ' From x − 11.4 at 7.5 to x + 11.4 at 2.8 for d_bolt = 27, a drop of 4.7.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            ' Upper line of the second pair: from 11.0 down to 7.5.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            ' Lower line: from 9.9 down to 6.4.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37 - k38)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' From x − 11.4 at 12.6 to x + 11.4 at 7.9, parallel to the first crossing line.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The level wedge line runs from 2.1 + 9.4 = 11.5 to 17.3 right of the flank, at 12.6,
            ' and ends on the crossing pairs' vertical.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            ' The sloped partner ends 1.1 lower, at 11.5.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 - k35)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            ' First fan line: from the stub top at 0.4 to 3.9 in, at 1.1.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k45)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 4.4 to 5.1.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k46)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 5.5 to 6.2.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k47)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 9.5 to 10.2.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k48)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 10.6 to 11.3. All five M27 fan lines rise 0.7.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k49)
            vDXF.AddLine(dxfdata)
        ElseIf bolt_type = "M30" Then
            ' bolts 30
            a_bolt = 10.8
            ' M30: a_bolt 10.8, m_bolt 45.7, outer arcs 50–130 (80°, the same constant as M24),
            ' middle 71–109. The outer arcs end 10.8·(1 − sin 50°) ≈ 2.53 below the top and the
            ' middle arc 45.7·(1 − sin 71°) ≈ 2.49 below it. The outer arcs meet the edge lines
            ' when dn_bolt ≈ 4√3·10.8·cos 50° ≈ 48.1.
            m_bolt = 45.7
            ' r_bolt copies a_bolt = 10.8, so the right-hand M30 caps match the left.
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' For dn_bolt = 46 this centre is at x − 19.92. The cap's chord, 2 × 10.8·cos 50° ≈
            ' 13.88, is wider than the 13.28 face, so each end lands about 0.30 past its edge
            ' line.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt)
            ' The outer sweep is 80° here, as in M24.
            dxfdata.startAngle = 50
            dxfdata.endAngle = 130
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' The middle centre is 45.7 below the top. Its ends at x ± 14.88 sit 1.60 outside the
            ' inner edges at x ± 13.28 for dn_bolt = 46, a larger gap than in any smaller size.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - m_bolt)
            ' The middle arc's ends lie 45.7·cos 71° ≈ 14.88 either side of x. The outer arcs'
            ' inner ends lie at 2 × 10.8·cos 50° ≈ 13.88, so the middle curve reaches about 1.0
            ' further out on each side.
            dxfdata.startAngle = 71
            dxfdata.endAngle = 109
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Right cap centre, at x + 19.92 for dn_bolt = 46.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - r_bolt)
            dxfdata.startAngle = 50
            dxfdata.endAngle = 130
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left cap, 230°–310°.
            dxfdata.point.Y = CSng(y + tw_bolt + a_bolt)
            dxfdata.startAngle = 230
            dxfdata.endAngle = 310
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' Lower middle arc, 251°–289°, the mirror of 71°–109°.
            dxfdata.point.Y = CSng(y + tw_bolt + m_bolt)
            dxfdata.startAngle = 251
            dxfdata.endAngle = 289
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right cap, with the same angles.
            dxfdata.point.Y = CSng(y + tw_bolt + r_bolt)
            dxfdata.startAngle = 230
            dxfdata.endAngle = 310
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Top face line, at x ± 19.92 for dn_bolt = 46.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-left edge, at x − 26.56 for dn_bolt = 46.
            dxfdata.point.X = CSng(x - dn_bolt / Sqrt(3))
            ' 80° again. 10.8·cos 40° ≈ 8.27, so the edge lines stop 2.53 from the top and the
            ' base.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x - dn_bolt / Sqrt(3))
            ' The lower end is 2.53 above the base. tn_bolt above about 5.05 keeps the two ends in
            ' order.
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left edge, at x − 13.28 for dn_bolt = 46.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right edge, at x + 13.28 for dn_bolt = 46.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right edge, at x + 26.56 for dn_bolt = 46.
            dxfdata.point.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            ' Coordinates for bolt 30
            k1 = 0.9
            ' M30 thread steps. The left flank reaches 17.2 and the right 17.1; the end line ends
            ' 4.1 inside each flank. The crossing pairs end 19.2 right of the left flank and drop
            ' 3.9. The diagonals meet the nut top at 4.8 and 15.2, and the fan ends 4.4 inside the
            ' right flank at 1.2, 5.7, 6.9, 11.4 and 12.6.
            k2 = 2.4
            k3 = 1.8
            k4 = 2.4
            ' An M30 tooth is 1.8 + 2.7 + 1.2 = 5.7 tall.
            k5 = 2.7
            k6 = 1.2
            k7 = 2.4
            k8 = 1.8
            k9 = 2.4
            k10 = 2.7
            k11 = 1.2
            k12 = 2.4
            k13 = 1.8
            k14 = 1.7
            ' The last left step goes 1.7 across and 3.1 up, from 14.1 to 17.2.
            k15 = 3.1
            k16 = 21.9
            k17 = 0.4
            k18 = 2.4
            k19 = 2.7
            k20 = 2.4
            k21 = 1.8
            k22 = 1.2
            k23 = 2.4
            k24 = 2.7
            k25 = 2.4
            k26 = 1.8
            k27 = 1.2
            ' k28 + k31 = 2.5 + 1.6 = 4.1, equal to k12 + k14, so the end line is centred on x and
            ' falls 0.1.
            k28 = 2.5
            k30 = 2.8
            k31 = 1.6
            k32 = 2.5
            k33 = 10.4
            k34 = 6.4
            k35 = 1.2
            k36 = 19.2
            k37 = 3.9
            k38 = 1.2
            k39 = 19.2
            k40 = 3.9
            k41 = 1.2
            k42 = 4.8
            k43 = 10.4
            k44 = 4.4
            k45 = 1.2
            k46 = 5.7
            k47 = 6.9
            k48 = 11.4
            k49 = 12.6
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x - d_bolt / 2)
            ' The left stub is 0.9; the right stub is 0.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2)
            ' Out 2.4, up to 2.7. The second diagonal starts here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Back onto the flank at 5.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Run from 5.4 to 6.6, where the lower crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            ' Out 2.4 to 8.4, where the first crossing line starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Back onto the flank at 11.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Run from 11.1 to 12.3, where the upper crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            ' Out 2.4 to 14.1, the start of the second crossing line and of the wedge.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            ' Last left point: 4.1 in, at 17.2.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + d_bolt / 2)
            ' Right stub up to 0.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            ' In 2.4 to 3.1, where the first crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Back at the flank at 4.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Run from 4.9 to 6.1, where the second and third fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            ' In 2.4 to 8.8, where the second crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Back at the flank at 10.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Run from 10.6 to 11.8, where the fourth and fifth fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            ' In 2.5 while rising 2.8, to 14.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' Last right point: 4.1 in, at 17.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            '.............................
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' For d_bolt = 30 the end line runs from x − 10.9 at 17.2 to x + 10.9 at 17.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' First diagonal: 0.9 down over 4.8, with its foot at x − 10.2 for d_bolt = 30.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            ' Second diagonal: from 2.4 right at 2.7 to 15.2 right, which is x + 0.2 for d_bolt =
            ' 30.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42 + k43)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            ' Upper line of the first pair: from 6.6 down to 2.7, ending at x + 4.2 for d_bolt =
            ' 30.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            ' Lower line: from 5.4 down to 1.5.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40 - k41)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            ' From x − 12.6 at 8.4 to x + 12.6 at 3.1 for d_bolt = 30, a drop of 5.3.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            ' Upper line of the second pair: from 12.3 down to 8.4.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            ' Lower line: from 11.1 down to 7.2.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37 - k38)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' From x − 12.6 at 14.1 to x + 12.6 at 8.8, parallel to the first crossing line.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The level wedge line runs from 2.4 + 10.4 = 12.8 to 19.2 right of the flank, at
            ' 14.1, and ends on the crossing pairs' vertical.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            ' The sloped partner ends 1.2 lower, at 12.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 - k35)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            ' First fan line: from the stub top at 0.4 to 4.4 in, at 1.2.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k45)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 4.9 to 5.7.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k46)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' From 6.1 to 6.9.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k47)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 10.6 to 11.4.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k48)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' From 11.8 to 12.6. All five M30 fan lines rise 0.8.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k49)
            vDXF.AddLine(dxfdata)
        ElseIf bolt_type = "M36" Then
            ' bolts 36
            a_bolt = 14.2
            ' M36: a_bolt 14.2, m_bolt 52.9, outer arcs 55–125 (70°), middle 72–108. The outer
            ' arcs end 14.2·(1 − sin 55°) ≈ 2.57 below the top and the middle arc 52.9·(1 − sin
            ' 72°) ≈ 2.59 below it. The outer arcs meet the edge lines when dn_bolt ≈ 4√3·14.2·cos
            ' 55° ≈ 56.4.
            m_bolt = 52.9
            ' r_bolt copies a_bolt = 14.2, the largest outer radius of all sizes.
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' For dn_bolt = 55 this centre is at x − 23.82. The cap's chord, 2 × 14.2·cos 55° ≈
            ' 16.29, is wider than the 15.88 face, so each end lands about 0.21 past its edge
            ' line.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt)
            ' The outer sweep is 70° here, the narrowest of all sizes, and the edge-line constant
            ' below matches it.
            dxfdata.startAngle = 55
            dxfdata.endAngle = 125
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' The middle centre is 52.9 below the top. Its ends at x ± 16.35 sit 0.47 outside the
            ' inner edges at x ± 15.88 for dn_bolt = 55.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - m_bolt)
            ' The middle arc's ends lie 52.9·cos 72° ≈ 16.35 either side of x. The outer arcs'
            ' inner ends lie at 2 × 14.2·cos 55° ≈ 16.29.
            dxfdata.startAngle = 72
            dxfdata.endAngle = 108
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Right cap centre, at x + 23.82 for dn_bolt = 55.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - r_bolt)
            dxfdata.startAngle = 55
            dxfdata.endAngle = 125
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left cap, 235°–305°, which is 180 + 55 to 360 − 55.
            dxfdata.point.Y = CSng(y + tw_bolt + a_bolt)
            dxfdata.startAngle = 235
            dxfdata.endAngle = 305
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x)
            ' Lower middle arc, 252°–288°, the mirror of 72°–108°.
            dxfdata.point.Y = CSng(y + tw_bolt + m_bolt)
            dxfdata.startAngle = 252
            dxfdata.endAngle = 288
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right cap, with the same angles.
            dxfdata.point.Y = CSng(y + tw_bolt + r_bolt)
            dxfdata.startAngle = 235
            dxfdata.endAngle = 305
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Top face line, at x ± 23.82 for dn_bolt = 55.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-left edge, at x − 31.75 for dn_bolt = 55.
            dxfdata.point.X = CSng(x - dn_bolt / Sqrt(3))
            ' 1.22173 rad is 70°. 14.2·cos 35° ≈ 11.63, so the edge lines stop 2.57 from the top
            ' and the base.
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            dxfdata.point1.X = CSng(x - dn_bolt / Sqrt(3))
            ' The lower end is 2.57 above the base. tn_bolt above about 5.14 keeps the two ends in
            ' order.
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left edge, at x − 15.88 for dn_bolt = 55.
            dxfdata.point.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            dxfdata.point1.X = CSng(x - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right edge, at x + 15.88 for dn_bolt = 55.
            dxfdata.point.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            dxfdata.point1.X = CSng(x + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right edge, at x + 31.75 for dn_bolt = 55.
            dxfdata.point.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt - a_bolt + a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            dxfdata.point1.X = CSng(x + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y + tw_bolt + a_bolt - a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            vDXF.AddLine(dxfdata)
            ' Coordinates for bolt 36
            k1 = 0.9
            ' Every k value here equals the M30 value. The thread outline above an M36 nut
            ' therefore has the M30 step heights (17.2 left, 17.1 right), and only its width
            ' changes, through d_bolt. The two sets are separate literals, so editing one leaves
            ' the other unchanged.
            k2 = 2.4
            k3 = 1.8
            k4 = 2.4
            ' The tooth is 1.8 + 2.7 + 1.2 = 5.7, the same as for M30, so the teeth keep their M30
            ' spacing while the flanks move apart with d_bolt.
            k5 = 2.7
            k6 = 1.2
            k7 = 2.4
            k8 = 1.8
            k9 = 2.4
            k10 = 2.7
            k11 = 1.2
            k12 = 2.4
            k13 = 1.8
            k14 = 1.7
            k15 = 3.1
            k16 = 21.9
            k17 = 0.4
            k18 = 2.4
            k19 = 2.7
            k20 = 2.4
            k21 = 1.8
            k22 = 1.2
            k23 = 2.4
            k24 = 2.7
            k25 = 2.4
            k26 = 1.8
            k27 = 1.2
            k28 = 2.5
            k30 = 2.8
            k31 = 1.6
            k32 = 2.5
            k33 = 10.4
            k34 = 6.4
            k35 = 1.2
            k36 = 19.2
            k37 = 3.9
            k38 = 1.2
            k39 = 19.2
            k40 = 3.9
            k41 = 1.2
            k42 = 4.8
            k43 = 10.4
            k44 = 4.4
            k45 = 1.2
            k46 = 5.7
            k47 = 6.9
            k48 = 11.4
            k49 = 12.6
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x - d_bolt / 2)
            ' The left stub is 0.9 and the right 0.4, as for M30.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2)
            ' Out 2.4, up to 2.7. The second diagonal starts here.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Back onto the flank at 5.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4)
            ' Run from 5.4 to 6.6, where the lower crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            ' Out 2.4 to 8.4, where the first crossing line starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Back onto the flank at 11.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            ' Run from 11.1 to 12.3, where the upper crossing pair starts.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            ' Out 2.4 to 14.1, the start of the second crossing line and of the wedge.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            ' Last left point: 4.1 in, at 17.2.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt)
            dxfdata.point1.X = CSng(x + d_bolt / 2)
            ' Right stub up to 0.4.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            ' In 2.4 to 3.1, where the first crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Back at the flank at 4.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20)
            ' Run from 4.9 to 6.1, where the second and third fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            ' In 2.4 to 8.8, where the second crossing line ends.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Back at the flank at 10.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            ' Run from 10.6 to 11.8, where the fourth and fifth fan lines start.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            ' In 2.5 while rising 2.8, to 14.6.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' Last right point: 4.1 in, at 17.1.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            '.............................
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k14)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 + k15)
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25 - k28 - k31)
            ' For d_bolt = 36 the end line runs from x − 13.9 at 17.2 to x + 13.9 at 17.1, 6.0
            ' longer than the M30 line at d_bolt = 30.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27 + k30 + k32)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1)
            ' First diagonal: 0.9 down over 4.8, with its foot at x − 13.2 for d_bolt = 36.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3)
            ' For d_bolt = 36 the foot is at x − 2.8, left of the shank centre. With d_bolt equal
            ' to the size number, the smaller sizes put this foot within 0.3 right of x.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k42 + k43)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6)
            ' Upper line of the first pair: from 6.6 down to 2.7, ending 19.2 right of the flank.
            ' For d_bolt = 36 that is x + 1.2, 16.8 short of the right flank.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5)
            ' Lower line: from 5.4 down to 1.5.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k39)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 - k40 - k41)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8)
            ' From x − 15.6 at 8.4 to x + 15.6 at 3.1 for d_bolt = 36. It has the same 5.3 drop as
            ' M30 over a longer run, so it is shallower.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11)
            ' Upper line of the second pair: from 12.3 down to 8.4.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10)
            ' Lower line: from 11.1 down to 7.2.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k36)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 - k37 - k38)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' From x − 15.6 at 14.1 to x + 15.6 at 8.8, parallel to the first crossing line.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k18 + k20 - k23)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            ' The level wedge line runs from 12.8 to 19.2 right of the flank, at 14.1, which is x
            ' − 5.2 to x + 1.2 for d_bolt = 36.
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13)
            dxfdata.point1.X = CSng(x - d_bolt / 2 + k2 - k4 + k7 - k9 + k12 + k33 + k34)
            ' The sloped partner ends 1.2 lower, at 12.9.
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k1 + k3 + k5 + k6 + k8 + k10 + k11 + k13 - k35)
            vDXF.AddLine(dxfdata)
            'Line
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17)
            ' The fan inset is tied to the right flank, so for d_bolt = 36 all five fan ends are
            ' at x + 13.6. The first one runs from 0.4 to 1.2.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k45)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21)
            ' From 4.9 to 5.7.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k46)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22)
            ' From 6.1 to 6.9.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k47)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26)
            ' From 10.6 to 11.4.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k48)
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x + d_bolt / 2 - k18 + k20 - k23 + k25)
            dxfdata.point.Y = CSng(y + tw_bolt + tn_bolt + k17 + k19 + k21 + k22 + k24 + k26 + k27)
            ' From 11.8 to 12.6, each rising 0.8 as for M30.
            dxfdata.point1.X = CSng(x + d_bolt / 2 - k44)
            dxfdata.point1.Y = CSng(y + tw_bolt + tn_bolt + k49)
            vDXF.AddLine(dxfdata)
        End If

        ' Draw Bolt in bottom  plate ***---------
        dxfdata.Clear()
        dxfdata.color = 1
        ' The bottom rectangle hangs below y1, with corners (x1 − dw_bolt/2, y1) and (x1 +
        ' dw_bolt/2, y1 − tw_bolt). The head below it starts at y1 − tw_bolt. It uses the same
        ' dw_bolt and tw_bolt as the top rectangle.
        dxfdata.point.X = CSng(x1 - dw_bolt / 2)
        ' point.Y = y1 is this rectangle's top edge, the height where both shank lines end.
        dxfdata.point.Y = CSng(y1)
        dxfdata.point1.X = CSng(x1 + dw_bolt / 2)
        ' point1.Y = y1 − tw_bolt puts the rectangle below y1, while the top rectangle sits above
        ' y. For y1 = 20 and tw_bolt = 3 it spans 17 to 20.
        dxfdata.point1.Y = CSng(y1 - tw_bolt)
        vDXF.AddRectangle(dxfdata)

        ' This second chain tests the same bolt_type, so the head always has the nut's size. It
        ' sets a_bolt, m_bolt and r_bolt again, with the same numbers and arc angles as the first
        ' chain. An edit to one chain must be copied to the other, or the nut and the head are
        ' drawn with different curves. No thread is drawn below the head.
        If bolt_type = "M12" Then
            ' bolts 12
            a_bolt = 3.8
            ' Head for M12: the nut's hexagon construction, flipped, between y1 − tw_bolt (top)
            ' and y1 − tw_bolt − th_bolt (base). It takes its width from dn_bolt, like the nut,
            ' and its height from th_bolt instead of tn_bolt.
            m_bolt = 13.8
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            ' This is the nut's outer-face formula with x1 in place of x, so the head is centred
            ' on x1 and is as wide as the nut for the same dn_bolt. For dn_bolt = 18 the centre is
            ' x1 − 7.79.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' The upper arcs sit a_bolt below y1 − tw_bolt, so their highest points touch the
            ' rectangle's bottom edge. No separate line is drawn along the head's top face,
            ' because that edge is already there.
            dxfdata.point.Y = CSng(y1 - tw_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 47
            dxfdata.endAngle = 133
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The middle arc is centred 13.8 below the head top and dips 1.00 below that top at
            ' its ends, as on the nut.
            dxfdata.point.Y = CSng(y1 - tw_bolt - m_bolt)
            dxfdata.startAngle = 68
            dxfdata.endAngle = 112
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' The right cap's centre is r_bolt below y1 − tw_bolt, at x1 + 7.79 for dn_bolt = 18.
            dxfdata.point.Y = CSng(y1 - tw_bolt - r_bolt)
            dxfdata.startAngle = 47
            dxfdata.endAngle = 133
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' The lower arcs sit a_bolt above the head base, y1 − tw_bolt − th_bolt. If th_bolt is
            ' less than about 2 × 1.02 for M12, the upper and lower caps overlap and the edge
            ' lines below come out with their ends reversed.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt)
            dxfdata.startAngle = 227
            dxfdata.endAngle = 313
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The lower middle centre is 13.8 above the head base, y1 − tw_bolt − th_bolt.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + m_bolt)
            dxfdata.startAngle = 248
            dxfdata.endAngle = 292
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right cap, r_bolt above the head base, mirroring the lower-left one.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + r_bolt)
            dxfdata.startAngle = 227
            dxfdata.endAngle = 313
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' The head's bottom face line lies at y1 − tw_bolt − th_bolt and spans the outer-face
            ' centres, as the nut's top face line does.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt)
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' The head's face line uses th_bolt and the nut's used tn_bolt. The two thicknesses
            ' are independent parameters, so the head can be drawn thicker or thinner than the
            ' nut.
            dxfdata.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' The signs are swapped compared with the nut's edge lines, because point is now the
            ' lower end. It starts a_bolt − a_bolt·cos(θ/2) ≈ 1.02 above the head base, and point1
            ' stops the same distance below y1 − tw_bolt.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' point1 stops a_bolt − a_bolt·cos 43° below the rectangle's base. For y1 = 20 and
            ' tw_bolt = 3 that is 17 − 1.02 = 15.98.
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left head edge, at x1 − dn_bolt/(2√3), 5.20 left of x1 for dn_bolt = 18.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right head edge, at x1 + dn_bolt/(2√3).
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right head edge, at x1 + dn_bolt/√3, 10.39 right of x1 for dn_bolt = 18.
            dxfdata.point.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
        ElseIf bolt_type = "M16" Then
            ' bolts 16
            a_bolt = 5.1
            ' M16 head: a_bolt 5.1 and m_bolt 18.3, with arcs and sweep constant as in the M16
            ' nut. The edge lines stop 1.37 from the top and the base.
            m_bolt = 18.3
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Upper-left head cap: centre y1 − tw_bolt − 5.1, and X x1 − 10.39 for dn_bolt = 24.
            dxfdata.point.Y = CSng(y1 - tw_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 47
            dxfdata.endAngle = 133
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The middle arc is centred 18.3 below the head top, with the same 68°–112° as the M16
            ' nut.
            dxfdata.point.Y = CSng(y1 - tw_bolt - m_bolt)
            dxfdata.startAngle = 68
            dxfdata.endAngle = 112
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Upper-right head cap, at x1 + 10.39 for dn_bolt = 24.
            dxfdata.point.Y = CSng(y1 - tw_bolt - r_bolt)
            dxfdata.startAngle = 47
            dxfdata.endAngle = 133
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left head cap, 5.1 above the head base.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt)
            dxfdata.startAngle = 227
            dxfdata.endAngle = 313
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' Lower middle arc, 18.3 above the head base.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + m_bolt)
            dxfdata.startAngle = 248
            dxfdata.endAngle = 292
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right head cap, 5.1 above the head base.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + r_bolt)
            dxfdata.startAngle = 227
            dxfdata.endAngle = 313
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Bottom face line, at x1 ± 10.39 for dn_bolt = 24.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt)
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' The lower end is 1.37 above the head base. th_bolt above about 2.74 keeps the two
            ' ends in order.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left head edge, at x1 − 6.93 for dn_bolt = 24.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right head edge, at x1 + 6.93 for dn_bolt = 24.
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right head edge, at x1 + 13.86 for dn_bolt = 24.
            dxfdata.point.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.5009831567151235) / (Sqrt(2) * Sqrt(1 - Cos(1.5009831567151235))))
            vDXF.AddLine(dxfdata)
            'End of Bolt 16
        ElseIf bolt_type = "M20" Then
            ' bolts 20
            a_bolt = 6.4
            ' M20 head: outer arcs 48–132 with the 84° constant. The edge lines stop 1.64 from the
            ' top and the base.
            m_bolt = 23.2
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Upper-left head cap: centre y1 − tw_bolt − 6.4, and X x1 − 12.99 for dn_bolt = 30.
            dxfdata.point.Y = CSng(y1 - tw_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 48
            dxfdata.endAngle = 132
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The middle arc is centred 23.2 below the head top, with 68°–112°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - m_bolt)
            dxfdata.startAngle = 68
            dxfdata.endAngle = 112
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Upper-right head cap, at x1 + 12.99 for dn_bolt = 30.
            dxfdata.point.Y = CSng(y1 - tw_bolt - r_bolt)
            dxfdata.startAngle = 48
            dxfdata.endAngle = 132
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left head cap, 6.4 above the head base, with 228°–312°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt)
            dxfdata.startAngle = 228
            dxfdata.endAngle = 312
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' Lower middle arc, 23.2 above the head base.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + m_bolt)
            dxfdata.startAngle = 248
            dxfdata.endAngle = 292
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right head cap.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + r_bolt)
            dxfdata.startAngle = 228
            dxfdata.endAngle = 312
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Bottom face line, at x1 ± 12.99 for dn_bolt = 30.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt)
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' The lower end is 1.64 above the head base. th_bolt above about 3.29 keeps the two
            ' ends in order.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left head edge, at x1 − 8.66 for dn_bolt = 30.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right head edge, at x1 + 8.66 for dn_bolt = 30.
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right head edge, at x1 + 17.32 for dn_bolt = 30.
            dxfdata.point.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.4660765716752369) / (Sqrt(2) * Sqrt(1 - Cos(1.4660765716752369))))
            vDXF.AddLine(dxfdata)
            'End of Bolt 20
        ElseIf bolt_type = "M22" Then
            ' bolts 22
            a_bolt = 8.8
            ' M22 head: outer arcs 52–128 with the 76° constant and middle arc 70–110. The edge
            ' lines stop 1.87 from the top and the base.
            m_bolt = 32.2
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Upper-left head cap: centre y1 − tw_bolt − 8.8, and X x1 − 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y1 - tw_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 52
            dxfdata.endAngle = 128
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The middle arc is centred 32.2 below the head top, with 70°–110°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - m_bolt)
            dxfdata.startAngle = 70
            dxfdata.endAngle = 110
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Upper-right head cap, at x1 + 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y1 - tw_bolt - r_bolt)
            dxfdata.startAngle = 52
            dxfdata.endAngle = 128
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left head cap, 8.8 above the head base, with 232°–308°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt)
            dxfdata.startAngle = 232
            dxfdata.endAngle = 308
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' Lower middle arc, 32.2 above the head base, with 250°–290°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + m_bolt)
            dxfdata.startAngle = 250
            dxfdata.endAngle = 290
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right head cap.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + r_bolt)
            dxfdata.startAngle = 232
            dxfdata.endAngle = 308
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Bottom face line, at x1 ± 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt)
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' The lower end is 1.87 above the head base. th_bolt above about 3.73 keeps the two
            ' ends in order.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left head edge, at x1 − 10.39 for dn_bolt = 36.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right head edge, at x1 + 10.39 for dn_bolt = 36.
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right head edge, at x1 + 20.78 for dn_bolt = 36.
            dxfdata.point.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3264502315156905) / (Sqrt(2) * Sqrt(1 - Cos(1.3264502315156905))))
            vDXF.AddLine(dxfdata)
            'End of Bolt 22
        ElseIf bolt_type = "M24" Then
            ' bolts 24
            a_bolt = 8.8
            ' M24 head: outer arcs 50–130 with the 80° constant and middle arc 70–110. The edge
            ' lines stop 2.06 from the top and the base.
            m_bolt = 32.1
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Upper-left head cap: centre y1 − tw_bolt − 8.8, as for M22, but with 50°–130°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 50
            dxfdata.endAngle = 130
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The middle arc is centred 32.1 below the head top, with 70°–110°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - m_bolt)
            dxfdata.startAngle = 70
            dxfdata.endAngle = 110
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Upper-right head cap, at x1 + 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y1 - tw_bolt - r_bolt)
            dxfdata.startAngle = 50
            dxfdata.endAngle = 130
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left head cap, 8.8 above the head base, with 230°–310°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt)
            dxfdata.startAngle = 230
            dxfdata.endAngle = 310
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' Lower middle arc, 32.1 above the head base.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + m_bolt)
            dxfdata.startAngle = 250
            dxfdata.endAngle = 290
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right head cap.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + r_bolt)
            dxfdata.startAngle = 230
            dxfdata.endAngle = 310
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Bottom face line, at x1 ± 15.59 for dn_bolt = 36.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt)
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' The lower end is 2.06 above the head base. th_bolt above about 4.12 keeps the two
            ' ends in order.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left head edge, at x1 − 10.39 for dn_bolt = 36.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right head edge, at x1 + 10.39 for dn_bolt = 36.
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right head edge, at x1 + 20.78 for dn_bolt = 36.
            dxfdata.point.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            'End of Bolt 24
        ElseIf bolt_type = "M27" Then
            ' bolts 27
            a_bolt = 10.0
            ' M27 head: outer arcs 51–129 with the 78° constant. The edge lines stop 2.23 from the
            ' top and the base.
            m_bolt = 36.6
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Upper-left head cap: centre y1 − tw_bolt − 10.0, and X x1 − 17.75 for dn_bolt = 41.
            dxfdata.point.Y = CSng(y1 - tw_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 51
            dxfdata.endAngle = 129
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The middle arc is centred 36.6 below the head top, with 70°–110°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - m_bolt)
            dxfdata.startAngle = 70
            dxfdata.endAngle = 110
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Upper-right head cap, at x1 + 17.75 for dn_bolt = 41.
            dxfdata.point.Y = CSng(y1 - tw_bolt - r_bolt)
            dxfdata.startAngle = 51
            dxfdata.endAngle = 129
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left head cap, 10.0 above the head base, with 231°–309°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt)
            dxfdata.startAngle = 231
            dxfdata.endAngle = 309
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' Lower middle arc, 36.6 above the head base.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + m_bolt)
            dxfdata.startAngle = 250
            dxfdata.endAngle = 290
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right head cap.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + r_bolt)
            dxfdata.startAngle = 231
            dxfdata.endAngle = 309
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Bottom face line, at x1 ± 17.75 for dn_bolt = 41.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt)
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' The lower end is 2.23 above the head base. th_bolt above about 4.46 keeps the two
            ' ends in order.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left head edge, at x1 − 11.84 for dn_bolt = 41.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right head edge, at x1 + 11.84 for dn_bolt = 41.
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right head edge, at x1 + 23.67 for dn_bolt = 41.
            dxfdata.point.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3613568165555772) / (Sqrt(2) * Sqrt(1 - Cos(1.3613568165555772))))
            vDXF.AddLine(dxfdata)
            'End of Bolt 27
        ElseIf bolt_type = "M30" Then
            ' bolts 30
            a_bolt = 10.8
            ' M30 head: outer arcs 50–130 with the 80° constant and middle arc 71–109. The edge
            ' lines stop 2.53 from the top and the base.
            m_bolt = 45.7
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Upper-left head cap: centre y1 − tw_bolt − 10.8, and X x1 − 19.92 for dn_bolt = 46.
            dxfdata.point.Y = CSng(y1 - tw_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 50
            dxfdata.endAngle = 130
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The middle arc is centred 45.7 below the head top, with 71°–109°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - m_bolt)
            dxfdata.startAngle = 71
            dxfdata.endAngle = 109
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Upper-right head cap, at x1 + 19.92 for dn_bolt = 46.
            dxfdata.point.Y = CSng(y1 - tw_bolt - r_bolt)
            dxfdata.startAngle = 50
            dxfdata.endAngle = 130
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left head cap, 10.8 above the head base, with 230°–310°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt)
            dxfdata.startAngle = 230
            dxfdata.endAngle = 310
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' Lower middle arc, 45.7 above the head base, with 251°–289°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + m_bolt)
            dxfdata.startAngle = 251
            dxfdata.endAngle = 289
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right head cap.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + r_bolt)
            dxfdata.startAngle = 230
            dxfdata.endAngle = 310
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Bottom face line, at x1 ± 19.92 for dn_bolt = 46.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt)
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' The lower end is 2.53 above the head base. th_bolt above about 5.05 keeps the two
            ' ends in order.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left head edge, at x1 − 13.28 for dn_bolt = 46.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right head edge, at x1 + 13.28 for dn_bolt = 46.
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right head edge, at x1 + 26.56 for dn_bolt = 46.
            dxfdata.point.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.3962634015954636) / (Sqrt(2) * Sqrt(1 - Cos(1.3962634015954636))))
            vDXF.AddLine(dxfdata)
            'End of bolts 30
        ElseIf bolt_type = "M36" Then
            ' bolts 36
            a_bolt = 14.2
            ' M36 head: outer arcs 55–125 with the 70° constant and middle arc 72–108. The edge
            ' lines stop 2.57 from the top and the base.
            m_bolt = 52.9
            r_bolt = a_bolt
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Upper-left head cap: centre y1 − tw_bolt − 14.2, and X x1 − 23.82 for dn_bolt = 55.
            dxfdata.point.Y = CSng(y1 - tw_bolt - a_bolt)
            dxfdata.radius = CSng(a_bolt)
            dxfdata.startAngle = 55
            dxfdata.endAngle = 125
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' The middle arc is centred 52.9 below the head top, with 72°–108°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - m_bolt)
            dxfdata.startAngle = 72
            dxfdata.endAngle = 108
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Upper-right head cap, at x1 + 23.82 for dn_bolt = 55.
            dxfdata.point.Y = CSng(y1 - tw_bolt - r_bolt)
            dxfdata.startAngle = 55
            dxfdata.endAngle = 125
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Lower-left head cap, 14.2 above the head base, with 235°–305°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt)
            dxfdata.startAngle = 235
            dxfdata.endAngle = 305
            dxfdata.radius = CSng(a_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1)
            ' Lower middle arc, 52.9 above the head base, with 252°–288°.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + m_bolt)
            dxfdata.startAngle = 252
            dxfdata.endAngle = 288
            dxfdata.radius = CSng(m_bolt)
            vDXF.AddArc(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            ' Lower-right head cap.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + r_bolt)
            dxfdata.startAngle = 235
            dxfdata.endAngle = 305
            dxfdata.radius = CSng(r_bolt)
            vDXF.AddArc(dxfdata)
            'Left Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3)))
            ' Bottom face line, at x1 ± 23.82 for dn_bolt = 55.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt)
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - th_bolt)
            vDXF.AddLine(dxfdata)
            'Right Line connecting bolts
            dxfdata.Clear()
            dxfdata.color = 1
            dxfdata.point.X = CSng(x1 - dn_bolt / Sqrt(3))
            ' The lower end is 2.57 above the head base. th_bolt above about 5.14 keeps the two
            ' ends in order.
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-left head edge, at x1 − 15.88 for dn_bolt = 55.
            dxfdata.point.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            dxfdata.point1.X = CSng(x1 - dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Inner-right head edge, at x1 + 15.88 for dn_bolt = 55.
            dxfdata.point.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / (2 * Sqrt(3)))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            vDXF.AddLine(dxfdata)
            dxfdata.Clear()
            dxfdata.color = 1
            ' Outer-right head edge, at x1 + 31.75 for dn_bolt = 55.
            dxfdata.point.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point.Y = CSng(y1 - tw_bolt - th_bolt + a_bolt - a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            dxfdata.point1.X = CSng(x1 + dn_bolt / Sqrt(3))
            dxfdata.point1.Y = CSng(y1 - tw_bolt - a_bolt + a_bolt * Sin(1.2217304763960306) / (Sqrt(2) * Sqrt(1 - Cos(1.2217304763960306))))
            vDXF.AddLine(dxfdata)
            'End of Bolt 36
        End If

        '3. Connect Two Large Bolts
        dxfdata.Clear()
        dxfdata.color = 1
        ' Shank: two vertical lines from the top rectangle's base y down to the bottom rectangle's
        ' top y1. Both ends use x, and x1 is read only by the bottom group. The shank therefore
        ' lines up with the bottom rectangle and head only when x1 = x. With y1 above y, the lines
        ' still join y to y1 but run back through the top group.
        dxfdata.point.X = CSng(x - d_bolt / 2)
        ' The shank starts at y, the top rectangle's base. It does not run up into the rectangle,
        ' nut or thread, which all stand at y and above.
        dxfdata.point.Y = CSng(y)
        dxfdata.point1.X = CSng(x - d_bolt / 2)
        ' The shank ends at y1, the bottom rectangle's top edge. For y = 60 and y1 = 20 each shank
        ' line is 40 long, and with y1 = y it has zero length.
        dxfdata.point1.Y = CSng(y1)
        vDXF.AddLine(dxfdata)

        ' The right shank line. Together with the left one it fixes the shank width at d_bolt, the
        ' same width the thread flanks start from, so the thread and the shank stay flush.
        dxfdata.Clear()
        dxfdata.color = 1
        ' x + d_bolt/2 is also the right thread flank's line, so below the nut this shank line
        ' continues that flank at the same X.
        dxfdata.point.X = CSng(x + d_bolt / 2)
        dxfdata.point.Y = CSng(y)
        dxfdata.point1.X = CSng(x + d_bolt / 2)
        dxfdata.point1.Y = CSng(y1)
        vDXF.AddLine(dxfdata)

    End Sub

#End Region

End Class
