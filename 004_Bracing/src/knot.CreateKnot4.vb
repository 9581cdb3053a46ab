' Records one OpenGL display list, KnotDisplayList, holding a fixed 3D model of a bolted joint
' between two I-shaped profiles: a first profile that, with use_loads set, runs along y, and a
' second one that runs along +z from the first one's web. Pairs of thin plates meet in L shapes
' and tie the two webs together, bolt/washer/nut stacks pass through the plates, and a green arrow
' is added when loads is set. All sizes are locals fixed at the top of CreateKnot4, and the
' derived half-sizes are computed once and reused by the faces. Each part is built inside its own
' glPushMatrix/glPopMatrix pair, so every part starts again from the list's base frame and the
' pairs must stay balanced. A single GLU quadric supplies all cylinders and disks and is released
' only after the list is closed.
Option Strict Off
Option Explicit On
Imports Tao.OpenGl
Imports Tao.Platform.Windows

Partial Module knot


    ''' <summary>
    ''' Needs a current OpenGL context, because every call below is recorded through it into
    ''' KnotDisplayList. The result is the contents of that list, which a later glCallList replays
    ''' relative to whatever modelview matrix is current at that time. Calling this again rebuilds
    ''' the list from scratch, because glNewList on an existing list name replaces its contents.
    ''' </summary>
    Public Sub CreateKnot4(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)
        ' GL_COMPILE only records commands, so nothing is drawn during this call. Every transform,
        ' colour, vertex and push/pop up to glEndList becomes part of the list, and the Visual
        ' Basic Ifs and Fors decide here, once, which commands are recorded.
        GL.glNewList(KnotDisplayList, GL.GL_COMPILE)

        Dim colCountC As Integer
        Dim edgeRightC, edgeLeftC, edgeTopC, edgeBottomC As Single
        ' Locals declared without As, such as this one, are typed Object. Their arithmetic and
        ' their passing to the Single parameters of glVertex3f and glTranslatef depend on Option
        ' Strict Off for late binding and implicit conversion.
        Dim rowStepC
        Dim rowOffsetC
        Dim rowCountC As Integer
        Dim braidWidth, cableWidth As Single
        Dim halfBraidWidth, halfCableWidth
        ' Checked only once, when the list is built. While it is False, the whole bolt block for
        ' the A plates is skipped and none of its geometry is recorded.
        Dim showPlateABolts As Boolean
        Dim colCountA As Integer
        Dim boltDiameter As Single
        Dim boltRadius
        Dim nutDiameter As Single
        Dim nutRadius
        Dim washerDiameter As Single
        Dim washerRadius
        Dim edgeLeftA, edgeRightA, edgeTopA, edgeBottomA, braidHeight, cableHeight, spacing, plateHeightA, plateHeightC As Single
        Dim halfPlateHeightA, halfPlateHeightC, braidInner, cableInner
        Dim boltLength As Single
        Dim col, row As Integer
        Dim braidLength, cableLength As Single
        Dim quadric As Glu.GLUquadric
        ' Row counts give exactly that many rows. Column counts always give the two explicit edge
        ' columns plus count - 2 inner ones from the For loops, so values of 1 or 2 look the same.
        Dim rowCountA As Integer = 2
        colCountA = 2
        rowCountC = 2
        colCountC = 2
        Dim braidWall, cableWall As Single
        ' Besides giving the thickness of the A plates, this value positions the C plates and
        ' every mirrored C bolt through the 2 * plateThicknessA terms. Changing it therefore moves
        ' those parts as well.
        Dim plateThicknessA As Single = 0.02
        Dim plateThicknessC, nutHeight, gapWidth, cableThickness As Single
        Dim halfGap, halfCableThickness
        Dim washerThickness As Single
        Dim use_loads As Boolean

        'Dimenzije profila
        Dim plateLengthA As Single = 0.4
        ' Both plate types are 0.4 long and 0.4 high. The A plates lie against the web of the
        ' second profile and the C plates against the web of the first.
        plateHeightA = 0.4
        plateThicknessC = 0.02
        Dim plateLengthC As Single = 0.4
        plateHeightC = 0.4

        'Dimenzije sajle
        braidWall = 0.02
        ' Flange thickness of the first profile, giving an inner face at 0.3 - 0.03 = 0.27. Later,
        ' inside the C bolt loop, it is overwritten with cableThickness and used as the back-bolt
        ' offset.
        cableWall = 0.03
        ' Overall heights, measured from the outer face of one flange to the other: the second
        ' profile spans y = ±0.25 and the first spans ±0.3 in its own cross-section plane.
        braidHeight = 0.5
        cableHeight = 0.6
        ' Extruded lengths. The second profile runs along z from 0 to 0.4, and the first is
        ' centred on its origin, so it spans ±0.4.
        braidLength = 0.4
        cableLength = 0.8
        ' Web thickness of the second profile; each half of the web is halfGap = 0.01 thick. It
        ' also separates the two A plates and feeds the x offsets of the mirrored C plate and its
        ' bolts.
        gapWidth = 0.02
        ' Web thickness of the first profile, split as ±0.015 about its mid-plane. It also sets
        ' the first translation and, when use_loads is set, the back-bolt offset.
        cableThickness = 0.03
        ' Flange widths. Each quadrant of a profile draws half of this width, so the flanges span
        ' x = ±0.2 in each profile's own frame.
        braidWidth = 0.4
        cableWidth = 0.4

        ' Bolt centres sit this far in from the plate edges. With a 0.4 plate this puts the edge
        ' columns at 0.02 and 0.38 along the plate, and the rows at 0.18 and -0.18.
        edgeLeftA = 0.02
        edgeRightA = 0.02
        edgeTopA = 0.02
        edgeBottomA = 0.02
        edgeRightC = 0.02
        edgeLeftC = 0.02
        edgeTopC = 0.02
        edgeBottomC = 0.02
        ' Sizes for the stacked bolt parts. The washer radius 0.025, the nut radius 0.015 and the
        ' bolt radius 0.005 are halved later from these diameters.
        washerDiameter = 0.05
        washerThickness = 0.01
        nutDiameter = 0.03
        ' Must be at least washerThickness + nutHeight (0.03). Otherwise the last translate of
        ' each stack goes negative and the bolt-end disk lands inside the nut. With 0.05 the bolt
        ' ends 0.02 past the nut.
        boltLength = 0.05
        spacing = 0.02
        boltDiameter = 0.01
        nutHeight = 0.02

        ' When True, the first profile is turned so that its web faces +z with a face at z = 0,
        ' and the C back bolts take their offset from cableThickness.
        use_loads = True
        showPlateABolts = False

        ' This one quadric is reused by every cylinder and disk in the list. It must stay alive
        ' until glEndList, because the GLU calls emit their geometry while the list is being
        ' compiled.
        quadric = Glu.gluNewQuadric()
        ' GLU_FILL makes the cylinders and disks solid surfaces rather than lines or points.
        Glu.gluQuadricDrawStyle(quadric, Glu.GLU_FILL)

        ' Derived half-sizes used as vertex coordinates: halfPlateHeightA = 0.2, braidInner =
        ' 0.23, cableInner = 0.27, halfGap = 0.01, halfCableThickness = 0.015, both half widths
        ' 0.2, and washerRadius = 0.025.
        Dim halfPlateLengthA As Object = plateLengthA / 2
        halfPlateHeightA = plateHeightA / 2
        Dim halfPlateLengthC As Object = plateLengthC / 2
        halfPlateHeightC = plateHeightC / 2
        braidInner = braidHeight / 2 - braidWall
        cableInner = cableHeight / 2 - cableWall
        halfGap = gapWidth / 2
        halfCableThickness = cableThickness / 2
        halfBraidWidth = braidWidth / 2
        halfCableWidth = cableWidth / 2
        washerRadius = washerDiameter / 2

        ' Isolates the transforms of the first profile so that the second profile starts again
        ' from the list's base frame after the matching pop.
        GL.glPushMatrix()
        If use_loads Then
            ' A 90-degree turn about y maps the later local x onto base -z and local z onto base
            ' +x, so the profile's width ends up across z and its height across x.
            GL.glRotatef(90, 0, 1, 0)
            ' Added to the next translate in the same frame, so the z terms cancel (+0.3 then
            ' -0.3) and the net shift is (0.015, 0.4, 0). When use_loads is False, only the next
            ' translate applies, leaving the profile 0.3 back in z.
            GL.glTranslatef(halfCableThickness, 0, cableHeight / 2)
        End If
        'Sajla
        GL.glTranslatef(0, cableLength / 2, -cableHeight / 2)
        ' After this turn, local z maps to parent -y. The extrusion from z = 0 to cableLength
        ' therefore runs from y = +0.4 down to -0.4, centred by the preceding cableLength / 2
        ' shift. In base coordinates the web spans z = -0.03 to 0.
        GL.glRotatef(90, 1, 0, 0) 'Rotiramo najprije oko x-osi.

        ' The I-shaped cross-section is built as four mirrored quadrants of eight faces each, in
        ' the order (+x,+y), (-x,+y), (-x,-y), (+x,-y). This first face is the inner side of the
        ' upper flange at y = cableInner, from the mid-plane to half the width.
        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.3, 0.3, 0.3)
        GL.glVertex3f(0, cableInner, 0)
        GL.glVertex3f(0, cableInner, cableLength)
        GL.glVertex3f(halfCableWidth, cableInner, cableLength)
        GL.glVertex3f(halfCableWidth, cableInner, 0)
        GL.glEnd()

        ' Outer face of the upper flange at y = 0.3. The flange is thus cableWall = 0.03 thick
        ' between this face and the one above.
        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.3, 0.3, 0.3)
        GL.glVertex3f(0, cableHeight / 2, 0)
        GL.glVertex3f(0, cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, cableHeight / 2, 0)
        GL.glEnd()

        ' Only the outer face of the web half, at x = 0.015, is drawn. The face on the mid-plane x
        ' = 0 would be hidden inside the web and is not emitted.
        GL.glColor3f(0.4, 0.4, 0.4)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(halfCableThickness, 0, 0)
        GL.glVertex3f(halfCableThickness, 0, cableLength)
        GL.glVertex3f(halfCableThickness, cableInner, cableLength)
        GL.glVertex3f(halfCableThickness, cableInner, 0)
        GL.glEnd()

        ' Colours persist between glBegin blocks. The three end caps that follow set no colour of
        ' their own and are drawn in this 0.5 grey, so reordering blocks changes their shade.
        GL.glColor3f(0.5, 0.5, 0.5)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, 0, cableLength)
        GL.glVertex3f(halfCableThickness, 0, cableLength)
        GL.glVertex3f(halfCableThickness, cableInner, cableLength)
        GL.glVertex3f(0, cableInner, cableLength)
        GL.glEnd()

        ' Cap at z = 0 for the web half. It inherits 0.5 grey from the colour set before the
        ' previous block.
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, 0, 0)
        GL.glVertex3f(halfCableThickness, 0, 0)
        GL.glVertex3f(halfCableThickness, cableInner, 0)
        GL.glVertex3f(0, cableInner, 0)
        GL.glEnd()

        ' Caps for the flange part from y = cableInner to 0.3, at both ends of the extrusion.
        ' Together with the web caps they close the ends of the quadrant.
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, cableInner, cableLength)
        GL.glVertex3f(0, cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, cableInner, cableLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, cableInner, 0)
        GL.glVertex3f(0, cableHeight / 2, 0)
        GL.glVertex3f(halfCableWidth, cableHeight / 2, 0)
        GL.glVertex3f(halfCableWidth, cableInner, 0)
        GL.glEnd()

        ' Outer edge face of the flange at x = halfCableWidth. It gets the lightest grey of the
        ' profile so it stands apart from the horizontal faces.
        GL.glColor3f(0.55, 0.55, 0.55)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(halfCableWidth, cableInner, cableLength)
        GL.glVertex3f(halfCableWidth, cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, cableHeight / 2, 0)
        GL.glVertex3f(halfCableWidth, cableInner, 0)
        GL.glEnd()

        ' Second quadrant, a copy of the first with x negated. -0 evaluates to 0, so these
        ' vertices share the x = 0 mid-plane with the first quadrant.
        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.3, 0.3, 0.3)
        GL.glVertex3f(-0, cableInner, 0)
        GL.glVertex3f(-0, cableInner, cableLength)
        GL.glVertex3f(-halfCableWidth, cableInner, cableLength)
        GL.glVertex3f(-halfCableWidth, cableInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.3, 0.3, 0.3)
        GL.glVertex3f(-0, cableHeight / 2, 0)
        GL.glVertex3f(-0, cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, cableHeight / 2, 0)
        GL.glEnd()

        GL.glColor3f(0.4, 0.4, 0.4)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-halfCableThickness, 0, 0)
        GL.glVertex3f(-halfCableThickness, 0, cableLength)
        GL.glVertex3f(-halfCableThickness, cableInner, cableLength)
        GL.glVertex3f(-halfCableThickness, cableInner, 0)
        GL.glEnd()

        GL.glColor3f(0.5, 0.5, 0.5)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, 0, cableLength)
        GL.glVertex3f(-halfCableThickness, 0, cableLength)
        GL.glVertex3f(-halfCableThickness, cableInner, cableLength)
        GL.glVertex3f(-0, cableInner, cableLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, 0, 0)
        GL.glVertex3f(-halfCableThickness, 0, 0)
        GL.glVertex3f(-halfCableThickness, cableInner, 0)
        GL.glVertex3f(-0, cableInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, cableInner, cableLength)
        GL.glVertex3f(-0, cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, cableInner, cableLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, cableInner, 0)
        GL.glVertex3f(-0, cableHeight / 2, 0)
        GL.glVertex3f(-halfCableWidth, cableHeight / 2, 0)
        GL.glVertex3f(-halfCableWidth, cableInner, 0)
        GL.glEnd()

        GL.glColor3f(0.55, 0.55, 0.55)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-halfCableWidth, cableInner, cableLength)
        GL.glVertex3f(-halfCableWidth, cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, cableHeight / 2, 0)
        GL.glVertex3f(-halfCableWidth, cableInner, 0)
        GL.glEnd()

        ' Third quadrant, with both x and y negated, which forms the lower flange and the lower
        ' web half on the -x side.
        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.3, 0.3, 0.3)
        GL.glVertex3f(-0, -cableInner, 0)
        GL.glVertex3f(-0, -cableInner, cableLength)
        GL.glVertex3f(-halfCableWidth, -cableInner, cableLength)
        GL.glVertex3f(-halfCableWidth, -cableInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.3, 0.3, 0.3)
        GL.glVertex3f(-0, -cableHeight / 2, 0)
        GL.glVertex3f(-0, -cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, -cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, -cableHeight / 2, 0)
        GL.glEnd()

        GL.glColor3f(0.4, 0.4, 0.4)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-halfCableThickness, -0, 0)
        GL.glVertex3f(-halfCableThickness, -0, cableLength)
        GL.glVertex3f(-halfCableThickness, -cableInner, cableLength)
        GL.glVertex3f(-halfCableThickness, -cableInner, 0)
        GL.glEnd()

        GL.glColor3f(0.5, 0.5, 0.5)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, -0, cableLength)
        GL.glVertex3f(-halfCableThickness, -0, cableLength)
        GL.glVertex3f(-halfCableThickness, -cableInner, cableLength)
        GL.glVertex3f(-0, -cableInner, cableLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, -0, 0)
        GL.glVertex3f(-halfCableThickness, -0, 0)
        GL.glVertex3f(-halfCableThickness, -cableInner, 0)
        GL.glVertex3f(-0, -cableInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, -cableInner, cableLength)
        GL.glVertex3f(-0, -cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, -cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, -cableInner, cableLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, -cableInner, 0)
        GL.glVertex3f(-0, -cableHeight / 2, 0)
        GL.glVertex3f(-halfCableWidth, -cableHeight / 2, 0)
        GL.glVertex3f(-halfCableWidth, -cableInner, 0)
        GL.glEnd()

        GL.glColor3f(0.55, 0.55, 0.55)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-halfCableWidth, -cableInner, cableLength)
        GL.glVertex3f(-halfCableWidth, -cableHeight / 2, cableLength)
        GL.glVertex3f(-halfCableWidth, -cableHeight / 2, 0)
        GL.glVertex3f(-halfCableWidth, -cableInner, 0)
        GL.glEnd()

        ' Fourth quadrant, with y negated and x positive, which completes the lower flange and the
        ' web.
        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.3, 0.3, 0.3)
        GL.glVertex3f(0, -cableInner, 0)
        GL.glVertex3f(0, -cableInner, cableLength)
        GL.glVertex3f(halfCableWidth, -cableInner, cableLength)
        GL.glVertex3f(halfCableWidth, -cableInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.3, 0.3, 0.3)
        GL.glVertex3f(0, -cableHeight / 2, 0)
        GL.glVertex3f(0, -cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, -cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, -cableHeight / 2, 0)
        GL.glEnd()

        GL.glColor3f(0.4, 0.4, 0.4)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(halfCableThickness, -0, 0)
        GL.glVertex3f(halfCableThickness, -0, cableLength)
        GL.glVertex3f(halfCableThickness, -cableInner, cableLength)
        GL.glVertex3f(halfCableThickness, -cableInner, 0)
        GL.glEnd()

        GL.glColor3f(0.5, 0.5, 0.5)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, -0, cableLength)
        GL.glVertex3f(halfCableThickness, -0, cableLength)
        GL.glVertex3f(halfCableThickness, -cableInner, cableLength)
        GL.glVertex3f(0, -cableInner, cableLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, -0, 0)
        GL.glVertex3f(halfCableThickness, -0, 0)
        GL.glVertex3f(halfCableThickness, -cableInner, 0)
        GL.glVertex3f(0, -cableInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, -cableInner, cableLength)
        GL.glVertex3f(0, -cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, -cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, -cableInner, cableLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, -cableInner, 0)
        GL.glVertex3f(0, -cableHeight / 2, 0)
        GL.glVertex3f(halfCableWidth, -cableHeight / 2, 0)
        GL.glVertex3f(halfCableWidth, -cableInner, 0)
        GL.glEnd()

        GL.glColor3f(0.55, 0.55, 0.55)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(halfCableWidth, -cableInner, cableLength)
        GL.glVertex3f(halfCableWidth, -cableHeight / 2, cableLength)
        GL.glVertex3f(halfCableWidth, -cableHeight / 2, 0)
        GL.glVertex3f(halfCableWidth, -cableInner, 0)
        GL.glEnd()

        ' Restores the list's base frame, undoing the rotations and translations that placed the
        ' first profile.
        GL.glPopMatrix()
        'Zavrsni dio sajle


        GL.glPushMatrix()
        'Ispletene spirane
        GL.glBegin(GL.GL_POLYGON)
        ' Second I-shaped profile, drawn with no transform: its cross-section lies in x-y and it
        ' is extruded along +z from 0 to braidLength = 0.4. It uses the same four-quadrant layout
        ' as the first profile, with inner flange faces at y = ±0.23.
        GL.glColor3f(0.35, 0.35, 0.35)
        GL.glVertex3f(0, braidInner, 0)
        GL.glVertex3f(0, braidInner, braidLength)
        GL.glVertex3f(halfBraidWidth, braidInner, braidLength)
        GL.glVertex3f(halfBraidWidth, braidInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.35, 0.35, 0.35)
        GL.glVertex3f(0, braidHeight / 2, 0)
        GL.glVertex3f(0, braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, braidHeight / 2, 0)
        GL.glEnd()

        ' Web half face at x = halfGap = 0.01. The web is therefore gapWidth = 0.02 thick, and the
        ' A plates are placed against these faces.
        GL.glColor3f(0.45, 0.45, 0.45)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(halfGap, 0, 0)
        GL.glVertex3f(halfGap, 0, braidLength)
        GL.glVertex3f(halfGap, braidInner, braidLength)
        GL.glVertex3f(halfGap, braidInner, 0)
        GL.glEnd()

        ' End cap of the web half at z = braidLength. The flange cap in the next block reuses this
        ' 0.55 grey because it sets no colour of its own.
        GL.glColor3f(0.55, 0.55, 0.55)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, 0, braidLength)
        GL.glVertex3f(halfGap, 0, braidLength)
        GL.glVertex3f(halfGap, braidInner, braidLength)
        GL.glVertex3f(0, braidInner, braidLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, braidInner, braidLength)
        GL.glVertex3f(0, braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, braidInner, braidLength)
        GL.glEnd()

        ' Flange edge face at x = ±0.2. These draw in 0.6 grey, a lighter set of shades that keeps
        ' this profile apart from the first.
        GL.glColor3f(0.6, 0.6, 0.6)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(halfBraidWidth, braidInner, braidLength)
        GL.glVertex3f(halfBraidWidth, braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, braidHeight / 2, 0)
        GL.glVertex3f(halfBraidWidth, braidInner, 0)
        GL.glEnd()

        ' Mirror of the first quadrant across x = 0; the next two groups mirror it across y as
        ' well.
        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.35, 0.35, 0.35)
        GL.glVertex3f(-0, braidInner, 0)
        GL.glVertex3f(-0, braidInner, braidLength)
        GL.glVertex3f(-halfBraidWidth, braidInner, braidLength)
        GL.glVertex3f(-halfBraidWidth, braidInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.35, 0.35, 0.35)
        GL.glVertex3f(-0, braidHeight / 2, 0)
        GL.glVertex3f(-0, braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, braidHeight / 2, 0)
        GL.glEnd()

        GL.glColor3f(0.45, 0.45, 0.45)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-halfGap, 0, 0)
        GL.glVertex3f(-halfGap, 0, braidLength)
        GL.glVertex3f(-halfGap, braidInner, braidLength)
        GL.glVertex3f(-halfGap, braidInner, 0)
        GL.glEnd()

        GL.glColor3f(0.55, 0.55, 0.55)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, 0, braidLength)
        GL.glVertex3f(-halfGap, 0, braidLength)
        GL.glVertex3f(-halfGap, braidInner, braidLength)
        GL.glVertex3f(-0, braidInner, braidLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, braidInner, braidLength)
        GL.glVertex3f(-0, braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, braidInner, braidLength)
        GL.glEnd()

        GL.glColor3f(0.6, 0.6, 0.6)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-halfBraidWidth, braidInner, braidLength)
        GL.glVertex3f(-halfBraidWidth, braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, braidHeight / 2, 0)
        GL.glVertex3f(-halfBraidWidth, braidInner, 0)
        GL.glEnd()

        ' Lower flange and web on the -x side, with all y values negated.
        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.35, 0.35, 0.35)
        GL.glVertex3f(-0, -braidInner, 0)
        GL.glVertex3f(-0, -braidInner, braidLength)
        GL.glVertex3f(-halfBraidWidth, -braidInner, braidLength)
        GL.glVertex3f(-halfBraidWidth, -braidInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.35, 0.35, 0.35)
        GL.glVertex3f(-0, -braidHeight / 2, 0)
        GL.glVertex3f(-0, -braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, -braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, -braidHeight / 2, 0)
        GL.glEnd()

        GL.glColor3f(0.45, 0.45, 0.45)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-halfGap, -0, 0)
        GL.glVertex3f(-halfGap, -0, braidLength)
        GL.glVertex3f(-halfGap, -braidInner, braidLength)
        GL.glVertex3f(-halfGap, -braidInner, 0)
        GL.glEnd()

        GL.glColor3f(0.55, 0.55, 0.55)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, -0, braidLength)
        GL.glVertex3f(-halfGap, -0, braidLength)
        GL.glVertex3f(-halfGap, -braidInner, braidLength)
        GL.glVertex3f(-0, -braidInner, braidLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-0, -braidInner, braidLength)
        GL.glVertex3f(-0, -braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, -braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, -braidInner, braidLength)
        GL.glEnd()

        GL.glColor3f(0.6, 0.6, 0.6)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(-halfBraidWidth, -braidInner, braidLength)
        GL.glVertex3f(-halfBraidWidth, -braidHeight / 2, braidLength)
        GL.glVertex3f(-halfBraidWidth, -braidHeight / 2, 0)
        GL.glVertex3f(-halfBraidWidth, -braidInner, 0)
        GL.glEnd()

        ' Last quadrant, +x and -y, closing the lower flange and web of the second profile.
        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.35, 0.35, 0.35)
        GL.glVertex3f(0, -braidInner, 0)
        GL.glVertex3f(0, -braidInner, braidLength)
        GL.glVertex3f(halfBraidWidth, -braidInner, braidLength)
        GL.glVertex3f(halfBraidWidth, -braidInner, 0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glColor3f(0.35, 0.35, 0.35)
        GL.glVertex3f(0, -braidHeight / 2, 0)
        GL.glVertex3f(0, -braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, -braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, -braidHeight / 2, 0)
        GL.glEnd()

        GL.glColor3f(0.45, 0.45, 0.45)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(halfGap, -0, 0)
        GL.glVertex3f(halfGap, -0, braidLength)
        GL.glVertex3f(halfGap, -braidInner, braidLength)
        GL.glVertex3f(halfGap, -braidInner, 0)
        GL.glEnd()

        GL.glColor3f(0.55, 0.55, 0.55)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, -0, braidLength)
        GL.glVertex3f(halfGap, -0, braidLength)
        GL.glVertex3f(halfGap, -braidInner, braidLength)
        GL.glVertex3f(0, -braidInner, braidLength)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(0, -braidInner, braidLength)
        GL.glVertex3f(0, -braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, -braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, -braidInner, braidLength)
        GL.glEnd()

        GL.glColor3f(0.6, 0.6, 0.6)
        GL.glBegin(GL.GL_POLYGON)
        GL.glVertex3f(halfBraidWidth, -braidInner, braidLength)
        GL.glVertex3f(halfBraidWidth, -braidHeight / 2, braidLength)
        GL.glVertex3f(halfBraidWidth, -braidHeight / 2, 0)
        GL.glVertex3f(halfBraidWidth, -braidInner, 0)
        GL.glEnd()

        ' Returns to the base frame. The push/pop pair has no transform inside, but it keeps the
        ' block self-contained if one is added.
        GL.glPopMatrix()
        'Kraj ispletene sajle

        GL.glPushMatrix()
        ' Combined with the rotation below, a local point (x, y, z) lands at base (0.01 + z, y,
        ' 0.42 - x). The plate therefore spans base x 0.01..0.03, against the +x web face of the
        ' second profile, and base z 0.42 down to 0.02.
        GL.glTranslatef(halfGap, 0, plateLengthA + plateThicknessC)
        ' This turn is what makes the local plate length run along base z and the local thickness
        ' run along base x.
        GL.glRotatef(90, 0, 1, 0)

        ' Each plate is drawn as two half-boxes, y = 0..halfPlateHeightA and y =
        ' -halfPlateHeightA..0. Each half has a face on the y = 0 seam, so the plate spans y =
        ' ±0.2 overall.
        GL.glBegin(GL.GL_POLYGON)  'front A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'front A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'left A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'right A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, 0.0)
        GL.glEnd()

        ' The two broad faces of the plate at local z = 0 and z = plateThicknessA. They get the
        ' darker blue so they are distinguishable from the edge faces.
        GL.glBegin(GL.GL_POLYGON) 'top A
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'bottom A
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessA)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'front A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glEnd()

        ' Lower half-box, repeating the upper one with y negated.
        GL.glBegin(GL.GL_POLYGON)  'front A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'left A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'right A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'top A
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'bottom A
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessA)
        GL.glEnd()

        ' Keeps the following shift local to the second A plate, so the bolt block afterwards
        ' still works in the frame of the first plate.
        GL.glPushMatrix()
        ' A shift of -0.04 along local z becomes -0.04 in base x, so this plate spans x
        ' -0.03..-0.01, against the opposite face of the 0.02 web. The two A plates thus enclose
        ' the web.
        GL.glTranslatef(0, 0, -(gapWidth + plateThicknessA))
        GL.glBegin(GL.GL_POLYGON)  'front A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'front A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'left A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'right A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'top A
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'bottom A
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessA)
        GL.glEnd()
        GL.glBegin(GL.GL_POLYGON)  'front A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'front A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'left A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'right A
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'top A
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, 0.0, 0.0)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'bottom A
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, 0.0, plateThicknessA)
        GL.glVertex3f(plateLengthA, -halfPlateHeightA, plateThicknessA)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessA)
        GL.glEnd()
        ' Back in the frame of the first A plate; the A bolt coordinates below are expressed in
        ' this frame.
        GL.glPopMatrix()

        ' Radii used by every bolt stack: nut 0.015 and bolt 0.005.
        nutRadius = nutDiameter / 2
        boltRadius = boltDiameter / 2

        ' Object locals stay Nothing until assigned. The A step values below are assigned only
        ' inside the showPlateABolts block.
        Dim rowStepA
        Dim rowOffsetA
        Dim colOffsetA
        Dim colStepA
        Dim colOffsetC
        Dim colStepC

        ' Evaluated while the list is compiled, so toggling the flag later has no effect until
        ' CreateKnot4 runs again.
        If showPlateABolts Then
            If rowCountA > 1 Then
                ' The step spreads the rows between the top and bottom edge insets: (0.4 - 0.02 -
                ' 0.02) / (2 - 1) = 0.36, giving rows at y = 0.18 and -0.18. With a single row the
                ' division is skipped.
                rowStepA = (plateHeightA - edgeTopA - edgeBottomA) / (rowCountA - 1)
            End If
            rowOffsetA = 0
            For row = 1 To rowCountA

                GL.glPushMatrix()
                ' Front-left bolt on the outer broad face of the plate. In base coordinates this
                ' is (0.03, ±0.18, 0.40), and its stack grows along base +x, away from the web.
                GL.glTranslatef(edgeLeftA, halfPlateHeightA - edgeTopA - rowOffsetA, plateThicknessA)
                GL.glColor3f(0.1, 0.1, 0.1)
                ' Each stack is built along local +z from the plate face: a washer cylinder 0.01
                ' tall and a shaft of the full boltLength, followed by the caps and nut after the
                ' translates. gluCylinder draws only the side wall, so each flat end needs a
                ' separate gluDisk.
                Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                ' Moves to the top of the washer. The ring from the bolt radius to the washer
                ' radius closes the washer, and the nut starts from this height.
                GL.glTranslatef(0, 0, washerThickness)
                Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                GL.glColor3f(0, 0, 0)
                ' With 8 slices the nut is an octagonal prism; the matching 8-slice disk two steps
                ' later gives it a flat octagonal top.
                Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                GL.glTranslatef(0, 0, nutHeight)
                GL.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                ' Advances to the bolt tip. From z = 0.03 the step is 0.05 - 0.01 - 0.02 = 0.02,
                ' so the end disk lands at z = 0.05 = boltLength, where the shaft ends.
                GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                GL.glPopMatrix()

                GL.glPushMatrix()
                ' Right-edge bolt at local x = 0.38, which is base z = 0.04, near the end of the
                ' plate nearest the first profile.
                GL.glTranslatef(plateLengthA - edgeRightA, halfPlateHeightA - edgeTopA - rowOffsetA, plateThicknessA)
                GL.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                GL.glTranslatef(0, 0, washerThickness)
                Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                GL.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                GL.glTranslatef(0, 0, nutHeight)
                GL.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                GL.glPopMatrix()

                GL.glPushMatrix()
                ' Back-side bolt on the outer face of the second A plate (base x = -0.03). The
                ' 180-degree turn about y makes its stack grow along base -x, away from the web.
                GL.glTranslatef(edgeLeftA, halfPlateHeightA - edgeTopA - rowOffsetA, -(gapWidth + plateThicknessA))
                GL.glRotatef(180, 0, 1, 0)
                GL.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                GL.glTranslatef(0, 0, washerThickness)
                Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                GL.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                GL.glTranslatef(0, 0, nutHeight)
                GL.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                GL.glPopMatrix()

                GL.glPushMatrix()
                GL.glTranslatef(plateLengthA - edgeRightA, halfPlateHeightA - edgeTopA - rowOffsetA, -(gapWidth + plateThicknessA))
                GL.glRotatef(180, 0, 1, 0)
                GL.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                GL.glTranslatef(0, 0, washerThickness)
                Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                GL.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                GL.glTranslatef(0, 0, nutHeight)
                GL.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                GL.glPopMatrix()

                ' Reset for every row so that the inner columns restart from the left edge. With
                ' colCountA = 2 the step is 0.36 but no inner column is drawn.
                colStepA = 0
                If colCountA > 1 Then
                    colStepA = (plateLengthA - edgeLeftA - edgeRightA) / (colCountA - 1)
                End If
                colOffsetA = 0

                ' Only columns strictly between the two edge bolts come from this loop, and with
                ' colCountA = 2 it runs no passes. Pass k puts a front bolt and a back bolt at
                ' edgeLeftA + k * colStepA.
                For col = 1 To colCountA - 2
                    colOffsetA = colOffsetA + colStepA
                    GL.glPushMatrix()
                    GL.glTranslatef(edgeLeftA + colOffsetA, halfPlateHeightA - edgeTopA - rowOffsetA, plateThicknessA)
                    GL.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                    GL.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                    GL.glTranslatef(0, 0, washerThickness)
                    Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                    GL.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                    GL.glTranslatef(0, 0, nutHeight)
                    GL.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                    GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                    GL.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                    GL.glPopMatrix()

                    GL.glPushMatrix()
                    GL.glTranslatef(edgeLeftA + colOffsetA, halfPlateHeightA - edgeTopA - rowOffsetA, -(gapWidth + plateThicknessA))
                    GL.glRotatef(180, 0, 1, 0)
                    GL.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                    GL.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                    GL.glTranslatef(0, 0, washerThickness)
                    Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                    GL.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                    GL.glTranslatef(0, 0, nutHeight)
                    GL.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                    GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                    GL.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                    GL.glPopMatrix()
                Next col

                ' Moves down one row for the next pass: the offset goes 0, then 0.36, so y goes
                ' 0.18, then -0.18.
                rowOffsetA = rowOffsetA + rowStepA

            Next row
        End If
        ' Closes the A-plate frame opened before the first A plate. The A bolts must be recorded
        ' before this pop because their coordinates are local to that frame.
        GL.glPopMatrix()

        GL.glPushMatrix()
        ' Frame of the C plates: a shift to x = 0.03, with no rotation. The plate spans base x
        ' 0.03..0.43 and z 0..0.02, so it meets the A plate at the corner (0.03, 0.02) and forms
        ' an L in the x-z plane.
        GL.glTranslatef(halfGap + plateThicknessA, 0, 0)
        GL.glBegin(GL.GL_POLYGON)  'front C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glEnd()

        ' The C plates take their y extent from halfPlateHeightA, giving ±0.2. Changes to
        ' plateHeightC alone do not alter the drawn plate.
        GL.glBegin(GL.GL_POLYGON)  'front C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'left C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'right C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, 0.0)
        GL.glEnd()

        ' The broad face at z = 0 lies on the web face of the first profile when use_loads is set.
        ' The face at z = plateThicknessC carries the front bolts.
        GL.glBegin(GL.GL_POLYGON) 'top C
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'bottom C
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessC)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'front C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'front C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'left C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'right C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'top C
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'bottom C
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessC)
        GL.glEnd()

        GL.glPushMatrix()
        ' Mirror C plate: the shift of -(0.4 + 0.02 + 0.04) = -0.46 puts it at base x
        ' -0.43..-0.03, the same distance from the second profile's web as the first C plate but
        ' on the -x side.
        GL.glTranslatef(-(plateLengthC + gapWidth + 2 * plateThicknessA), 0, 0)
        GL.glBegin(GL.GL_POLYGON)  'front C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'front C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'left C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'right C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'top C
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'bottom C
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(0.0, halfPlateHeightA, plateThicknessC)
        GL.glEnd()
        GL.glBegin(GL.GL_POLYGON)  'front C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'front C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'left C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON)  'right C
        GL.glColor3f(0.0, 0.3, 0.6)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'top C
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, 0.0, 0.0)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, 0.0)
        GL.glVertex3f(0.0, -halfPlateHeightA, 0.0)
        GL.glEnd()

        GL.glBegin(GL.GL_POLYGON) 'bottom C
        GL.glColor3f(0.0, 0.3, 0.4)
        GL.glVertex3f(0.0, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, 0.0, plateThicknessC)
        GL.glVertex3f(plateLengthC, -halfPlateHeightA, plateThicknessC)
        GL.glVertex3f(0.0, -halfPlateHeightA, plateThicknessC)
        GL.glEnd()
        ' Back to the frame of the first C plate; all C bolts below are positioned relative to x =
        ' 0.03.
        GL.glPopMatrix()

        If rowCountC > 1 Then
            ' Uses plateHeightA with the C edge insets: (0.4 - 0.02 - 0.02) / 1 = 0.36, so the
            ' rows sit at y = 0.18 and -0.18, matching the A rows.
            rowStepC = (plateHeightA - edgeTopC - edgeBottomC) / (rowCountC - 1)
        End If
        rowOffsetC = 0
        For row = 1 To rowCountC

            GL.glPushMatrix()
            ' Front-left C bolt at base (0.05, ±0.18, 0.02). Its stack grows along +z, away from
            ' the first profile.
            GL.glTranslatef(edgeLeftC, halfPlateHeightA - edgeTopC - rowOffsetC, plateThicknessC)
            GL.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
            GL.glTranslatef(0, 0, washerThickness)
            Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
            GL.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
            GL.glTranslatef(0, 0, nutHeight)
            GL.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
            GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
            GL.glPopMatrix()

            GL.glPushMatrix()
            ' Re-assigned on each pass but always to the same value, so the back stacks start at z
            ' = -0.03, the far face of the first profile's web (which spans z = -0.03..0). With
            ' use_loads False, cableWall keeps its flange value, which is also 0.03 here.
            If use_loads Then
                cableWall = cableThickness
            End If
            GL.glTranslatef(edgeLeftC, halfPlateHeightA - edgeTopC - rowOffsetC, -cableWall)
            ' Flips the stack so that it grows along -z from the far web face. This pairs each
            ' front bolt with a nut on the opposite side of the web.
            GL.glRotatef(180, 0, 1, 0)
            GL.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
            GL.glTranslatef(0, 0, washerThickness)
            Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
            GL.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
            GL.glTranslatef(0, 0, nutHeight)
            GL.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
            GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
            GL.glPopMatrix()

            GL.glPushMatrix()
            ' Right-edge C bolt at plate-frame x 0.38, which is base x = 0.41, 0.02 inside the
            ' outer end of the plate.
            GL.glTranslatef(plateLengthC - edgeRightC, halfPlateHeightA - edgeTopC - rowOffsetC, plateThicknessC)
            GL.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
            GL.glTranslatef(0, 0, washerThickness)
            Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
            GL.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
            GL.glTranslatef(0, 0, nutHeight)
            GL.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
            GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
            GL.glPopMatrix()

            GL.glPushMatrix()
            If use_loads Then
                cableWall = cableThickness
            End If
            GL.glTranslatef(plateLengthC - edgeRightC, halfPlateHeightA - edgeTopC - rowOffsetC, -cableWall)
            GL.glRotatef(180, 0, 1, 0)
            GL.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
            GL.glTranslatef(0, 0, washerThickness)
            Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
            GL.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
            GL.glTranslatef(0, 0, nutHeight)
            GL.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
            GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
            GL.glPopMatrix()

            GL.glPushMatrix()
            ' Mirror of the right-edge bolt onto the second C plate: plate-frame x = -(0.4 + 0.02
            ' + 0.04 - 0.02) = -0.44, which is base x = -0.41.
            GL.glTranslatef(-(plateLengthC + gapWidth + 2 * plateThicknessA - edgeRightC), halfPlateHeightA - edgeTopC - rowOffsetC, plateThicknessC)
            GL.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
            GL.glTranslatef(0, 0, washerThickness)
            Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
            GL.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
            GL.glTranslatef(0, 0, nutHeight)
            GL.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
            GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
            GL.glPopMatrix()

            GL.glPushMatrix()
            If use_loads Then
                cableWall = cableThickness
            End If
            GL.glTranslatef(-(plateLengthC + gapWidth + 2 * plateThicknessA - edgeRightC), halfPlateHeightA - edgeTopC - rowOffsetC, -cableWall)
            GL.glRotatef(180, 0, 1, 0)
            GL.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
            GL.glTranslatef(0, 0, washerThickness)
            Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
            GL.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
            GL.glTranslatef(0, 0, nutHeight)
            GL.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
            GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
            GL.glPopMatrix()

            GL.glPushMatrix()
            ' Mirror of the front-left bolt: plate-frame x = -(0.02 + 0.02 + 0.04) = -0.08, which
            ' is base x = -0.05, matching the +0.05 bolt across the second profile's web.
            GL.glTranslatef(-(gapWidth + edgeLeftC + 2 * plateThicknessA), halfPlateHeightA - edgeTopC - rowOffsetC, plateThicknessC)
            GL.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
            GL.glTranslatef(0, 0, washerThickness)
            Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
            GL.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
            GL.glTranslatef(0, 0, nutHeight)
            GL.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
            GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
            GL.glPopMatrix()

            GL.glPushMatrix()
            If use_loads Then
                cableWall = cableThickness
            End If
            GL.glTranslatef(-(gapWidth + edgeLeftC + 2 * plateThicknessA), halfPlateHeightA - edgeTopC - rowOffsetC, -cableWall)
            GL.glRotatef(180, 0, 1, 0)
            GL.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
            GL.glTranslatef(0, 0, washerThickness)
            Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
            GL.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
            GL.glTranslatef(0, 0, nutHeight)
            GL.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
            GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
            GL.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
            GL.glPopMatrix()

            colStepC = 0
            If colCountC > 1 Then
                ' Spreads the inner columns between the edge insets: (0.4 - 0.02 - 0.02) /
                ' (colCountC - 1), for example 0.18 for three columns, which would add a middle
                ' bolt at plate-frame x 0.2.
                colStepC = (plateLengthC - edgeRightC - edgeLeftC) / (colCountC - 1)
            End If
            colOffsetC = 0
            ' Only the inner columns come from this loop; the first and last columns come from the
            ' explicit edge bolts above. A colCountC of 1 or less therefore still shows both edge
            ' columns. Pass k places a bolt at edgeLeftC + k * colStepC; with the current counts
            ' there are no inner columns, so no pass runs.
            For col = 1 To colCountC - 2
                colOffsetC = colOffsetC + colStepC
                GL.glPushMatrix()
                GL.glTranslatef(edgeLeftC + colOffsetC, halfPlateHeightA - edgeTopC - rowOffsetC, plateThicknessC)
                GL.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                GL.glTranslatef(0, 0, washerThickness)
                Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                GL.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                GL.glTranslatef(0, 0, nutHeight)
                GL.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                GL.glPopMatrix()

                GL.glPushMatrix()
                If use_loads Then
                    cableWall = cableThickness
                End If
                GL.glTranslatef(edgeLeftC + colOffsetC, halfPlateHeightA - edgeTopC - rowOffsetC, -cableWall)
                GL.glRotatef(180, 0, 1, 0)
                GL.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                GL.glTranslatef(0, 0, washerThickness)
                Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                GL.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                GL.glTranslatef(0, 0, nutHeight)
                GL.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                GL.glPopMatrix()

                GL.glPushMatrix()
                ' Mirror of the inner front bolt. For pass k it sits at plate-frame x -(0.08 + k *
                ' colStepC), which is base x -(0.05 + k * colStepC), opposite the +x bolt at 0.05
                ' + k * colStepC.
                GL.glTranslatef(-(2 * plateThicknessA + gapWidth + edgeLeftC + colOffsetC), halfPlateHeightA - edgeTopC - rowOffsetC, plateThicknessC)
                GL.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                GL.glTranslatef(0, 0, washerThickness)
                Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                GL.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                GL.glTranslatef(0, 0, nutHeight)
                GL.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                GL.glPopMatrix()

                GL.glPushMatrix()
                If use_loads Then
                    cableWall = cableThickness
                End If
                GL.glTranslatef(-(2 * plateThicknessA + gapWidth + edgeLeftC + colOffsetC), halfPlateHeightA - edgeTopC - rowOffsetC, -cableWall)
                GL.glRotatef(180, 0, 1, 0)
                GL.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, washerRadius, washerRadius, washerThickness, 32, 32)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, boltRadius, boltRadius, boltLength, 32, 32)
                GL.glTranslatef(0, 0, washerThickness)
                Glu.gluDisk(quadric, boltRadius, washerRadius, 32, 32)
                GL.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius, nutRadius, nutHeight, 8, 6)
                GL.glTranslatef(0, 0, nutHeight)
                GL.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius, 8, 6)
                GL.glTranslatef(0, 0, boltLength - washerThickness - nutHeight)
                GL.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, boltRadius, 32, 32)
                GL.glPopMatrix()
            Next col
            ' Advances the row offset from 0 to 0.36 between the two passes, taking the C bolts
            ' from y = 0.18 to -0.18.
            rowOffsetC = rowOffsetC + rowStepC

        Next row
        ' Closes the frame of the C plates, so the arrow below starts from the list's base frame.
        GL.glPopMatrix()


        'This Is just for showing the loads
        'Draw a single load
        GL.glPushMatrix()
        ' loads is a separate flag from the local use_loads. It is read once here while the list
        ' is compiled, so the arrow is baked in or left out until the list is rebuilt.
        If loads = True Then

            ' Places the arrow at z = 0.5, which is 0.1 beyond the far end of the second profile
            ' (braidLength = 0.4).
            GL.glTranslatef(0, 0, (braidLength + 0.1))
            GL.glPushMatrix()
            GL.glTranslatef(0, 0.25, 0)
            ' Starting at y = 0.25, the same value as braidHeight / 2 here, this turn maps local z
            ' onto -y. The shaft below therefore runs from y = 0.25 down to -0.25.
            GL.glRotatef(90, 1, 0, 0)
            GL.glColor3f(0, 1, 0)

            ' A solid green shaft of radius 0.01 and length 0.5; the quadric is still in GLU_FILL
            ' style.
            Glu.gluCylinder(quadric, 0.01, 0.01, 0.5, 32, 32)
            GL.glTranslatef(0, 0, 0.5)
            ' A cylinder whose top radius is 0 is a cone. It spans y = -0.25 to -0.3, with its
            ' base radius 0.03 at the shaft end, and so forms a tip pointing down along -y.
            Glu.gluCylinder(quadric, 0.03, 0, 0.05, 32, 32)

            GL.glPopMatrix()

        End If
        ' Matches the push before the loads check, so the arrow's translate does not stay in
        ' effect after the list is replayed, whichever way the If went.
        GL.glPopMatrix()

        ' Closes the recording. After this, the stored list holds every push/pop pair balanced, as
        ' long as the blocks above keep theirs matched.
        GL.glEndList() 'End List Generation
        ' Released only after glEndList, because the cylinders and disks it produced are already
        ' stored in the list and no longer depend on it.
        Glu.gluDeleteQuadric(quadric)

    End Sub



End Module
