Imports Tao.OpenGl

Partial Module knot

#Region "Class 9"

    ''' <summary>
    ''' Records a display list of a bracing connection: the members on one side of the gusset plate,
    ''' the slanted brace members, optional load arrows, a weld box, two planes of bolts with nuts
    ''' and washers (skipped for a welded connection), and wedge faces that close the slanted member
    ''' ends. Dimensions come from the connection's Data record and are divided by 1000. The section
    ''' flags pick which member routine, ply stack, bolt offset and wedge layout each block uses.
    ''' Each block works inside its own push and pop, and the brace, weld and bolt blocks each
    ''' rebuild the same half-depth move, AngleA turn and tan shift, so they line up without sharing
    ''' a matrix. A current GL context is needed, and one GLU quadric is made before the blocks and
    ''' deleted only after the list is closed.
    ''' </summary>
    Public Sub CreateKnot9(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, _
                               ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)

        ' i walks the bolt rows and j the intermediate columns of one row. Both For loops appear
        ' once per plane and reassign their counters from the start, so nothing from the first
        ' plane's loops carries into the second. L and c are read once and shared, so both planes
        ' get the same grid of rows and columns.
        Dim i, j, L, c As Integer             'Counters
        ' AngleA is used in two forms: passed straight to glRotatef as degrees for the brace, weld
        ' and bolt frames, and multiplied by Math.PI / 180 inline wherever Sin or Cos appears.
        ' Because it is an Integer, each of those uses sees the same whole-degree value, so the
        ' turned frames and the hand-built wedge vertices agree on the slope.
        Dim AngleA As Integer                 'Angle
        ' BraceLen is the single depth that sizes the member calls, the slanted offsets, the
        ' bolt-row spacing, the weld's far end and every wedge vertex, so the blocks stay aligned
        ' only while they all read this one value.
        Dim BraceLen As Single                'Length of brace
        ' BraceBF takes .Brace.b, BraceT .Brace.t, BraceTF .Brace.tf and BraceTW .Brace.tw. The
        ' angle and CHS code reads BraceT, the channel and RHS code reads BraceTF and BraceTW, and
        ' BraceBF goes to the angle, channel and RHS routines and bounds the flange quads of the
        ' wedges.
        Dim BraceBF, BraceT, BraceTF, BraceTW As Single
        ' CB enters the member offset and, twice, the first arrow's offset, but not the weld box,
        ' which uses d1b in the same place, nor any bolt position.
        Dim CB As Single
        ' Expressions using these Object locals are bound at run time, which needs Option Strict
        ' Off. Their results are converted to Single at each GL call.
        Dim D1, D2, DD1 As Object
        ' DD takes .Bolts.d, DW .Bolts.dw and DN .Bolts.dn. GLU is handed radii, so only their
        ' halves reach it, as f2, DD1 and f1. DC is used whole, as a length along the shank.
        Dim DD, DW, DN, DC As Single          'Diamaters; of washers; of nuts
        Dim length, length2 As Object
        ' TW and TN take .Bolts.tw and .Bolts.tn and are the axial lengths of every washer and nut
        ' cylinder. They are also the steps taken along the shank between those parts, so changing
        ' either shifts each nut and washer as well as resizing it.
        Dim ThreadLength, TW, TN As Single    'Thickness of threads; washers; nuts
        ' Thickness is the gap between the paired members, the depth of the weld box and part of
        ' each angle or channel ply stack. Width bounds the bolt columns of both planes.
        Dim Thickness, Width As Single        'Thickness (material) and Width of the plate
        Dim d1b, d2b As Single
        Dim r As Single
        ' cylo is created after glNewList and deleted after glEndList, so it exists for the whole
        ' recording. It is the only quadric, and Osec is the only section routine it is passed to.
        Dim cylo As Glu.GLUquadric
        ' f1 and f2 hold the nut and bolt radii, G and G2 the column pitches of the two planes, f3
        ' and f4 the running column offsets, and delta and s the row pitch and the running row
        ' offset.
        Dim f1, f2, f3, f4, G, G2, delta, s As Object
        ' m1 and m2 place the two outer columns, one in from 0 and one in from Width. m3 sets
        ' where the first row starts, and m4 appears only in the row pitch.
        Dim m1, m2, m3, m4 As Single
        Dim LRHS, LANGLE, LTUBE, LTHICK, LU As Boolean

        ' The cast runs before glNewList, so a connection of another type throws
        ' InvalidCastException without leaving a list open.
        With CType(connection, EvlaVo.BracingConnection).Data


            ' Everything up to glEndList is recorded into display list 1 in compile mode. That
            ' replaces any earlier list 1 and draws nothing now. An exception thrown before
            ' glEndList leaves compilation open, and the next glNewList then raises
            ' GL_INVALID_OPERATION.
            Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

            ' L is the number of bolt rows along y and c the number of columns across the plate
            ' width. Zero rows draws no bolts.
            L = .Plate.Rows
            c = .Plate.Columns
            ' Stored dimensions are divided by 1000, so 10 becomes 0.01. CB, DC and the arrow
            ' sizes are given directly in these drawing units.
            Thickness = .Plate.thickness / 1000
            ' d1b takes .s2 and d2b takes .s1. They are used only as the weld's extent along z and
            ' its width across y.
            d1b = .s2 / 1000
            d2b = .s1 / 1000
            ' m1 is bolt 1's column in both planes, at −m1 in the first plane and +m1 in the
            ' second. The intermediate columns are counted on from it in steps of G or G2.
            m1 = .Plate.e1 / 1000
            ' m2 is measured in from the plate width: bolt 2 sits at −Width + m2 in the first
            ' plane and at Width − m2 in the second. It also shortens the span that is divided by
            ' c − 1 to get the column pitch.
            m2 = .Plate.e1tonos / 1000
            ' m3 is subtracted from the half depth, or from D1 or D2, before the running offset s
            ' is applied, so it moves only the starting row; the later rows follow at multiples of
            ' delta from there.
            m3 = .Plate.e2 / 1000
            ' m4 is read only by the delta formulas. With L of 1 or less delta is not computed, so
            ' m4 then has no effect on any position.
            m4 = .Plate.e2tonos / 1000
            ' Only half of DW is used, as DD1, the outer radius of both washers on every bolt.
            DW = .Bolts.dw / 1000
            TW = .Bolts.tw / 1000
            DN = .Bolts.dn / 1000
            ' DC is how far the bolt shank projects past the outer ply on each side. The nut and
            ' washer are fitted inside that length.
            DC = 40 / 1000
            ' DD is halved into f2, which sizes the shank, both end caps and the inner edge of
            ' every washer disc, so each washer face meets the shank surface.
            DD = .Bolts.d / 1000
            TN = .Bolts.tn / 1000
            ' AngleA works out to 90 − 2·.Angle, so .Angle 30 gives 30, 45 gives 0 and 50 gives
            ' −10. Its sign picks the end-wedge branch further down. It is stored as Integer, so a
            ' fractional result is rounded to a whole degree, with halves going to the even
            ' neighbour. Every 1/cos(AngleA) below grows without bound as AngleA nears ±90, that
            ' is as .Angle nears 0 or 90.
            AngleA = 180 - (2 * .Angle) - 90
            ' BraceT is the leg thickness passed to Lsec1 and Lsec2 and the wall passed to Osec.
            ' It also sets the angle ply stack, 2·BraceT + Thickness, and the angle shank start at
            ' −DC − BraceT.
            BraceT = .Brace.t / 1000
            ' BraceLen takes .h for LRHS and .d for every other section. The bolt rows are spaced
            ' across it, and the slanted offsets and end wedges are sized from it.
            If .Brace.RHS Then
                ' With BraceLen taken from .h, RHS bolt rows are spaced across .h, while the RHS
                ' shank length and the step to the far ply face use BraceBF instead.
                BraceLen = .Brace.h / 1000
            Else
                ' For CHS BraceLen is the full .d: Osec receives half of it, the CHS shank spans
                ' all of it plus 2·DC, and D1 places the first bolt row inside it.
                BraceLen = .Brace.d / 1000
            End If
            ' BraceBF is also the x reach of every wedge flange quad, and for RHS it is the ply
            ' depth the shank crosses, so the RHS shank is BraceBF + 2·DC long.
            BraceBF = .Brace.b / 1000
            ' CB is fixed in drawing units and is not taken from the data. It is the z step
            ' between the upper and lower member of each pair, both in the first block and in the
            ' brace block.
            CB = 0.3
            ' BraceTW counts twice in the channel ply stack, 2·BraceTW + Thickness, sets the
            ' channel shank start, and places the second wedge triangle for channels and RHS.
            BraceTW = .Brace.tw / 1000
            ' BraceTF comes off twice in the channel and RHS row pitch, sets D2, and marks the
            ' inner edge of the flange wedge quads; with BraceLen 0.2 and BraceTF 0.01 that inner
            ' edge starts 0.09 from the centre before the 1/cos scaling.
            BraceTF = .Brace.tf / 1000
            ThreadLength = .t / 1000
            ' Bolt 1 and bolt 2 sit m1 and m2 in from the two ends of Width, and the c − 2 inner
            ' columns split what remains evenly.
            Width = .Plate.width / 1000
            ' LANGLE is set for either angle flag and LU for either channel flag. Each block tests
            ' these flags in its own fixed order. When none is set, that block draws nothing but
            ' still applies its own translations.
            LANGLE = (.Brace.L Or .Brace.L2)
            ' LU joins the two channel flags the way LANGLE joins the two angle flags, so each
            ' pair of variants shares one drawing path in every block.
            LU = (.Brace.U Or .Brace.U2)
            LRHS = .Brace.RHS
            ' LTUBE selects Osec, the CHS row offsets built from D1, and a shank that spans the
            ' whole diameter.
            LTUBE = .Brace.CHS
            LTHICK = (.Brace.L2 Or .Brace.U2)

            ' One quadric draws every shank, cap, washer, nut and arrow. Its output is recorded
            ' into the list as it is generated, so the slice counts given on each call are fixed
            ' in the list.
            cylo = Glu.gluNewQuadric()
            ' GLU_SMOOTH makes the quadric emit one normal per vertex, so every cylinder and disc
            ' drawn with cylo shades as a rounded surface under lighting. It does not touch the
            ' polygons built with glBegin, which emit no normals of their own.
            Glu.gluQuadricNormals(cylo, Glu.GLU_SMOOTH)

            length2 = d1b / 2
            length = d2b / 2
            ' DD1 is the outer radius of every washer; each washer face is an annulus from the
            ' bolt radius out to DD1.
            DD1 = DW / 2
            ' D1 is half the depth less BraceT, and D2 is half the depth less BraceTF. They set
            ' where the first bolt row starts for LTUBE and for LU/LRHS respectively.
            D1 = BraceLen / 2 - BraceT
            ' With BraceLen 0.2, BraceT 0.008 and m3 0.03, D1 is 0.092 and the first CHS row sits
            ' at y = −(0.092 − 0.03) = −0.062.
            D2 = BraceLen / 2 - BraceTF

            ' These two rotations are recorded in the list but sit outside any push/pop pair.
            ' Every glCallList(1) therefore leaves the caller's modelview turned by them. A caller
            ' that does not save the matrix around the call collects the turn again on each call.
            Gl.glRotatef(90, 0, 1, 0)
            ' The division here is floating, not integer: AngleA 30 gives −60 degrees and AngleA
            ' 31 gives −60.5.
            Gl.glRotatef(-(90 + AngleA) / 2, 1, 0, 0)         'Rotation of step 0 


            'Gusset plate
            Gl.glPushMatrix()
            ' After this quarter turn about x, the −z of this block points along the +y of the
            ' frame left by the two initial rotations, so each −CB step below moves the lower
            ' members CB along that +y.
            Gl.glRotatef(90, 1, 0, 0)                               'Z axis to be vertical
            ' For LANGLE and LU the members then alternate between this +Thickness/2 side and
            ' −Thickness/2 through the −Thickness and +Thickness steps below. LRHS and LTUBE start
            ' from here and shift further out.
            Gl.glTranslatef(Thickness / 2, 0, 0)

            ' Each branch draws the upper members, steps CB down z and draws the lower members.
            ' For LANGLE and LU one member goes on each side, Thickness apart. The hollow sections
            ' are drawn once per level, moved to one side by their own half width.
            If LANGLE Then
                ' These members are passed BraceLen − 0.01, while the braces below are passed the
                ' full BraceLen.
                Lsec1(BraceLen - 0.01, BraceBF, BraceT, CB)
                ' Stepping −Thickness from +Thickness/2 reaches −Thickness/2, so with Thickness
                ' 0.01 the upper Lsec1 sits at x = 0.005 and the upper Lsec2 at −0.005.
                Gl.glTranslatef(-Thickness, 0, 0)
                Lsec2(BraceLen - 0.01, BraceBF, BraceT, CB)
                ' The lower pair starts with Lsec2, still on the −Thickness/2 side, so each
                ' routine keeps the same side on both levels.
                Gl.glTranslatef(0, 0, -CB)
                Lsec2(BraceLen - 0.01, BraceBF, BraceT, CB)
                ' The +Thickness step returns to +Thickness/2, leaving the lower Lsec1 directly
                ' under the upper one.
                Gl.glTranslatef(Thickness, 0, 0)
                Lsec1(BraceLen - 0.01, BraceBF, BraceT, CB)

            ElseIf LRHS Then
                ' With Thickness 0.01 and BraceBF 0.1 this shift is −0.06. After the earlier
                ' +Thickness/2, the section origin sits at −0.055.
                Gl.glTranslatef((-Thickness - (BraceBF / 2)), 0, 0)
                ' Only one tubo per level is drawn; the −CB step then puts the lower RHS straight
                ' under the upper one at the same x.
                tubo(BraceLen - 0.01, BraceBF, BraceTF, BraceTW, CB)
                Gl.glTranslatef(0, 0, -CB)
                tubo(BraceLen - 0.01, BraceBF, BraceTF, BraceTW, CB)

            ElseIf LTUBE Then
                ' With BraceLen 0.2 and Thickness 0.01 this shift is −0.11, and after the earlier
                ' +0.005 the CHS origin is at −0.105, which is 0.1 beyond the −Thickness/2 side.
                Gl.glTranslatef((-Thickness - (BraceLen / 2)), 0, 0)
                ' Osec receives half of BraceLen, while the other section routines receive
                ' BraceLen − 0.01.
                Osec(BraceLen / 2, BraceT, CB, cylo)
                Gl.glTranslatef(0, 0, -CB)
                Osec(BraceLen / 2, BraceT, CB, cylo)

            ElseIf LU Then
                ' The channel pattern matches the angle pattern step for step: Usec1 at
                ' +Thickness/2, Usec2 at −Thickness/2, the −CB step, then Usec2 and Usec1 again.
                Usec1(BraceLen - 0.01, BraceBF, BraceTF, BraceTW, CB)
                Gl.glTranslatef(-Thickness, 0, 0)
                Usec2(BraceLen - 0.01, BraceBF, BraceTF, BraceTW, CB)
                Gl.glTranslatef(0, 0, -CB)
                Usec2(BraceLen - 0.01, BraceBF, BraceTF, BraceTW, CB)
                Gl.glTranslatef(Thickness, 0, 0)
                Usec1(BraceLen - 0.01, BraceBF, BraceTF, BraceTW, CB)

            End If
            ' The pop returns to the frame left by the two initial rotations, which the brace
            ' block then builds on.
            Gl.glPopMatrix()                    'End of first plate

            'Brace
            Gl.glPushMatrix()
            ' The brace frame starts half a depth up z. The weld block repeats this same move,
            ' rotation and shift so that it lines up with the members.
            Gl.glTranslatef(0, 0, BraceLen / 2)

            If LU Then

                ' glRotatef takes degrees, so AngleA is passed as it is. A positive AngleA turns
                ' +y toward +z about x, and a negative one turns it the other way.
                Gl.glRotatef(AngleA, 1, 0, 0)
                ' After the rotation the member is pushed along its own z by
                ' BraceLen/2·tan|AngleA|. Abs keeps the push in the same direction for negative
                ' AngleA, so only the rotation changes sign. Example: BraceLen 0.2 and AngleA 30
                ' give 0.1 × 0.5774 = 0.0577. At AngleA 0 the push is zero.
                Gl.glTranslatef(Thickness / 2, 0, BraceLen / 2 * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180))
                Usec1(BraceLen, BraceBF, BraceTF, BraceTW, CB)
                ' As in the gusset block, −Thickness moves to the −Thickness/2 side for Usec2.
                Gl.glTranslatef(-Thickness, 0, 0)
                ' The long z step that follows does not change x, so the lower Usec2 stays on the
                ' −Thickness/2 side under this one.
                Usec2(BraceLen, BraceBF, BraceTF, BraceTW, CB)
                ' The second member sits BraceLen·tan|AngleA| + CB + BraceLen/cos|AngleA| further
                ' down z from the first. BraceLen/cos|AngleA| is the depth BraceLen measured along
                ' the slanted plane. With BraceLen 0.2, AngleA 30 and CB 0.3 that is 0.1155 + 0.3
                ' + 0.2309 = 0.6464. The LANGLE, LRHS and LTUBE branches repeat this same
                ' expression, and the load arrow below is placed from it. A change here has to be
                ' made in all of them or the members drift apart.
                Gl.glTranslatef(0, 0, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + CB + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
                Usec2(BraceLen, BraceBF, BraceTF, BraceTW, CB)
                ' +Thickness returns to the +Thickness/2 side so the lower Usec1 lines up under
                ' the upper one along the slant.
                Gl.glTranslatef(Thickness, 0, 0)
                Usec1(BraceLen, BraceBF, BraceTF, BraceTW, CB)

            ElseIf LANGLE Then

                ' The angle branch uses the same turn and offsets as the channel branch; only the
                ' routines and the BraceT thickness differ.
                Gl.glRotatef(AngleA, 1, 0, 0)
                Gl.glTranslatef(Thickness / 2, 0, BraceLen / 2 * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180))
                ' Lsec1 is drawn on the +Thickness/2 side and Lsec2 on the −Thickness/2 side after
                ' the step, as in the gusset block's angle pair.
                Lsec1(BraceLen, BraceBF, BraceT, CB)
                Gl.glTranslatef(-Thickness, 0, 0)
                Lsec2(BraceLen, BraceBF, BraceT, CB)
                Gl.glTranslatef(0, 0, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + CB + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
                Lsec2(BraceLen, BraceBF, BraceT, CB)
                Gl.glTranslatef(Thickness, 0, 0)
                Lsec1(BraceLen, BraceBF, BraceT, CB)


            ElseIf LRHS Then

                ' The RHS gets the same AngleA turn as the other sections, about x of the frame
                ' left by the half-depth move.
                Gl.glRotatef(AngleA, 1, 0, 0)
                ' The hollow sections get no x shift here. The LU and LANGLE branches instead start
                ' at +Thickness/2 and step −Thickness to reach the other side.
                Gl.glTranslatef(0, 0, BraceLen / 2 * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180))
                ' In the gusset block the RHS was shifted to x = −Thickness/2 − BraceBF/2, −0.055
                ' with the earlier example; here the brace RHS stays at x = 0 of the turned frame.
                tubo(BraceLen, BraceBF, BraceTF, BraceTW, CB)
                ' The RHS uses the same long step as the open sections, so its two members are as
                ' far apart along the slant as theirs.
                Gl.glTranslatef(0, 0, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + CB + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
                tubo(BraceLen, BraceBF, BraceTF, BraceTW, CB)

            ElseIf LTUBE Then

                ' The CHS branch likewise stays at x = 0, where the gusset block placed the CHS at
                ' −Thickness/2 − BraceLen/2.
                Gl.glRotatef(AngleA, 1, 0, 0)
                Gl.glTranslatef(0, 0, BraceLen / 2 * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180))
                ' Osec again gets BraceLen / 2, so with BraceLen 0.2 it receives 0.1, together
                ' with BraceT, CB and cylo.
                Osec(BraceLen / 2, BraceT, CB, cylo)
                ' At AngleA 0 this long step reduces to CB + BraceLen, 0.5 with BraceLen 0.2,
                ' because the tan term is 0 and the cosine is 1.
                Gl.glTranslatef(0, 0, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + CB + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
                Osec(BraceLen / 2, BraceT, CB, cylo)

            End If

            ' The arrows are drawn inside the brace push, so they use the frame the section branch
            ' left behind: placed at the second member and turned by AngleA. With no section flag
            ' set they are placed without that turn or offset.
            If loads = True Then
                'Loads
                Gl.glPushMatrix()
                ' Measured from the second member, this step is BraceLen·tan|AngleA| + 2·CB +
                ' BraceLen/cos|AngleA| + 0.05. That is the member offset above plus CB + 0.05. So
                ' the arrow always starts CB + 0.05 = 0.35 past where the first member was placed,
                ' whatever the angle, and 0.03 off along x.
                Gl.glTranslatef(3 / 100, 0, 2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + 2 * CB + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + 5 / 100)
                ' glColor is not saved by the matrix stack, so this green is still current after
                ' the pop. The weld block sets its own colour before drawing.
                Gl.glColor3f(0, 1, 0)
                ' The shaft has radius 0.01 and length 0.2. The cone that follows has base radius
                ' 0.03 and length 0.05 and narrows to a point, so this arrow points toward +z.
                Glu.gluCylinder(cylo, 1 / 100, 1 / 100, 20 / 100, 32, 32)
                ' Moving 0.2 along z brings the origin to the far end of the shaft, where the
                ' cone's base is placed.
                Gl.glTranslatef(0, 0, 20 / 100)
                Glu.gluCylinder(cylo, 3 / 100, 0, 5 / 100, 32, 32)
                ' The pop undoes the arrow offset, so the second arrow is placed from the same
                ' frame the first one started from.
                Gl.glPopMatrix()
            End If
            If loads = True Then
                'Loads
                Gl.glPushMatrix()
                ' The second arrow hangs below the second member. Its shaft spans −0.25 to −0.05,
                ' and the cone runs from its tip at −0.3 to its base at −0.25. It points toward
                ' −z, away from the first arrow.
                Gl.glTranslatef(0, 0, -(25 / 100))
                Gl.glColor3f(0, 1, 0)
                Glu.gluCylinder(cylo, 1 / 100, 1 / 100, 20 / 100, 32, 32)
                Gl.glTranslatef(0, 0, -(5 / 100))
                ' The radii are given as 0 then 0.03, the reverse order of the first cone, which
                ' puts this tip at the start of the cylinder.
                Glu.gluCylinder(cylo, 0, 3 / 100, 5 / 100, 32, 32)
                Gl.glPopMatrix()
            End If
            ' This pop discards the AngleA turn and the member offsets, so the weld block starts
            ' again from the two initial rotations.
            Gl.glPopMatrix()                    'Τέλος και του κατώτερου tube


            r = (AngleA * Math.PI / 180)      'Metatropi tis gwnias se aktinio

            'Weld in plane 1
            Gl.glPushMatrix()
            ' The weld frame repeats the brace frame's half-depth move, rotation and tan shift. It
            ' takes the LU/LANGLE x offset of Thickness/2 for every section type, so the box spans x
            ' from Thickness/2 to −Thickness/2.
            Gl.glTranslatef(0, 0, BraceLen / 2)
            ' The same AngleA turn as the brace block makes the weld box slant with the members.
            Gl.glRotatef(AngleA, 1, 0, 0)
            Gl.glTranslatef(Thickness / 2, 0, BraceLen / 2 * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180))

            Gl.glColor3f(0, 0.3, 0.4)
            ' The weld is a closed box. Its faces lie at x = 0 and x = −Thickness, its ends at z =
            ' d1b and at the far z, and its sides at y = ±d2b/2. The far end is
            ' −(BraceLen·tan|AngleA| + d1b + BraceLen/cos|AngleA|). With d1b 0.01 and the example
            ' values that is −0.3564, so the box spans 0.3664 along z.
            Gl.glBegin(Gl.GL_POLYGON)
            ' Each face lists its corners in order round the edge: the two near corners at z =
            ' d1b, then the far corners in the opposite y order, so GL_POLYGON receives a simple
            ' convex quad.
            Gl.glVertex3f(0, d2b / 2, d1b)
            Gl.glVertex3f(0, -(d2b / 2), d1b)
            ' At AngleA 0 the far z reduces to −(d1b + BraceLen), −0.21 with d1b 0.01 and BraceLen
            ' 0.2, so the box then spans 0.22 along z.
            Gl.glVertex3f(0, -(d2b / 2), -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glVertex3f(0, d2b / 2, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glEnd()
            ' This copy of the first face at x = −Thickness closes the other side of the box.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-Thickness, d2b / 2, d1b)
            Gl.glVertex3f(-Thickness, -(d2b / 2), d1b)
            Gl.glVertex3f(-Thickness, -(d2b / 2), -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glVertex3f(-Thickness, d2b / 2, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glEnd()
            ' The end and side faces use lighter shades of the weld colour; no normals are set for
            ' any of these polygons.
            Gl.glColor3f(0, 0.4, 0.5)
            ' The near cap lies in the plane z = d1b and spans the full thickness and width.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, d2b / 2, d1b)
            Gl.glVertex3f(0, -(d2b / 2), d1b)
            Gl.glVertex3f(-Thickness, -(d2b / 2), d1b)
            Gl.glVertex3f(-Thickness, d2b / 2, d1b)
            Gl.glEnd()
            Gl.glColor3f(0, 0.4, 0.5)
            ' The far cap uses the same four corners at the far z.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, d2b / 2, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glVertex3f(0, -(d2b / 2), -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glVertex3f(-Thickness, -(d2b / 2), -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glVertex3f(-Thickness, d2b / 2, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glEnd()
            ' The two side faces, at y = +d2b/2 and y = −d2b/2, share the lightest weld shade.
            Gl.glColor3f(0, 0.5, 0.6)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, d2b / 2, d1b)
            Gl.glVertex3f(-Thickness, d2b / 2, d1b)
            Gl.glVertex3f(-Thickness, d2b / 2, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glVertex3f(0, d2b / 2, -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glEnd()
            Gl.glColor3f(0, 0.5, 0.6)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -(d2b / 2), d1b)
            Gl.glVertex3f(-Thickness, -(d2b / 2), d1b)
            Gl.glVertex3f(-Thickness, -(d2b / 2), -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glVertex3f(0, -(d2b / 2), -(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + d1b + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)))
            Gl.glEnd()

            ' The pop leaves only the two initial rotations, from which the bolt block builds its
            ' own frame.
            Gl.glPopMatrix()

            'Bolts and washers of step 0
            Gl.glPushMatrix()

            ' f1 is half the nut diameter, reached at the hexagon corners because the nut uses six
            ' slices. f2 is half the bolt diameter.
            f1 = DN / 2
            f2 = DD / 2
            ' The bolt frame is turned so the shank axis, which is the quadric's +z, runs through
            ' the plate thickness. It then repeats the brace's half-depth move, rotation and tan
            ' shift in this turned frame and steps −Thickness/2 along the shank axis. In the
            ' resulting frame every shank's covered ply span is centred on z = Thickness/2.
            Gl.glRotatef(90, 0, 1, 0)
            ' The 90° turn about y maps this frame's −x onto the previous +z, so −BraceLen/2 here
            ' equals the brace block's +BraceLen/2 along z.
            Gl.glTranslatef(-BraceLen / 2, 0, 0)
            ' This frame's z is the previous x, so turning by AngleA about z here matches the
            ' brace block's turn about x.
            Gl.glRotatef(AngleA, 0, 0, 1)
            ' The −tan term along this x is the brace block's +tan term along z. The −Thickness/2
            ' along this z puts bolt z = Thickness/2 at x = 0 of the turned brace frame before its
            ' Thickness/2 offset, midway between the +Thickness/2 and −Thickness/2 sides used for
            ' LU and LANGLE. This frame's −x is that frame's +z, so bolt x = −m1 lies at z = +m1
            ' there.
            Gl.glTranslatef(-(BraceLen / 2 * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)), 0, -Thickness / 2)
            ' delta is the step between bolt rows and is only computed for two or more rows. With
            ' one row the loop finishes before s is read again, and with zero rows no bolts are
            ' drawn. If no section flag is set, delta keeps whatever value it had, which on the
            ' first plane is Nothing.
            If (L > 1) Then
                If (LANGLE) Then
                    ' Each section leaves a different clear depth for the bolt rows. The angle
                    ' removes one BraceT, channels and RHS remove two BraceTF, and CHS removes two
                    ' BraceT. Both end distances m3 and m4 come off as well. Example: BraceLen
                    ' 0.2, BraceT 0.01, m3 = m4 = 0.03 and three rows give (0.2 − 0.01 − 0.06)/2 =
                    ' 0.065.
                    delta = (BraceLen - BraceT - m3 - m4) / (L - 1)
                ElseIf (LU Or LRHS) Then
                    ' For channels and RHS: BraceLen 0.2, BraceTF 0.01, m3 = m4 = 0.03 and three
                    ' rows give (0.2 − 0.02 − 0.06)/2 = 0.06.
                    delta = (BraceLen - 2 * BraceTF - m3 - m4) / (L - 1)
                ElseIf (LTUBE) Then
                    ' For CHS with BraceT 0.008 the same values give (0.2 − 0.016 − 0.06)/2 =
                    ' 0.062.
                    delta = (BraceLen - 2 * BraceT - m3 - m4) / (L - 1)
                End If
            End If
            ' s is the running offset of the current row from the first row; it starts at zero for
            ' each plane.
            s = 0
            ' Each pass draws one row: bolt 1, bolt 2, then the c − 2 inner columns, and only then
            ' advances s by delta.
            For i = 1 To L
                ' A welded connection draws no bolts. The check sits inside the loop, so it ends
                ' the loop on the first pass, before any matrix is pushed.
                If .WeldedConnection Then Exit For
                ' Each bolt is drawn inside its own push, so the steps it takes along its shank do
                ' not carry over to the next bolt.
                Gl.glPushMatrix()
                ' Rows run from the −y side toward +y. For LANGLE the first row is m3 in from
                ' −BraceLen/2, and the last lands at BraceLen/2 − BraceT − m4. With the example
                ' values the rows are at −0.07, −0.005 and 0.06. The LU and LRHS rows use D2 and
                ' the LTUBE rows use D1, which makes them symmetric: with BraceTF 0.01 they fall
                ' at −0.06, 0 and 0.06.
                If (LANGLE) Then
                    ' With DC 0.04 and BraceT 0.01 the angle shank starts at z = −0.05, DC beyond
                    ' the ply face at −BraceT.
                    Gl.glTranslatef(-m1, -((BraceLen / 2 - m3) - s), -DC - BraceT)  'Apo panw os kato se kathe stadio prostithete to delta
                ElseIf (LU) Then
                    ' For channels the ply face is at −BraceTW, so with BraceTW 0.006 the shank
                    ' starts at −0.046.
                    Gl.glTranslatef(-m1, -((D2 - m3) - s), -DC - BraceTW)  'Apo panw os kato se kathe stadio prostithete to delta
                ElseIf (LRHS) Then
                    ' For RHS, with Thickness 0.01, BraceBF 0.1 and DC 0.04 the start is −0.085,
                    ' and the 0.18 shank ends at 0.095.
                    Gl.glTranslatef(-m1, -((D2 - m3) - s), Thickness / 2 - BraceBF / 2 - DC)
                ElseIf (LTUBE) Then
                    ' For CHS, with BraceLen 0.2 the start is −0.135 and the 0.28 shank ends at
                    ' 0.145.
                    Gl.glTranslatef(-m1, -((D1 - m3) - s), Thickness / 2 - BraceLen / 2 - DC)
                End If
                Gl.glColor3f((0.7), (0.7), (0.8))                                     'Bolt number 1
                ' A solid disc caps the start of the shank, because gluCylinder leaves both ends
                ' open.
                Glu.gluDisk(cylo, 0, f2, 32, 32)
                ' The shank colour is set after the first cap, so that cap keeps the lighter
                ' shade; the second cap sets the lighter shade again at the far end.
                Gl.glColor3f((0.6), (0.6), (0.7))
                ' The shank runs through every ply plus DC on each side. The ply stack is the full
                ' diameter for LTUBE, BraceBF for LRHS, and two flange or leg thicknesses plus the
                ' plate for LU and LANGLE. With BraceT 0.01, Thickness 0.01 and DC 0.04, an LANGLE
                ' shank is 0.11 long.
                If (LTUBE) Then
                    ' Exactly one of these branches draws the shank when a section flag is set.
                    ' With none set, the caps, nuts and washers are still recorded, without a
                    ' shank or ply offsets.
                    Glu.gluCylinder(cylo, f2, f2, BraceLen + 2 * DC, 32, 32)
                ElseIf (LRHS) Then
                    Glu.gluCylinder(cylo, f2, f2, BraceBF + 2 * DC, 32, 32)
                ElseIf (LU) Then
                    ' The channel shank is 2·BraceTW + Thickness plus DC at each end, 0.102 with
                    ' BraceTW 0.006, Thickness 0.01 and DC 0.04.
                    Glu.gluCylinder(cylo, f2, f2, 2 * BraceTW + 2 * DC + Thickness, 32, 32)
                ElseIf (LANGLE) Then
                    Glu.gluCylinder(cylo, f2, f2, 2 * BraceT + 2 * DC + Thickness, 32, 32)
                End If
                ' Step back from the ply face by the nut and washer thickness, so that both finish
                ' exactly at DC, where the plies begin. With DC 0.04, TW 0.003 and TN 0.01 the nut
                ' spans 0.027 to 0.037 and the washer 0.037 to 0.040. If TW + TN exceeded DC, the
                ' nut would start before the shank does.
                Gl.glTranslatef(0, 0, DC - TW - TN)
                ' The nut side is drawn first and its disc after at the same z, so the disc lies
                ' on the nut face turned away from the plies.
                Gl.glColor3f(0.7, 0.7, 0.7)
                ' Six slices make the nut a hexagonal prism, and its end disc also uses six slices
                ' to match.
                Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)               'Nut
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(cylo, 0, f1, 6, 6)
                ' Moving TN reaches the nut's ply-side face, where the washer starts.
                Gl.glTranslatef(0, 0, TN)
                Gl.glColor3f(0.5, 0.5, 0.5)
                ' The washer is a short cylinder of radius DD1 running TW toward the plies, and
                ' its disc is drawn at its start, against the nut.
                Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                Gl.glColor3f((0.6), (0.6), (0.7))
                ' This disc covers the washer face from the bolt radius f2 out to DD1.
                Glu.gluDisk(cylo, f2, DD1, 32, 32)                 'Washer
                ' Skip the washer and the whole ply stack to reach the far ply face. This step has
                ' to match the ply thickness used for the shank length above, or the far washer
                ' and nut end up off the shank. In the LANGLE example the far washer spans 0.070 to
                ' 0.073 and the far nut 0.073 to 0.083.
                If (LTUBE) Then
                    ' For CHS the far ply face is a whole diameter away, so the step is TW +
                    ' BraceLen, 0.203 with TW 0.003.
                    Gl.glTranslatef(0, 0, TW + BraceLen)
                ElseIf (LRHS) Then
                    ' For RHS the step is TW + BraceBF, 0.103 with BraceBF 0.1.
                    Gl.glTranslatef(0, 0, TW + BraceBF)
                ElseIf (LU) Then
                    ' For channels it is TW + 2·BraceTW + Thickness, 0.025 with BraceTW 0.006 and
                    ' Thickness 0.01.
                    Gl.glTranslatef(0, 0, TW + 2 * BraceTW + Thickness)
                ElseIf (LANGLE) Then
                    Gl.glTranslatef(0, 0, TW + 2 * BraceT + Thickness)
                End If
                Gl.glColor3f((0.5), (0.5), (0.5))
                ' On the far side the washer starts at the ply face, and its disc is drawn only
                ' after stepping TW, on the face toward the far nut. On both sides, then, the
                ' washer disc faces the nut and the face on the plies is left open.
                Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                Gl.glTranslatef(0, 0, TW)
                Gl.glColor3f((0.6), (0.6), (0.7))
                Glu.gluDisk(cylo, f2, DD1, 32, 32)
                Gl.glColor3f(0.7, 0.7, 0.7)
                ' The far nut starts where the washer ends and runs TN outward; its disc comes
                ' after the TN step, on its outer face, as the near nut's disc is on its outer
                ' face.
                Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)               'Nut
                Gl.glTranslatef(0, 0, TN)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(cylo, 0, f1, 6, 6)
                ' This returns to the end of the shank, plies + 2·DC from its start (0.11 in the
                ' example), where the second cap closes it.
                Gl.glTranslatef(0, 0, DC - TW - TN)
                Gl.glColor3f((0.7), (0.7), (0.8))
                Glu.gluDisk(cylo, 0, f2, 32, 32)
                ' The pop returns to the bolt frame set before the loop, ready for bolt 2 of the
                ' same row.
                Gl.glPopMatrix()

                'Bolt number 2
                Gl.glPushMatrix()
                ' Bolt 2 repeats bolt 1's drawing sequence; only the column offset in x differs.
                If (LANGLE) Then
                    ' Bolt 2 is the column at the far edge, m2 in from −Width, while bolt 1 is m1
                    ' in from 0.
                    Gl.glTranslatef(-Width + m2, -((BraceLen / 2 - m3) - s), -DC - BraceT)
                ElseIf (LU) Then
                    ' The channel, RHS and CHS starts along z are the same as for bolt 1, so both
                    ' ends of a row cross the plies at the same depth.
                    Gl.glTranslatef(-Width + m2, -((D2 - m3) - s), -DC - BraceTW)
                ElseIf (LRHS) Then
                    ' RHS bolt 2 uses the same centred start, Thickness/2 − BraceBF/2 − DC, as
                    ' bolt 1.
                    Gl.glTranslatef(-Width + m2, -((D2 - m3) - s), Thickness / 2 - BraceBF / 2 - DC)
                ElseIf (LTUBE) Then
                    Gl.glTranslatef(-Width + m2, -((D1 - m3) - s), Thickness / 2 - BraceLen / 2 - DC)
                End If
                ' From here to the pop the calls match bolt 1's, so a change to the shank, washer
                ' or nut sequence has to be made in all six bolt blocks, three in each plane.
                Gl.glColor3f((0.7), (0.7), (0.8))
                Glu.gluDisk(cylo, 0, f2, 32, 32)
                Gl.glColor3f((0.6), (0.6), (0.7))
                If (LTUBE) Then
                    Glu.gluCylinder(cylo, f2, f2, BraceLen + 2 * DC, 32, 32)
                ElseIf (LRHS) Then
                    Glu.gluCylinder(cylo, f2, f2, BraceBF + 2 * DC, 32, 32)
                ElseIf (LU) Then
                    Glu.gluCylinder(cylo, f2, f2, 2 * BraceTW + 2 * DC + Thickness, 32, 32)
                ElseIf (LANGLE) Then
                    Glu.gluCylinder(cylo, f2, f2, 2 * BraceT + 2 * DC + Thickness, 32, 32)
                End If
                Gl.glTranslatef(0, 0, DC - TW - TN)
                Gl.glColor3f(0.7, 0.7, 0.7)
                Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(cylo, 0, f1, 6, 6)
                Gl.glTranslatef(0, 0, TN)
                Gl.glColor3f(0.5, 0.5, 0.5)
                Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                Gl.glColor3f((0.6), (0.6), (0.7))
                Glu.gluDisk(cylo, f2, DD1, 32, 32)
                If (LTUBE) Then
                    Gl.glTranslatef(0, 0, TW + BraceLen)
                ElseIf (LRHS) Then
                    Gl.glTranslatef(0, 0, TW + BraceBF)
                ElseIf (LU) Then
                    Gl.glTranslatef(0, 0, TW + 2 * BraceTW + Thickness)
                ElseIf (LANGLE) Then
                    Gl.glTranslatef(0, 0, TW + 2 * BraceT + Thickness)
                End If
                Gl.glColor3f((0.5), (0.5), (0.5))
                Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                Gl.glTranslatef(0, 0, TW)
                Gl.glColor3f((0.6), (0.6), (0.7))
                Glu.gluDisk(cylo, f2, DD1, 32, 32)
                Gl.glColor3f(0.7, 0.7, 0.7)
                Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)
                Gl.glTranslatef(0, 0, TN)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(cylo, 0, f1, 6, 6)
                Gl.glTranslatef(0, 0, DC - TW - TN)
                Gl.glColor3f((0.7), (0.7), (0.8))
                Glu.gluDisk(cylo, 0, f2, 32, 32)
                Gl.glPopMatrix()

                ' G is set afresh in each row but depends only on Width, m1, m2 and c, so every
                ' row gets the same pitch.
                G = 0
                If (c > 1) Then                 'Here the distance of the bolts of a branch in x axis are calculated.
                    ' G is the column pitch across the plate width after both edge distances are
                    ' removed. Example: Width 0.3, m1 = m2 = 0.04 and three columns give 0.22/2 =
                    ' 0.11. With one column G stays 0 and the inner loop does not run, but bolts 1
                    ' and 2 are still drawn.
                    G = (Width - m1 - m2) / (c - 1)
                End If
                ' f3 restarts at 0 in each row, so the inner columns of every row line up at the
                ' same x.
                f3 = 0
                ' j runs to c − 2 and f3 grows by G on each pass, so the inner columns drawn here
                ' sit at −m1 − G, −m1 − 2G and so on, short of bolt 2 at −Width + m2. In the
                ' example the one inner column falls at −0.15.
                For j = 1 To (c - 2)
                    If .WeldedConnection Then Exit For
                    ' f3 is advanced before drawing, so the first inner column lands one pitch G
                    ' in from bolt 1 rather than on top of it.
                    f3 = f3 + G

                    Gl.glPushMatrix()

                    'Intermediate bolts
                    If (LANGLE) Then
                        ' The inner columns use bolt 1's y and shank start for this row; only x
                        ' changes.
                        Gl.glTranslatef(-m1 - f3, -((BraceLen / 2 - m3) - s), -DC - BraceT)
                    ElseIf (LU) Then
                        Gl.glTranslatef(-m1 - f3, -((D2 - m3) - s), -DC - BraceTW)
                    ElseIf (LRHS) Then
                        Gl.glTranslatef(-m1 - f3, -((D2 - m3) - s), Thickness / 2 - BraceBF / 2 - DC)
                    ElseIf (LTUBE) Then
                        Gl.glTranslatef(-m1 - f3, -((D1 - m3) - s), Thickness / 2 - DC - BraceLen / 2)
                    End If
                    Gl.glColor3f((0.7), (0.7), (0.8))
                    Glu.gluDisk(cylo, 0, f2, 32, 32)
                    Gl.glColor3f((0.6), (0.6), (0.7))
                    If (LTUBE) Then
                        Glu.gluCylinder(cylo, f2, f2, BraceLen + 2 * DC, 32, 32)
                    ElseIf (LRHS) Then
                        Glu.gluCylinder(cylo, f2, f2, BraceBF + 2 * DC, 32, 32)
                    ElseIf (LU) Then
                        Glu.gluCylinder(cylo, f2, f2, 2 * BraceTW + 2 * DC + Thickness, 32, 32)
                    ElseIf (LANGLE) Then
                        Glu.gluCylinder(cylo, f2, f2, 2 * BraceT + 2 * DC + Thickness, 32, 32)
                    End If
                    Gl.glTranslatef(0, 0, DC - TW - TN)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Glu.gluDisk(cylo, 0, f1, 6, 6)
                    Gl.glTranslatef(0, 0, TN)
                    Gl.glColor3f(0.5, 0.5, 0.5)
                    Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                    Gl.glColor3f((0.6), (0.6), (0.7))
                    Glu.gluDisk(cylo, f2, DD1, 32, 32)
                    If (LTUBE) Then
                        Gl.glTranslatef(0, 0, TW + BraceLen)
                    ElseIf (LRHS) Then
                        Gl.glTranslatef(0, 0, TW + BraceBF)
                    ElseIf (LU) Then
                        Gl.glTranslatef(0, 0, TW + 2 * BraceTW + Thickness)
                    ElseIf (LANGLE) Then
                        Gl.glTranslatef(0, 0, TW + 2 * BraceT + Thickness)
                    End If
                    Gl.glColor3f((0.5), (0.5), (0.5))
                    Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                    Gl.glTranslatef(0, 0, TW)
                    Gl.glColor3f((0.6), (0.6), (0.7))
                    Glu.gluDisk(cylo, f2, DD1, 32, 32)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)
                    Gl.glTranslatef(0, 0, TN)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Glu.gluDisk(cylo, 0, f1, 6, 6)
                    Gl.glTranslatef(0, 0, DC - TW - TN)
                    Gl.glColor3f((0.7), (0.7), (0.8))
                    Glu.gluDisk(cylo, 0, f2, 32, 32)
                    Gl.glPopMatrix()
                Next j
                ' s moves on to the next row only after every column of this row has been drawn.
                s = s + delta
            Next i
            ' This pop discards the bolt frame, so the second plane rebuilds it from the two
            ' initial rotations.
            Gl.glPopMatrix()  'End of step 0 first plane

            'Step 0 second plate
            Gl.glPushMatrix()
            ' These four steps repeat the first plane's frame; the extra shift that follows is
            ' what separates the planes.
            Gl.glRotatef(90, 0, 1, 0)
            Gl.glTranslatef(-BraceLen / 2, 0, 0)
            Gl.glRotatef(AngleA, 0, 0, 1)
            Gl.glTranslatef(-(BraceLen / 2 * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180)), 0, -Thickness / 2)
            ' The second plane sits BraceLen·tan|AngleA| + BraceLen/cos|AngleA| further along x of
            ' this frame. In the example that is 0.1155 + 0.2309 = 0.3464.
            Gl.glTranslatef(2 * (BraceLen / 2) * Math.Sin(Math.Abs(AngleA) * Math.PI / 180) / Math.Cos(Math.Abs(AngleA) * Math.PI / 180) + BraceLen / Math.Cos(Math.Abs(AngleA) * Math.PI / 180), 0, 0)

            If (L > 1) Then
                If (LANGLE) Then
                    delta = (BraceLen - BraceT - m3 - m4) / (L - 1)
                ElseIf (LU Or LRHS) Then
                    delta = (BraceLen - 2 * BraceTF - m3 - m4) / (L - 1)
                ElseIf (LTUBE) Then
                    delta = (BraceLen - 2 * BraceT - m3 - m4) / (L - 1)
                End If
            End If
            ' Rows start again from the first row for the second plane, and delta was just
            ' recomputed with the same formula.
            s = 0
            ' In brace-frame terms the first plane's columns run from z = m1 up to Width − m2, and
            ' this plane's run from −(BraceLen·tan|AngleA| + BraceLen/cos|AngleA|) downward by the
            ' same amounts, so the two groups extend away from each other.
            For i = 1 To L
                If .WeldedConnection Then Exit For
                Gl.glPushMatrix()
                If (LANGLE) Then
                    ' In this plane the column x positions are mirrored: bolt 1 is at +m1, bolt 2
                    ' at Width − m2, and the intermediate columns at m1 + f4.
                    Gl.glTranslatef(m1, -((BraceLen / 2 - m3) - s), -DC - BraceT)  'Apo panw os kato se kathe stadio prostithete to delta
                ElseIf (LU) Then
                    ' Channel, RHS and CHS rows here use the same y and shank start as in the
                    ' first plane; only the x sign changes.
                    Gl.glTranslatef(m1, -((D2 - m3) - s), -DC - BraceTW)  'Apo panw os kato se kathe stadio prostithete to delta
                ElseIf (LRHS) Then
                    ' For RHS the shank start is the same as in the first plane, −0.085 in the
                    ' example, since only x is mirrored.
                    Gl.glTranslatef(m1, -((D2 - m3) - s), Thickness / 2 - BraceBF / 2 - DC)
                ElseIf (LTUBE) Then
                    Gl.glTranslatef(m1, -((D1 - m3) - s), Thickness / 2 - BraceLen / 2 - DC)
                End If
                Gl.glColor3f((0.7), (0.7), (0.8))                                     'Bolt number 1
                Glu.gluDisk(cylo, 0, f2, 32, 32)
                Gl.glColor3f((0.6), (0.6), (0.7))
                If (LTUBE) Then
                    Glu.gluCylinder(cylo, f2, f2, BraceLen + 2 * DC, 32, 32)
                ElseIf (LRHS) Then
                    Glu.gluCylinder(cylo, f2, f2, BraceBF + 2 * DC, 32, 32)
                ElseIf (LU) Then
                    Glu.gluCylinder(cylo, f2, f2, 2 * BraceTW + 2 * DC + Thickness, 32, 32)
                ElseIf (LANGLE) Then
                    Glu.gluCylinder(cylo, f2, f2, 2 * BraceT + 2 * DC + Thickness, 32, 32)
                End If
                ' The nut, washer and far-side sequence is the same as the first plane's, with the
                ' same ply step per section.
                Gl.glTranslatef(0, 0, DC - TW - TN)
                Gl.glColor3f(0.7, 0.7, 0.7)
                Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)               'Nut
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(cylo, 0, f1, 6, 6)
                Gl.glTranslatef(0, 0, TN)
                Gl.glColor3f(0.5, 0.5, 0.5)
                Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                Gl.glColor3f((0.6), (0.6), (0.7))
                Glu.gluDisk(cylo, f2, DD1, 32, 32)                 'Washer
                If (LTUBE) Then
                    Gl.glTranslatef(0, 0, TW + BraceLen)
                ElseIf (LRHS) Then
                    Gl.glTranslatef(0, 0, TW + BraceBF)
                ElseIf (LU) Then
                    Gl.glTranslatef(0, 0, TW + 2 * BraceTW + Thickness)
                ElseIf (LANGLE) Then
                    Gl.glTranslatef(0, 0, TW + 2 * BraceT + Thickness)
                End If
                Gl.glColor3f((0.5), (0.5), (0.5))
                Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                Gl.glTranslatef(0, 0, TW)
                Gl.glColor3f((0.6), (0.6), (0.7))
                Glu.gluDisk(cylo, f2, DD1, 32, 32)
                Gl.glColor3f(0.7, 0.7, 0.7)
                Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)               'Nut
                Gl.glTranslatef(0, 0, TN)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(cylo, 0, f1, 6, 6)
                Gl.glTranslatef(0, 0, DC - TW - TN)
                Gl.glColor3f((0.7), (0.7), (0.8))
                Glu.gluDisk(cylo, 0, f2, 32, 32)
                Gl.glPopMatrix()

                'Bolt number 2
                Gl.glPushMatrix()
                If (LANGLE) Then
                    Gl.glTranslatef(Width - m2, -((BraceLen / 2 - m3) - s), -DC - BraceT)
                ElseIf (LU) Then
                    Gl.glTranslatef(Width - m2, -((D2 - m3) - s), -DC - BraceTW)
                ElseIf (LRHS) Then
                    Gl.glTranslatef(Width - m2, -((D2 - m3) - s), Thickness / 2 - BraceBF / 2 - DC)
                ElseIf (LTUBE) Then
                    Gl.glTranslatef(Width - m2, -((D1 - m3) - s), Thickness / 2 - BraceLen / 2 - DC)
                End If
                Gl.glColor3f((0.7), (0.7), (0.8))
                Glu.gluDisk(cylo, 0, f2, 32, 32)
                Gl.glColor3f((0.6), (0.6), (0.7))
                If (LTUBE) Then
                    Glu.gluCylinder(cylo, f2, f2, BraceLen + 2 * DC, 32, 32)
                ElseIf (LRHS) Then
                    Glu.gluCylinder(cylo, f2, f2, BraceBF + 2 * DC, 32, 32)
                ElseIf (LU) Then
                    Glu.gluCylinder(cylo, f2, f2, 2 * BraceTW + 2 * DC + Thickness, 32, 32)
                ElseIf (LANGLE) Then
                    Glu.gluCylinder(cylo, f2, f2, 2 * BraceT + 2 * DC + Thickness, 32, 32)
                End If
                Gl.glTranslatef(0, 0, DC - TW - TN)
                Gl.glColor3f(0.7, 0.7, 0.7)
                Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(cylo, 0, f1, 6, 6)
                Gl.glTranslatef(0, 0, TN)
                Gl.glColor3f(0.5, 0.5, 0.5)
                Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                Gl.glColor3f((0.6), (0.6), (0.7))
                Glu.gluDisk(cylo, f2, DD1, 32, 32)
                If (LTUBE) Then
                    Gl.glTranslatef(0, 0, TW + BraceLen)
                ElseIf (LRHS) Then
                    Gl.glTranslatef(0, 0, TW + BraceBF)
                ElseIf (LU) Then
                    Gl.glTranslatef(0, 0, TW + 2 * BraceTW + Thickness)
                ElseIf (LANGLE) Then
                    Gl.glTranslatef(0, 0, TW + 2 * BraceT + Thickness)
                End If
                Gl.glColor3f((0.5), (0.5), (0.5))
                Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                Gl.glTranslatef(0, 0, TW)
                Gl.glColor3f((0.6), (0.6), (0.7))
                Glu.gluDisk(cylo, f2, DD1, 32, 32)
                Gl.glColor3f(0.7, 0.7, 0.7)
                Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)
                Gl.glTranslatef(0, 0, TN)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(cylo, 0, f1, 6, 6)
                Gl.glTranslatef(0, 0, DC - TW - TN)
                Gl.glColor3f((0.7), (0.7), (0.8))
                Glu.gluDisk(cylo, 0, f2, 32, 32)
                Gl.glPopMatrix()

                ' G2 uses the same formula as G. With Width 0.3, m1 = m2 = 0.04 and four columns
                ' it is 0.22/3 ≈ 0.0733, giving inner columns at 0.1133 and 0.1867 before bolt 2
                ' at 0.26.
                G2 = 0
                If (c > 1) Then                 'Here the distance of the bolts of a branch in x axis are calculated.
                    G2 = (Width - m1 - m2) / (c - 1)
                End If
                ' f4 restarts at 0 in each row, as f3 does in the first plane.
                f4 = 0
                For j = 1 To (c - 2)
                    If .WeldedConnection Then Exit For
                    f4 = f4 + G2

                    Gl.glPushMatrix()

                    'Intermediate bolts
                    If (LANGLE) Then
                        ' Here the inner columns move in +x from bolt 1 at m1 toward bolt 2 at
                        ' Width − m2.
                        Gl.glTranslatef(m1 + f4, -((BraceLen / 2 - m3) - s), -DC - BraceT)
                    ElseIf (LU) Then
                        Gl.glTranslatef(m1 + f4, -((D2 - m3) - s), -DC - BraceTW)
                    ElseIf (LRHS) Then
                        Gl.glTranslatef(m1 + f4, -((D2 - m3) - s), Thickness / 2 - BraceBF / 2 - DC)
                    ElseIf (LTUBE) Then
                        Gl.glTranslatef(m1 + f4, -((D1 - m3) - s), Thickness / 2 - DC - BraceLen / 2)
                    End If
                    Gl.glColor3f((0.7), (0.7), (0.8))
                    Glu.gluDisk(cylo, 0, f2, 32, 32)
                    Gl.glColor3f((0.6), (0.6), (0.7))
                    If (LTUBE) Then
                        Glu.gluCylinder(cylo, f2, f2, BraceLen + 2 * DC, 32, 32)
                    ElseIf (LRHS) Then
                        Glu.gluCylinder(cylo, f2, f2, BraceBF + 2 * DC, 32, 32)
                    ElseIf (LU) Then
                        Glu.gluCylinder(cylo, f2, f2, 2 * BraceTW + 2 * DC + Thickness, 32, 32)
                    ElseIf (LANGLE) Then
                        Glu.gluCylinder(cylo, f2, f2, 2 * BraceT + 2 * DC + Thickness, 32, 32)
                    End If
                    Gl.glTranslatef(0, 0, DC - TW - TN)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Glu.gluDisk(cylo, 0, f1, 6, 6)
                    Gl.glTranslatef(0, 0, TN)
                    Gl.glColor3f(0.5, 0.5, 0.5)
                    Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                    Gl.glColor3f((0.6), (0.6), (0.7))
                    Glu.gluDisk(cylo, f2, DD1, 32, 32)
                    If (LTUBE) Then
                        Gl.glTranslatef(0, 0, TW + BraceLen)
                    ElseIf (LRHS) Then
                        Gl.glTranslatef(0, 0, TW + BraceBF)
                    ElseIf (LU) Then
                        Gl.glTranslatef(0, 0, TW + 2 * BraceTW + Thickness)
                    ElseIf (LANGLE) Then
                        Gl.glTranslatef(0, 0, TW + 2 * BraceT + Thickness)
                    End If
                    Gl.glColor3f((0.5), (0.5), (0.5))
                    Glu.gluCylinder(cylo, DD1, DD1, TW, 32, 32)
                    Gl.glTranslatef(0, 0, TW)
                    Gl.glColor3f((0.6), (0.6), (0.7))
                    Glu.gluDisk(cylo, f2, DD1, 32, 32)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Glu.gluCylinder(cylo, f1, f1, TN, 6, 6)
                    Gl.glTranslatef(0, 0, TN)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Glu.gluDisk(cylo, 0, f1, 6, 6)
                    Gl.glTranslatef(0, 0, DC - TW - TN)
                    Gl.glColor3f((0.7), (0.7), (0.8))
                    Glu.gluDisk(cylo, 0, f2, 32, 32)
                    Gl.glPopMatrix()
                Next j
                s = s + delta
            Next i
            ' After this pop only the two initial rotations remain; the wedge blocks below add no
            ' AngleA turn of their own.
            Gl.glPopMatrix()  'End of step 0 second plane

            ' AngleA > 0 puts the wedge apex and the flange quads on the +y side. The other branch
            ' puts them on the −y side. Both branches build the near-end wedges toward +z and the
            ' far-end wedges toward −z. At AngleA 0 every wedge has zero area.
            If (LU) Then
                ' The wedge frames are not turned, so each vertex carries the slant through
                ' explicit Sin and Cos of AngleA.
                If (AngleA > 0) Then

                    ' Each wedge is a right triangle in the plane of one wall. One edge lies along
                    ' y with length BraceLen/cos(AngleA). A second edge has length BraceLen and is
                    ' tilted by AngleA. The third edge has length BraceLen·tan(AngleA). For
                    ' BraceLen 0.2 and AngleA 30 the vertices are y = ±0.1155 at z = 0 and (y
                    ' 0.0577, z 0.1), giving edges of 0.2309, 0.2 and 0.1155.
                    Gl.glPushMatrix()
                    ' This is the brace block's half-depth move without its turn or tan shift, on
                    ' the +Thickness/2 side of the upper channel.
                    Gl.glTranslatef(Thickness / 2, 0, BraceLen / 2)
                    ' glColor3f may be called between glBegin and glEnd; it applies to the
                    ' vertices that follow.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    ' The apex is BraceLen·sin(AngleA) up z and BraceLen·sin²(AngleA)/cos(AngleA)
                    ' back from the +y corner along y, 0.1155 − 0.0577 in the example.
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' The second triangle is the same shape at x = BraceTW, the other face of the
                    ' channel wall.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' The quads between x = 0 and BraceBF close the outer face of the flange and
                    ' the face BraceTF inside it. The inner one is scaled to BraceLen − BraceTF.
                    ' The 0.65 quad that follows is the flange edge at x = BraceBF.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    ' This quad runs across the flange from x = 0 to BraceBF, along the slanted
                    ' edge from the +y corner up to the apex.
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' With BraceTF 0.01 the inner edge starts at y = 0.09/cos 30° = 0.1039, and
                    ' its apex is at (0.0491, 0.095).
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    ' The edge face at x = BraceBF joins the two slanted lines: 0.1155 and 0.1039
                    ' on z = 0, then 0.0491 at z 0.095 and 0.0577 at z 0.1.
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' The far-end wedges are drawn BraceLen lower and flipped in z. Their y range
                    ' is shifted by BraceLen·tan(AngleA), which is 0.1155 in the example, so the y
                    ' span runs from 0 to 0.2309.
                    Gl.glTranslatef(0, 0, -BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    ' The far apex sits at y = BraceLen·tan − BraceLen/(2·cos) + BraceLen·sin²/cos
                    ' and z = −BraceLen·sin(AngleA), which is (0.0577, −0.1) in the example.
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    ' A copy at x = BraceTW, as at the near end.
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' At the far end the flange quads lie along the −y corner, y = 0 in the
                    ' example, opposite the near end's +y corner.
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' The inner far quad starts at 0.1155 − 0.1039 = 0.0116 and reaches its apex
                    ' at (0.0664, −0.095) with BraceTF 0.01.
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    ' The far edge face at x = BraceBF joins y = 0 and 0.0116 on z = 0 to the two
                    ' apexes.
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' The same far-end set is repeated Thickness away on the other side. Every x
                    ' offset is negated there, so the walls extend in −x instead of +x.
                    Gl.glTranslatef(-Thickness, 0, 0)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    ' Overall this triangle lies at x = +Thickness/2 − Thickness = −Thickness/2,
                    ' which is −0.005 with Thickness 0.01.
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    ' The wall's other face is at −BraceTW here instead of +BraceTW.
                    Gl.glVertex3f(-BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' Flange quads on this side run from x = 0 to −BraceBF.
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' Move back to the near end for the fourth set on this side. The PushMatrix at
                    ' the start of this branch undoes all three moves.
                    Gl.glTranslatef(0, 0, BraceLen)
                    ' The fourth set repeats the near-end triangles and quads with x negated, at z
                    ' = +BraceLen/2 again.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(-BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(-BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(-BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' The pop clears all three moves, so the LANGLE and LRHS wedge blocks start
                    ' from the same frame.
                    Gl.glPopMatrix()
                Else
                    ' Here sin(AngleA) is negative, so −BraceLen·sin(AngleA) is positive. The
                    ' near-end wedges still rise toward +z, but the signs of the y terms are
                    ' swapped, so the apex lands on −y. With AngleA −30 the apex is at (y −0.0577,
                    ' z 0.1).
                    Gl.glPushMatrix()
                    ' Same half-depth move and +Thickness/2 side as the positive branch.
                    Gl.glTranslatef(Thickness / 2, 0, BraceLen / 2)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' In this branch the near flange quads run along the −y corner, y = −0.1155
                    ' with AngleA −30.
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' The inner quad starts at −0.1039 and its apex is at (−0.0491, 0.095) with
                    ' BraceTF 0.01.
                    Gl.glVertex3f(0, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    ' The near edge face joins −0.1155 and −0.1039 on z = 0 to the two apexes.
                    Gl.glVertex3f(BraceBF, -(BraceLen / 2) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(BraceBF, -(BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180)) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' For AngleA −30 the far base runs from y = −0.2309 to 0 and its apex is at
                    ' (−0.0577, −0.1), since tan(AngleA) is now negative.
                    Gl.glTranslatef(0, 0, -BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' The far flange quads in this branch follow the +y corner, y = 0 in the
                    ' example.
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' The inner far quad runs from −0.1155 + 0.1039 = −0.0116 to its apex at
                    ' (−0.0664, −0.095).
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' The far set is repeated on the −Thickness side with every x offset negated.
                    Gl.glTranslatef(-Thickness, 0, 0)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(-BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' Back at the near end on the −Thickness side for the last set.
                    Gl.glTranslatef(0, 0, BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(-BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(-BraceBF, -(BraceLen / 2) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(-BraceBF, -(BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180)) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glPopMatrix()
                End If
            End If

            ' The angle wedges sit in their own If, and each of its two branches works inside its
            ' own push and pop.
            If (LANGLE) Then
                If AngleA > 0 Then
                    Gl.glPushMatrix()
                    ' The angle wedges follow the channel ones, with BraceT in place of BraceTW
                    ' and BraceTF. The near end gets the triangles, both leg quads and the edge at
                    ' x = BraceBF. The far end gets only the triangles and the strip between x = 0
                    ' and BraceT on its −y edge.
                    Gl.glTranslatef(Thickness / 2, 0, BraceLen / 2)
                    ' The first two triangles sit at x = 0 and x = BraceT, the two faces of the
                    ' leg.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' With BraceT 0.01 this inner quad matches the channel example: it starts at
                    ' 0.1039 and its apex is at (0.0491, 0.095).
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' Step to the far end, BraceLen down z.
                    Gl.glTranslatef(0, 0, -BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' This strip spans only x = 0 to BraceT along the −y slanted edge, from y = 0
                    ' up to the apex 0.0577 in the example.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' Move to the −Thickness side for the far-end set mirrored in x.
                    Gl.glTranslatef(-Thickness, 0, 0)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(-BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' Back to the near end on the −Thickness side, where the full set is drawn
                    ' with x negated.
                    Gl.glTranslatef(0, 0, BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(-BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(-BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(-BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glPopMatrix()
                Else
                    ' For AngleA ≤ 0 the roles of the two ends swap. The near end gets only the
                    ' triangles and the thin strip, and the far end gets the full set of leg
                    ' quads.
                    Gl.glPushMatrix()
                    ' Same start as the positive branch: the +Thickness/2 side, half a depth up z.
                    Gl.glTranslatef(Thickness / 2, 0, BraceLen / 2)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' With AngleA −30 this strip runs along the −y slanted edge from y = −0.1155
                    ' to the apex −0.0577 at z 0.1.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' At the far end this branch draws the full leg quads along the +y edge, y = 0
                    ' in the −30 example.
                    Gl.glTranslatef(0, 0, -BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' The inner far quad runs from −0.0116 to its apex at (−0.0664, −0.095) with
                    ' BraceT 0.01.
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glTranslatef(-Thickness, 0, 0)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(-BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceT) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceT) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(-BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' The last set is the near-end strip on the −Thickness side, with x running to
                    ' −BraceT.
                    Gl.glTranslatef(0, 0, BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(-BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.65, 0.65, 0.65)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(-BraceT, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glPopMatrix()
                End If
            End If

            ' Only the LU, LANGLE and LRHS sections get end wedges here. The hollow section is
            ' shifted by −BraceBF/2 so it is centred on x = 0. Its wedges are drawn once per end,
            ' on four walls at x = 0, BraceTW, BraceBF − BraceTW and BraceBF, with no repeated set
            ' at −Thickness.
            If LRHS Then
                ' AngleA > 0 picks the layout with the apex on +y, as in the channel and angle
                ' blocks.
                If AngleA > 0 Then
                    Gl.glPushMatrix()
                    Gl.glTranslatef(-BraceBF / 2, 0, BraceLen / 2)
                    ' With BraceBF 0.1 the four wall triangles lie at x = −0.05, −0.05 + BraceTW,
                    ' 0.05 − BraceTW and 0.05.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceBF - BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' These two quads close the outer face of the wall on the apex side and the
                    ' face BraceTF inside it.
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' With BraceLen 0.2, AngleA 30 and BraceTF 0.01, the outer quad runs from y =
                    ' 0.1155 to the apex 0.0577 and the inner one from 0.1039 to 0.0491.
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' Both RHS ends draw four triangles and two quads; neither end has an edge
                    ' face at x = BraceBF.
                    Gl.glTranslatef(0, 0, -BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    ' The far quads follow the −y edge: from y = 0 to the apex 0.0577 for the
                    ' outer one and from 0.0116 to 0.0664 for the inner one, in the example.
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glPopMatrix()
                Else
                    ' For AngleA ≤ 0 the RHS near quads move to the −y side and the far quads to
                    ' the +y side, as in the channel branch.
                    Gl.glPushMatrix()
                    Gl.glTranslatef(-BraceBF / 2, 0, BraceLen / 2)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceBF - BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF - BraceTW, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, -BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) + BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, -((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) + (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), -(BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    ' With AngleA −30 the far triangles span y = −0.2309 to 0, and the quads
                    ' follow y = 0 and −0.0116.
                    Gl.glTranslatef(0, 0, -BraceLen)
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.8, 0.8, 0.8)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) - BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF - BraceTW, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + BraceLen / 2 / Math.Cos(AngleA * Math.PI / 180) - BraceLen * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), BraceLen * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glBegin(Gl.GL_POLYGON)
                    Gl.glColor3f(0.7, 0.7, 0.7)
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180), 0)
                    Gl.glVertex3f(BraceBF, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glVertex3f(0, BraceLen * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180) + ((BraceLen / 2) - BraceTF) / Math.Cos(AngleA * Math.PI / 180) - (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180) * Math.Sin(AngleA * Math.PI / 180) / Math.Cos(AngleA * Math.PI / 180), (BraceLen - BraceTF) * Math.Sin(AngleA * Math.PI / 180))
                    Gl.glEnd()
                    Gl.glPopMatrix()
                End If
            End If

            ' Closes list 1. Every push above has a matching pop, so the only transforms left
            ' active after the list runs are the two initial rotations.
            Gl.glEndList()
            ' The quadric is freed after glEndList. The cylinders and discs it produced are
            ' already stored as GL commands in the list, so later calls of the list still draw
            ' them.
            Glu.gluDeleteQuadric(cylo)

        End With

    End Sub


#End Region

End Module
