' Records into the display list named by KnotDisplayList a fixed 3D model of a bolted
' beam-to-column joint. The model has a column centred on the origin, a beam running along +Z from
' the column's front flange, and a plate with bolts on both of its faces. A downward load arrow is
' added when loads is set, and a second beam, plate and bolt set behind the column are added when
' flag is set. Every size is a local constant set at the top, and derived half-sizes are computed
' once from them. Each part is placed by a glPushMatrix / glTranslatef / glRotatef chain that a
' matching glPopMatrix undoes, so the list leaves the caller's matrix as it found it. Because the
' geometry is compiled rather than drawn, each If is settled when this method runs, and the single
' GLU quadric used for cylinders and disks is deleted just before glEndList.
Imports Tao.OpenGl
Imports System.Runtime.InteropServices
Imports Tao.Platform.Windows
Imports System.Drawing.Printing
Partial Module knot
    ''' <summary>
    ''' Needs a current OpenGL rendering context on the calling thread and a list name already held
    ''' in KnotDisplayList, because every Gl and Glu call below goes to that context and is stored
    ''' under that name.
    ''' </summary>
    Public Sub CreateKnot5(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)

        ' With GL_COMPILE the commands up to glEndList are stored, not executed, and any earlier
        ' contents of the same list are replaced; every If below is therefore decided from the
        ' values seen during this call, and a later change to them shows only after this method
        ' runs again.
        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

        Dim BeamWidth_Upper, ColumnWidth As Single
        ' Names declared without an As clause, here and in the other plain Dim lines, are typed
        ' Object; the halves and radii stored in them are boxed Single results of dividing a
        ' Single by 2, and the arithmetic and Gl calls that read them are bound at run time.
        Dim halfBeamWidth_Upper, halfColumnWidth, halfBeamWidth_Lower
        Dim BeamWidth_Lower As Single
        Dim noColumns_Upper, noColumns_Lower As Integer
        Dim ShankDiameter_Upper As Single
        Dim shankRadius_Upper
        Dim ShankDiameter_Lower, NutDiameter_Upper As Single
        Dim nutRadius_Upper
        Dim NutDiameter_Lower, HeadDiameter_Upper As Single
        Dim headRadius_Upper, headRadius_Lower
        Dim HeadDiameter_Lower As Single
        Dim EdgeX1_Upper, EdgeX1_Lower, EdgeX2_Upper, EdgeX2_Lower As Single
        Dim EdgeY1_Upper, EdgeY1_Lower, EdgeY2_Upper, EdgeY2_Lower As Single
        Dim rowSpacing_Upper, rowOffset_Upper
        Dim BeamDepth_Upper, ColumnDepth, Gap_Upper, BeamDepth_Lower, PlateWidth_Upper As Single
        Dim halfPlateWidth_Upper, halfPlateWidth_Lower
        Dim PlateWidth_Lower As Single
        Dim beamInner_Upper, columnInner, beamInner_Lower
        Dim BoltLength_Upper, BoltLength_Lower As Single
        ' k steps through bolt positions along a plate and i through bolt rows; both loops, upper
        ' and lower, reuse them.
        Dim k As Integer
        Dim isGlass As Boolean
        Dim i As Integer
        Dim BeamLength, ColumnHeight As Single
        Dim flag As Boolean
        ' One quadric object serves every cylinder and disk in the list, so the normal setting
        ' given to it applies to all of them.
        Dim quadric As Glu.GLUquadric

        'Number of bolt rows and columns
        Dim noRows_Upper As Integer = 2
        ' Rows are spread across a plate's width and columns along its length; each spacing
        ' divides by the count minus one only when the count exceeds 1. A row count of 0 draws no
        ' bolts, while the column count only adds bolts beyond the two end positions drawn in
        ' every row.
        noColumns_Upper = 2
        Dim noRows_Lower As Integer = 2
        noColumns_Lower = 2

        Dim BeamFlange_Upper, ColumnFlange, BeamFlange_Lower As Single
        ' Half of this thickness also offsets the beam sideways and sets where the bolts start, so
        ' changing it moves those parts too.
        Dim PlateThickness_Upper As Single = 0.02
        Dim PlateThickness_Lower, NutHeight_Upper, NutHeight_Lower, BeamWeb_Upper, ColumnWeb As Single
        Dim halfBeamWeb_Upper, halfColumnWeb, halfBeamWeb_Lower
        Dim BeamWeb_Lower, HeadHeight_Upper, HeadHeight_Lower As Single
        ' PlateLength_Upper is both the plate's extent along the beam and the +Z shift that puts
        ' the plate's local start at z = 0.2, so the plate runs from there back to the column face
        ' at z = 0.
        Dim PlateLength_Upper As Single = 0.2

        'For upper ############################################
        PlateWidth_Upper = 0.4
        ' Flange thicknesses; each section's flange inner face is half its depth less this, e.g.
        ' 0.6 / 2 - 0.02 = 0.28 for the upper beam.
        BeamFlange_Upper = 0.02
        ColumnFlange = 0.03
        BeamDepth_Upper = 0.6
        ' ColumnDepth is the distance between the column's outer flange faces; half of it (0.35)
        ' is the shift that puts the front flange face on z = 0, and the full value pushes the
        ' lower beam behind the rear face at z = -0.7.
        ColumnDepth = 0.7
        ' Shared by the upper and lower beams, and also fixes the arrow's position 0.1 past the
        ' upper beam's free end.
        BeamLength = 0.4
        ' The column is drawn centred on the origin, so 0.8 gives a span from y = -0.4 to y = 0.4.
        ColumnHeight = 0.8
        ' Web thicknesses; halved they give how far each web reaches either side of its section's
        ' centre, 0.01 for the upper beam and 0.015 for the column.
        BeamWeb_Upper = 0.02
        ' The Else column form below also uses ColumnWeb as the thickness of its side walls.
        ColumnWeb = 0.03
        BeamWidth_Upper = 0.2
        ColumnWidth = 0.3
        ' Distances from the plate's ends (X1, X2) and sides (Y1, Y2) to the nearest bolt centres;
        ' the plate's length and width less both distances are what the bolt spacings divide up.
        EdgeX1_Upper = 0.02
        EdgeX2_Upper = 0.02
        EdgeY1_Upper = 0.02
        EdgeY2_Upper = 0.02
        ' Head, nut and shank sizes are diameters, halved before drawing: 0.05, 0.03 and 0.01 give
        ' radii 0.025, 0.015 and 0.005.
        HeadDiameter_Upper = 0.05
        HeadHeight_Upper = 0.01
        NutDiameter_Upper = 0.03
        ' BoltLength must exceed HeadHeight plus NutHeight (0.01 + 0.02 = 0.03 here), because the
        ' last move to the shank's end cap is BoltLength less both; a smaller value would move
        ' backwards and put that cap inside the nut.
        BoltLength_Upper = 0.05
        Gap_Upper = 0.02
        ShankDiameter_Upper = 0.01
        NutHeight_Upper = 0.02
        ' Assigned in the upper block but read only by the lower plate and its bolts.
        PlateThickness_Lower = 0.02

        'for lower######################################
        Dim halfPlateLength_Upper, halfPlateLength_Lower
        ' The lower values repeat the upper ones except for the beam section, which is shallower
        ' and narrower.
        Dim PlateLength_Lower As Single = 0.2
        PlateWidth_Lower = 0.4
        BeamFlange_Lower = 0.02
        ' 0.3 deep with 0.02 flanges puts the lower beam's flange inner faces at y = ±0.13.
        BeamDepth_Lower = 0.3
        BeamWeb_Lower = 0.02
        ' Half of this, 0.05, is how far each lower flange reaches either side of its web.
        BeamWidth_Lower = 0.1
        EdgeX1_Lower = 0.02
        EdgeX2_Lower = 0.02
        EdgeY1_Lower = 0.02
        EdgeY2_Lower = 0.02
        HeadDiameter_Lower = 0.05
        HeadHeight_Lower = 0.01
        NutDiameter_Lower = 0.03
        BoltLength_Lower = 0.05
        ShankDiameter_Lower = 0.01
        NutHeight_Lower = 0.02

        ' These two locals, not the caller, choose the column form and whether the beam, plate and
        ' bolts behind the column are recorded.
        isGlass = True
        flag = False

        ' The quadric is created after the list has been opened; the cylinders and disks drawn
        ' through it are emitted as ordinary GL calls and stored in the list.
        quadric = Glu.gluNewQuadric
        ' Smooth normals give each cylinder and disk vertex its own normal, so curved surfaces
        ' shade as round; the flat polygons below set no normals and are told apart by their
        ' colours.
        Glu.gluQuadricNormals(quadric, Glu.GLU_SMOOTH)

        ' Every derived size is computed once and reused by the mirrored faces; with the constants
        ' above, the half length and half width are 0.1 and 0.2 for both plates.
        halfPlateLength_Upper = PlateLength_Upper / 2
        halfPlateWidth_Upper = PlateWidth_Upper / 2
        ' Upper beam flange inner face: 0.6 / 2 - 0.02 = 0.28, so each flange occupies y from 0.28
        ' to 0.30 and the web fills 0 to 0.28.
        beamInner_Upper = BeamDepth_Upper / 2 - BeamFlange_Upper
        ' Column flange inner face: 0.7 / 2 - 0.03 = 0.32, so the flanges run from 0.32 to 0.35 on
        ' either side of the web.
        columnInner = ColumnDepth / 2 - ColumnFlange
        halfBeamWeb_Upper = BeamWeb_Upper / 2
        halfColumnWeb = ColumnWeb / 2
        ' Half widths: 0.1 for the upper beam and 0.15 for the column; the lower beam's comes out
        ' at 0.05.
        halfBeamWidth_Upper = BeamWidth_Upper / 2
        halfColumnWidth = ColumnWidth / 2
        halfPlateLength_Lower = PlateLength_Lower / 2
        halfPlateWidth_Lower = PlateWidth_Lower / 2
        ' 0.3 / 2 - 0.02 = 0.13 for the lower beam.
        beamInner_Lower = BeamDepth_Lower / 2 - BeamFlange_Lower
        halfBeamWeb_Lower = BeamWeb_Lower / 2
        halfBeamWidth_Lower = BeamWidth_Lower / 2
        ' Head radii are set here; nut and shank radii are set just before each bolt group.
        headRadius_Upper = HeadDiameter_Upper / 2
        headRadius_Lower = HeadDiameter_Lower / 2

        ' This push and the pop after the If bracket the arrow's translation, so it never carries
        ' into the column and beam that follow, whether or not the arrow is drawn.
        Gl.glPushMatrix()

        ' loads is read now, while the list compiles; the arrow stays in or out of the list until
        ' it is rebuilt.
        If (loads) Then

            'arrow1
            Gl.glTranslatef(halfBeamWeb_Upper + (PlateThickness_Upper / 2), 0, BeamLength + 0.1)
            ' The outer translate has put the arrow on the beam web's centre line (x = 0.01 + 0.01
            ' = 0.02) at z = 0.4 + 0.1 = 0.5, past the beam's free end; this push keeps the next
            ' moves local to the arrow.
            Gl.glPushMatrix()
            ' Raising by 0.25 and then turning 90 degrees about X makes the cylinder's local +Z
            ' point along world -Y, so the 0.5 shaft runs from y = 0.25 down to y = -0.25, centred
            ' on the beam.
            Gl.glTranslatef(0, 0.25, 0)
            Gl.glRotatef(90, 1, 0, 0)
            ' Green marks the load; the colour stays current through the shaft and the cone.
            Gl.glColor3f(0, 1, 0)

            ' gluCylinder draws an open tube along local +Z with 32 slices and 32 stacks, so the
            ' shaft has no end caps.
            Glu.gluCylinder(quadric, 0.01, 0.01, 0.5, 32, 32)

            'Arrow Head
            Gl.glTranslatef(0, 0, 0.5)

            ' After moving to the shaft's end, a cylinder tapering from radius 0.03 to 0 over 0.05
            ' forms a cone whose tip ends at y = -0.30, so the arrow points down.
            Glu.gluCylinder(quadric, 0.03, 0, 0.05, 32, 32)

            ' Drops the raise and the rotation; the translate to the arrow's base is removed by
            ' the pop after the If.
            Gl.glPopMatrix()

        End If

        ' Without this pop every later part would be shifted 0.02 in X and 0.5 in Z whenever loads
        ' is set.
        Gl.glPopMatrix()

        ' isGlass, set above, chooses between an I-section column (this branch) and a column with
        ' walls at its outer edges (the Else branch); both use the same placement.
        If (isGlass) Then

            'For Columns ##############################################
            Gl.glPushMatrix()

            ' Together with the rotation, maps a local point (x, y, z) to world (x, 0.4 - z, y -
            ' 0.35): local z from 0 to ColumnHeight becomes y from 0.4 down to -0.4, and the front
            ' flange's outer face at local y = 0.35 lands on z = 0, where the beam and plate
            ' start.
            Gl.glTranslatef(0, ColumnHeight / 2, -ColumnDepth / 2)
            Gl.glRotatef(90, 1, 0, 0)

            'This is for the Actual Boundaries 
            Gl.glBegin(Gl.GL_POLYGON)
            ' The I-section is built one quarter at a time (+X+Y, -X+Y, -X-Y, +X-Y), eight faces
            ' each; no face is drawn on the x = 0 or y = 0 planes, where the neighbouring quarter
            ' continues the solid. This first face is the flange's inner surface at y =
            ' columnInner.
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, columnInner, 0)
            Gl.glVertex3f(0, columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3, 0.3, 0.3)
            ' Outer flange face at y = ColumnDepth / 2, which is world z = 0 for this +Y quarter.
            Gl.glVertex3f(0, ColumnDepth / 2, 0)
            Gl.glVertex3f(0, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glEnd()

            ' The web's side face at x = halfColumnWeb (0.015), running from the centre line out
            ' to the flange's inner face, in a lighter grey than the flanges.
            Gl.glColor3f(0.4, 0.4, 0.4)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWeb, 0, 0)
            Gl.glVertex3f(halfColumnWeb, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWeb, columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWeb, columnInner, 0)
            Gl.glEnd()

            ' Web end caps at local z = ColumnHeight (world y = -0.4) and z = 0 (world y = 0.4).
            Gl.glColor3f(0.5, 0.5, 0.5)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWeb, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWeb, columnInner, ColumnHeight)
            Gl.glVertex3f(0, columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(halfColumnWeb, 0, 0)
            Gl.glVertex3f(halfColumnWeb, columnInner, 0)
            Gl.glVertex3f(0, columnInner, 0)
            Gl.glEnd()

            'up remove Desired edges 
            Gl.glBegin(Gl.GL_POLYGON)
            ' Flange end caps: the rectangles between the inner and outer flange faces at each end
            ' of the column.
            Gl.glVertex3f(0, columnInner, ColumnHeight)
            Gl.glVertex3f(0, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, columnInner, 0)
            Gl.glVertex3f(0, ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            ' The flange's outer edge at x = halfColumnWidth (0.15), in the lightest grey, closing
            ' this quarter.
            Gl.glColor3f(0.55, 0.55, 0.55)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWidth, columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            'For the Left  hand side
            Gl.glBegin(Gl.GL_POLYGON)
            ' The same eight faces with x negated, for the -X half of the +Y flange and web.
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(-0, columnInner, 0)
            Gl.glVertex3f(-0, columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(-0, ColumnDepth / 2, 0)
            Gl.glVertex3f(-0, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4, 0.4, 0.4)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWeb, 0, 0)
            Gl.glVertex3f(-halfColumnWeb, 0, ColumnHeight)
            Gl.glVertex3f(-halfColumnWeb, columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWeb, columnInner, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5, 0.5, 0.5)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, 0, ColumnHeight)
            Gl.glVertex3f(-halfColumnWeb, 0, ColumnHeight)
            Gl.glVertex3f(-halfColumnWeb, columnInner, ColumnHeight)
            Gl.glVertex3f(-0, columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, 0, 0)
            Gl.glVertex3f(-halfColumnWeb, 0, 0)
            Gl.glVertex3f(-halfColumnWeb, columnInner, 0)
            Gl.glVertex3f(-0, columnInner, 0)
            Gl.glEnd()

            'up remove Desired edges 
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, columnInner, ColumnHeight)
            Gl.glVertex3f(-0, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, columnInner, 0)
            Gl.glVertex3f(-0, ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55, 0.55, 0.55)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWidth, columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            'Now for the Negative side
            Gl.glBegin(Gl.GL_POLYGON)
            ' Now y is negated as well, giving the -X-Y quarter; with local y from -0.35 to -0.32
            ' this flange sits at world z = -0.7 to -0.67.
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(-0, -columnInner, 0)
            Gl.glVertex3f(-0, -columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(-0, -ColumnDepth / 2, 0)
            Gl.glVertex3f(-0, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4, 0.4, 0.4)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWeb, -0, 0)
            Gl.glVertex3f(-halfColumnWeb, -0, ColumnHeight)
            Gl.glVertex3f(-halfColumnWeb, -columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWeb, -columnInner, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5, 0.5, 0.5)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -0, ColumnHeight)
            Gl.glVertex3f(-halfColumnWeb, -0, ColumnHeight)
            Gl.glVertex3f(-halfColumnWeb, -columnInner, ColumnHeight)
            Gl.glVertex3f(-0, -columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -0, 0)
            Gl.glVertex3f(-halfColumnWeb, -0, 0)
            Gl.glVertex3f(-halfColumnWeb, -columnInner, 0)
            Gl.glVertex3f(-0, -columnInner, 0)
            Gl.glEnd()

            'up remove Desired edges 
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -columnInner, ColumnHeight)
            Gl.glVertex3f(-0, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -columnInner, 0)
            Gl.glVertex3f(-0, -ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55, 0.55, 0.55)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            'For the right hand side of the negative side
            Gl.glBegin(Gl.GL_POLYGON)
            ' The last quarter, +X-Y, completes the rear flange and the web.
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, -columnInner, 0)
            Gl.glVertex3f(0, -columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, -ColumnDepth / 2, 0)
            Gl.glVertex3f(0, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4, 0.4, 0.4)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWeb, -0, 0)
            Gl.glVertex3f(halfColumnWeb, -0, ColumnHeight)
            Gl.glVertex3f(halfColumnWeb, -columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWeb, -columnInner, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5, 0.5, 0.5)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -0, ColumnHeight)
            Gl.glVertex3f(halfColumnWeb, -0, ColumnHeight)
            Gl.glVertex3f(halfColumnWeb, -columnInner, ColumnHeight)
            Gl.glVertex3f(0, -columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -0, 0)
            Gl.glVertex3f(halfColumnWeb, -0, 0)
            Gl.glVertex3f(halfColumnWeb, -columnInner, 0)
            Gl.glVertex3f(0, -columnInner, 0)
            Gl.glEnd()

            'up remove Desired edges 
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -columnInner, ColumnHeight)
            Gl.glVertex3f(0, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -columnInner, 0)
            Gl.glVertex3f(0, -ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55, 0.55, 0.55)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            ' Restores the matrix saved before the column, so the beam is placed from the list's
            ' starting frame.
            Gl.glPopMatrix()
        Else

            ' Same placement as the I-section column, so both forms occupy z from -0.7 to 0 and y
            ' from -0.4 to 0.4.
            Gl.glPushMatrix()
            Gl.glTranslatef(0, ColumnHeight / 2, -ColumnDepth / 2)
            Gl.glRotatef(90, 1, 0, 0)

            'This is for the Actual Boundaries 
            Gl.glBegin(Gl.GL_POLYGON)
            ' Here the flanges are the same plates, but the vertical members are walls at the
            ' outer edges rather than a central web; each quarter has a wall between x =
            ' halfColumnWidth and x = halfColumnWidth - ColumnWeb.
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, columnInner, 0)
            Gl.glVertex3f(0, columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, ColumnDepth / 2, 0)
            Gl.glVertex3f(0, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glEnd()

            ' Outer wall face at x = 0.15, from the centre line to the outer flange face.
            Gl.glColor3f(0.4, 0.4, 0.4)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWidth, 0, 0)
            Gl.glVertex3f(halfColumnWidth, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            ' Inner wall face at 0.15 - 0.03 = 0.12, which gives the wall its ColumnWeb thickness.
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, 0, 0)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5, 0.5, 0.5)
            Gl.glBegin(Gl.GL_POLYGON)
            ' Wall end caps cover y from 0 to columnInner only; the strip between columnInner and
            ' the outer face is covered by the flange caps.
            Gl.glVertex3f(halfColumnWidth, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWidth, 0, 0)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, 0, 0)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, columnInner, 0)
            Gl.glVertex3f(halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            'up remove Desired edges 
            Gl.glBegin(Gl.GL_POLYGON)
            ' Flange end caps, as in the I-section form.
            Gl.glVertex3f(0, columnInner, ColumnHeight)
            Gl.glVertex3f(0, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, columnInner, 0)
            Gl.glVertex3f(0, ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            'For the Left  hand side
            Gl.glBegin(Gl.GL_POLYGON)
            ' -X half of the +Y side, with its wall between x = -0.15 and x = -0.12.
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, columnInner, 0)
            Gl.glVertex3f(0, columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, ColumnDepth / 2, 0)
            Gl.glVertex3f(0, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4, 0.4, 0.4)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWidth, 0, 0)
            Gl.glVertex3f(-halfColumnWidth, 0, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), 0, 0)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), 0, ColumnHeight)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5, 0.5, 0.5)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWidth, 0, ColumnHeight)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), 0, ColumnHeight)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, columnInner, ColumnHeight)
            Gl.glVertex3f(0, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWidth, 0, 0)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), 0, 0)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), columnInner, 0)
            Gl.glVertex3f(-halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, columnInner, 0)
            Gl.glVertex3f(0, ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, columnInner, 0)
            Gl.glEnd()

            'Now for the Negative side
            Gl.glBegin(Gl.GL_POLYGON)
            ' -X-Y quarter: y is negated as well.
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, -columnInner, 0)
            Gl.glVertex3f(0, -columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, -ColumnDepth / 2, 0)
            Gl.glVertex3f(0, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4, 0.4, 0.4)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWidth, 0, 0)
            Gl.glVertex3f(-halfColumnWidth, 0, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), 0, 0)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), 0, ColumnHeight)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), -ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5, 0.5, 0.5)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWidth, 0, ColumnHeight)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), 0, ColumnHeight)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), -columnInner, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -columnInner, ColumnHeight)
            Gl.glVertex3f(0, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfColumnWidth, 0, 0)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), 0, 0)
            Gl.glVertex3f(-(halfColumnWidth - ColumnWeb), -columnInner, 0)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -columnInner, 0)
            Gl.glVertex3f(0, -ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glVertex3f(-halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            'For the right hand side of the negative side
            Gl.glBegin(Gl.GL_POLYGON)
            ' +X-Y quarter, which closes the shape.
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, -columnInner, 0)
            Gl.glVertex3f(0, -columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3, 0.3, 0.3)
            Gl.glVertex3f(0, -ColumnDepth / 2, 0)
            Gl.glVertex3f(0, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4, 0.4, 0.4)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWidth, 0, 0)
            Gl.glVertex3f(halfColumnWidth, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, 0, 0)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, -ColumnDepth / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5, 0.5, 0.5)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWidth, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, 0, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, -columnInner, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -columnInner, ColumnHeight)
            Gl.glVertex3f(0, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, ColumnHeight)
            Gl.glVertex3f(halfColumnWidth, -columnInner, ColumnHeight)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfColumnWidth, 0, 0)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, 0, 0)
            Gl.glVertex3f(halfColumnWidth - ColumnWeb, -columnInner, 0)
            Gl.glVertex3f(halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -columnInner, 0)
            Gl.glVertex3f(0, -ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, -ColumnDepth / 2, 0)
            Gl.glVertex3f(halfColumnWidth, -columnInner, 0)
            Gl.glEnd()

            Gl.glPopMatrix()
        End If

        'This is for Beam loops

        Gl.glPushMatrix()
        ' Shifts the beam by half the web plus half the plate thickness, 0.01 + 0.01 = 0.02 in X,
        ' so the web spans x = 0.01 to 0.03 and its face at 0.01 meets the plate; the beam runs
        ' along +Z from the column face at z = 0 to z = BeamLength = 0.4.
        Gl.glTranslatef(halfBeamWeb_Upper + (PlateThickness_Upper / 2), 0, 0)

        Gl.glBegin(Gl.GL_POLYGON)
        ' Built in quarters like the column: this flange inner face lies at y = 0.28 across x = 0
        ' to 0.1 and along the whole beam.
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0, beamInner_Upper, 0)
        Gl.glVertex3f(0, beamInner_Upper, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, beamInner_Upper, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, beamInner_Upper, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        ' Flange outer face at y = 0.3, the top of the beam.
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0, BeamDepth_Upper / 2, 0)
        Gl.glVertex3f(0, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, BeamDepth_Upper / 2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        ' Web side face at x = 0.01, from the centre line up to the flange.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfBeamWeb_Upper, 0, 0)
        Gl.glVertex3f(halfBeamWeb_Upper, 0, BeamLength)
        Gl.glVertex3f(halfBeamWeb_Upper, beamInner_Upper, BeamLength)
        Gl.glVertex3f(halfBeamWeb_Upper, beamInner_Upper, 0)
        Gl.glEnd()

        ' End caps are drawn only at z = BeamLength, the free end; the z = 0 end sits on the
        ' column's front flange face and has none.
        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, 0, BeamLength)
        Gl.glVertex3f(halfBeamWeb_Upper, 0, BeamLength)
        Gl.glVertex3f(halfBeamWeb_Upper, beamInner_Upper, BeamLength)
        Gl.glVertex3f(0, beamInner_Upper, BeamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, beamInner_Upper, BeamLength)
        Gl.glVertex3f(0, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, beamInner_Upper, BeamLength)
        Gl.glEnd()

        ' Flange edge face at x = halfBeamWidth along the full length.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfBeamWidth_Upper, beamInner_Upper, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, BeamDepth_Upper / 2, 0)
        Gl.glVertex3f(halfBeamWidth_Upper, beamInner_Upper, 0)
        Gl.glEnd()

        'For the other half 
        Gl.glBegin(Gl.GL_POLYGON)
        ' -X quarter of the top flange and web.
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0, beamInner_Upper, 0)
        Gl.glVertex3f(-0, beamInner_Upper, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, beamInner_Upper, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, beamInner_Upper, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0, BeamDepth_Upper / 2, 0)
        Gl.glVertex3f(-0, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, BeamDepth_Upper / 2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfBeamWeb_Upper, 0, 0)
        Gl.glVertex3f(-halfBeamWeb_Upper, 0, BeamLength)
        Gl.glVertex3f(-halfBeamWeb_Upper, beamInner_Upper, BeamLength)
        Gl.glVertex3f(-halfBeamWeb_Upper, beamInner_Upper, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, 0, BeamLength)
        Gl.glVertex3f(-halfBeamWeb_Upper, 0, BeamLength)
        Gl.glVertex3f(-halfBeamWeb_Upper, beamInner_Upper, BeamLength)
        Gl.glVertex3f(-0, beamInner_Upper, BeamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, beamInner_Upper, BeamLength)
        Gl.glVertex3f(-0, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, beamInner_Upper, BeamLength)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfBeamWidth_Upper, beamInner_Upper, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, BeamDepth_Upper / 2, 0)
        Gl.glVertex3f(-halfBeamWidth_Upper, beamInner_Upper, 0)
        Gl.glEnd()

        'For the other half Negative side
        Gl.glBegin(Gl.GL_POLYGON)
        ' -X-Y quarter: the bottom flange, from y = -0.3 to y = -0.28.
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0, -beamInner_Upper, 0)
        Gl.glVertex3f(-0, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, -beamInner_Upper, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0, -BeamDepth_Upper / 2, 0)
        Gl.glVertex3f(-0, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, -BeamDepth_Upper / 2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfBeamWeb_Upper, -0, 0)
        Gl.glVertex3f(-halfBeamWeb_Upper, -0, BeamLength)
        Gl.glVertex3f(-halfBeamWeb_Upper, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(-halfBeamWeb_Upper, -beamInner_Upper, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -0, BeamLength)
        Gl.glVertex3f(-halfBeamWeb_Upper, -0, BeamLength)
        Gl.glVertex3f(-halfBeamWeb_Upper, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(-0, -beamInner_Upper, BeamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(-0, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, -beamInner_Upper, BeamLength)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfBeamWidth_Upper, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(-halfBeamWidth_Upper, -BeamDepth_Upper / 2, 0)
        Gl.glVertex3f(-halfBeamWidth_Upper, -beamInner_Upper, 0)
        Gl.glEnd()

        'now for the last closing birck
        Gl.glBegin(Gl.GL_POLYGON)
        ' +X-Y quarter, which closes the section.
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0, -beamInner_Upper, 0)
        Gl.glVertex3f(0, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, -beamInner_Upper, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0, -BeamDepth_Upper / 2, 0)
        Gl.glVertex3f(0, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, -BeamDepth_Upper / 2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfBeamWeb_Upper, -0, 0)
        Gl.glVertex3f(halfBeamWeb_Upper, -0, BeamLength)
        Gl.glVertex3f(halfBeamWeb_Upper, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(halfBeamWeb_Upper, -beamInner_Upper, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -0, BeamLength)
        Gl.glVertex3f(halfBeamWeb_Upper, -0, BeamLength)
        Gl.glVertex3f(halfBeamWeb_Upper, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(0, -beamInner_Upper, BeamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(0, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, -beamInner_Upper, BeamLength)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfBeamWidth_Upper, -beamInner_Upper, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, -BeamDepth_Upper / 2, BeamLength)
        Gl.glVertex3f(halfBeamWidth_Upper, -BeamDepth_Upper / 2, 0)
        Gl.glVertex3f(halfBeamWidth_Upper, -beamInner_Upper, 0)
        Gl.glEnd()

        ' Restores the list's starting frame before the plate is placed.
        Gl.glPopMatrix()

        'For the plate 
        Gl.glPushMatrix()
        ' With the Y rotation that follows, a plate-local point (x, y, z) lands at world (z, y,
        ' 0.2 - x): the plate's length runs from z = 0.2 back to the column face at z = 0, its
        ' width stays on Y, and its thickness points along world X, across the beam web.
        Gl.glTranslatef(0, 0, PlateLength_Upper)
        'Alignment is done here
        Gl.glRotatef(90, 0, 1, 0)

        ' The thickness shift is kept inside this push so it moves only the plate faces; the bolts
        ' use the unshifted frame, where plate-local z = 0 is the plate's mid-plane.
        Gl.glPushMatrix()

        ' Centres the thickness on z = 0, so the plate spans world x = -0.01 to 0.01 and its +X
        ' face meets the beam web at 0.01.
        Gl.glTranslatef(0, 0, -(PlateThickness_Upper / 2))

        ' The plate is drawn as two six-faced boxes, y from 0 to halfPlateWidth and y from
        ' -halfPlateWidth to 0, with the broad faces in a darker blue than the edges.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, 0, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfPlateWidth_Upper, 0)
        Gl.glVertex3f(0, halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, halfPlateWidth_Upper, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, PlateThickness_Upper)
        Gl.glVertex3f(0, halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(0, halfPlateWidth_Upper, 0)
        Gl.glEnd()
        '###########################

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(PlateLength_Upper, 0, 0)
        Gl.glVertex3f(PlateLength_Upper, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, halfPlateWidth_Upper, 0)
        Gl.glEnd()
        '############################

        Gl.glBegin(Gl.GL_POLYGON)
        ' The broad faces of this half, at world x = -0.01 and x = 0.01.
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(PlateLength_Upper, 0, 0)
        Gl.glVertex3f(PlateLength_Upper, halfPlateWidth_Upper, 0)
        Gl.glVertex3f(0, halfPlateWidth_Upper, 0)
        Gl.glEnd()
        '############################
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(0, halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glEnd()
        '#############################

        Gl.glBegin(Gl.GL_POLYGON)
        ' The y <= 0 half repeats the six faces with y negated; its y = 0 face lies on the first
        ' half's.
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, 0, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfPlateWidth_Upper, 0)
        Gl.glVertex3f(0, -halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, -halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, -halfPlateWidth_Upper, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, PlateThickness_Upper)
        Gl.glVertex3f(0, -halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(0, -halfPlateWidth_Upper, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(PlateLength_Upper, 0, 0)
        Gl.glVertex3f(PlateLength_Upper, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, -halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, -halfPlateWidth_Upper, 0)
        Gl.glEnd()
        '##########################################

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(PlateLength_Upper, 0, 0)
        Gl.glVertex3f(PlateLength_Upper, -halfPlateWidth_Upper, 0)
        Gl.glVertex3f(0, -halfPlateWidth_Upper, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, 0, PlateThickness_Upper)
        Gl.glVertex3f(PlateLength_Upper, -halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glVertex3f(0, -halfPlateWidth_Upper, PlateThickness_Upper)
        Gl.glEnd()

        ' Removes only the thickness shift; the plate frame stays in force for the upper bolts
        ' until the pop after their loop.
        Gl.glPopMatrix()

        'This is for the Upper bolts ########################################################################
        nutRadius_Upper = NutDiameter_Upper / 2
        ' Nut radius 0.015 and shank radius 0.005 with the values above.
        shankRadius_Upper = ShankDiameter_Upper / 2

        ' Rows share the width inside both side distances: (0.4 - 0.02 - 0.02) / (2 - 1) = 0.36.
        ' With one row the spacing stays unset, but it is only added after the last row is drawn,
        ' so no placement uses it.
        If noRows_Upper > 1 Then
            rowSpacing_Upper = (PlateWidth_Upper - EdgeY1_Upper - EdgeY2_Upper) / (noRows_Upper - 1)
        End If

        ' rowOffset is measured down from the first row, which sits at y = halfPlateWidth - EdgeY1
        ' = 0.18.
        rowOffset_Upper = 0

        ' Used by the upper column loop and by the lower bolt group, declared here without a type.
        Dim colOffset_Upper, colSpacing_Upper, shankRadius_Lower, nutRadius_Lower, rowSpacing_Lower, rowOffset_Lower, colSpacing_Lower, colOffset_Lower

        ' Each row draws bolts at the plate's two end positions, x = EdgeX1 and x = PlateLength -
        ' EdgeX2, on both faces, then the k loop adds bolts at inner positions on both faces.
        For i = 1 To noRows_Upper

            ' Each bolt gets its own push and pop, because the moves along its axis add up and
            ' must not carry into the next bolt.
            Gl.glPushMatrix()
            ' In the plate frame z points along world X, so z = 0.01 + 0.02 = 0.03 puts the bolt
            ' on the beam web's outer face; the first row is at y = 0.2 - 0.02 - 0 = 0.18, and x =
            ' 0.02 maps to world z = 0.18.
            Gl.glTranslatef(EdgeX1_Upper, halfPlateWidth_Upper - EdgeY1_Upper - rowOffset_Upper, PlateThickness_Upper / 2 + BeamWeb_Upper)
            Gl.glColor3f(0.1, 0.1, 0.1)
            ' The head is an open tube of radius 0.025 and height 0.01 rising along +z from the
            ' web face; the side against the web is not capped.
            Glu.gluCylinder(quadric, headRadius_Upper, headRadius_Upper, HeadHeight_Upper, 32, 32)

            Gl.glColor3f(0.1, 0.1, 0.2)
            ' The shank starts where the head does and runs the full bolt length, 0.05, through
            ' head and nut to z = 0.08.
            Glu.gluCylinder(quadric, shankRadius_Upper, shankRadius_Upper, BoltLength_Upper, 32, 32)

            ' Moves to the top of the head, where a ring from the shank radius out to the head
            ' radius closes the head around the shank.
            Gl.glTranslatef(0, 0, HeadHeight_Upper)
            Glu.gluDisk(quadric, shankRadius_Upper, headRadius_Upper, 32, 32)

            Gl.glColor3f(0, 0, 0)
            ' The nut sits on the head; 8 slices give it eight flat sides, against the 32 of the
            ' head and shank.
            Glu.gluCylinder(quadric, nutRadius_Upper, nutRadius_Upper, NutHeight_Upper, 8, 6)

            ' At the nut's top, 0.01 + 0.02 = 0.03 above the start, a full disk with the same 8
            ' slices closes it.
            Gl.glTranslatef(0, 0, NutHeight_Upper)
            Gl.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius_Upper, 8, 6)

            ' The remaining 0.05 - 0.01 - 0.02 = 0.02 reaches the shank's end, which a small disk
            ' closes.
            Gl.glTranslatef(0, 0, BoltLength_Upper - HeadHeight_Upper - NutHeight_Upper)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, shankRadius_Upper, 32, 32)

            ' Back to the plate frame for the next bolt.
            Gl.glPopMatrix()

            'Now In the positive direction

            Gl.glPushMatrix()
            ' The second end position, 0.2 - 0.02 = 0.18 along the plate, which is world z = 0.02,
            ' next to the column face.
            Gl.glTranslatef(PlateLength_Upper - EdgeX2_Upper, halfPlateWidth_Upper - EdgeY1_Upper - rowOffset_Upper, PlateThickness_Upper / 2 + BeamWeb_Upper)
            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, headRadius_Upper, headRadius_Upper, HeadHeight_Upper, 32, 32)

            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, shankRadius_Upper, shankRadius_Upper, BoltLength_Upper, 32, 32)

            Gl.glTranslatef(0, 0, HeadHeight_Upper)
            Glu.gluDisk(quadric, shankRadius_Upper, headRadius_Upper, 32, 32)

            Gl.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius_Upper, nutRadius_Upper, NutHeight_Upper, 8, 6)

            Gl.glTranslatef(0, 0, NutHeight_Upper)
            Gl.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius_Upper, 8, 6)

            Gl.glTranslatef(0, 0, BoltLength_Upper - HeadHeight_Upper - NutHeight_Upper)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, shankRadius_Upper, 32, 32)

            Gl.glPopMatrix()

            'Now for the for the Negative Z side

            Gl.glPushMatrix()
            ' On the plate's other face: z = -0.01 is its surface on the side away from the beam.
            ' The 180 degree turn about Y after the move flips local +z away from the plate, so
            ' the same stack grows to z = -0.06; it also negates local x, which the round shapes
            ' do not show.
            Gl.glTranslatef(EdgeX1_Upper, halfPlateWidth_Upper - EdgeY1_Upper - rowOffset_Upper, -(PlateThickness_Upper / 2))
            Gl.glRotatef(180, 0, 1, 0)
            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, headRadius_Upper, headRadius_Upper, HeadHeight_Upper, 32, 32)

            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, shankRadius_Upper, shankRadius_Upper, BoltLength_Upper, 32, 32)

            Gl.glTranslatef(0, 0, HeadHeight_Upper)
            Glu.gluDisk(quadric, shankRadius_Upper, headRadius_Upper, 32, 32)

            Gl.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius_Upper, nutRadius_Upper, NutHeight_Upper, 8, 6)

            Gl.glTranslatef(0, 0, NutHeight_Upper)
            Gl.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius_Upper, 8, 6)

            Gl.glTranslatef(0, 0, BoltLength_Upper - HeadHeight_Upper - NutHeight_Upper)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, shankRadius_Upper, 32, 32)

            Gl.glPopMatrix()

            'Now In the positive direction

            Gl.glPushMatrix()
            ' The other end position on the same face.
            Gl.glTranslatef(PlateLength_Upper - EdgeX2_Upper, halfPlateWidth_Upper - EdgeY1_Upper - rowOffset_Upper, -(PlateThickness_Upper / 2))
            Gl.glRotatef(180, 0, 1, 0)
            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quadric, headRadius_Upper, headRadius_Upper, HeadHeight_Upper, 32, 32)

            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quadric, shankRadius_Upper, shankRadius_Upper, BoltLength_Upper, 32, 32)

            Gl.glTranslatef(0, 0, HeadHeight_Upper)
            Glu.gluDisk(quadric, shankRadius_Upper, headRadius_Upper, 32, 32)

            Gl.glColor3f(0, 0, 0)
            Glu.gluCylinder(quadric, nutRadius_Upper, nutRadius_Upper, NutHeight_Upper, 8, 6)

            Gl.glTranslatef(0, 0, NutHeight_Upper)
            Gl.glColor3f(0, 0, 0.2)
            Glu.gluDisk(quadric, 0, nutRadius_Upper, 8, 6)

            Gl.glTranslatef(0, 0, BoltLength_Upper - HeadHeight_Upper - NutHeight_Upper)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quadric, 0, shankRadius_Upper, 32, 32)

            Gl.glPopMatrix()

            'This is for the second or Middle ones 
            colSpacing_Upper = 0

            ' colSpacing divides the length inside both end distances, (0.2 - 0.02 - 0.02) / (2 -
            ' 1) = 0.16; it is recomputed each row with the same result and stays 0 for a single
            ' column.
            If (noColumns_Upper > 1) Then
                'For the middle
                colSpacing_Upper = (PlateLength_Upper - EdgeX1_Upper - EdgeX2_Upper) / (noColumns_Upper - 1)
            End If

            colOffset_Upper = 0
            ' k runs noColumns - 1 times, each time one spacing further from EdgeX1; with two
            ' columns it runs once, placing bolts at x = 0.02 + 0.16 = 0.18 on both faces.
            For k = 1 To noColumns_Upper - 1

                colOffset_Upper = colOffset_Upper + colSpacing_Upper

                'for the outer positive part 
                Gl.glPushMatrix()
                ' Same web-side z as the end bolts, at the k-th inner position.
                Gl.glTranslatef(EdgeX1_Upper + colOffset_Upper, halfPlateWidth_Upper - EdgeY1_Upper - rowOffset_Upper, PlateThickness_Upper / 2 + BeamWeb_Upper)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, headRadius_Upper, headRadius_Upper, HeadHeight_Upper, 32, 32)

                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, shankRadius_Upper, shankRadius_Upper, BoltLength_Upper, 32, 32)

                Gl.glTranslatef(0, 0, HeadHeight_Upper)
                Glu.gluDisk(quadric, shankRadius_Upper, headRadius_Upper, 32, 32)

                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius_Upper, nutRadius_Upper, NutHeight_Upper, 8, 6)

                Gl.glTranslatef(0, 0, NutHeight_Upper)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius_Upper, 8, 6)

                Gl.glTranslatef(0, 0, BoltLength_Upper - HeadHeight_Upper - NutHeight_Upper)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, shankRadius_Upper, 32, 32)

                Gl.glPopMatrix()

                'Now for the for the Negative Z side
                Gl.glPushMatrix()
                ' The matching bolt on the plate's other face, turned to grow away from it.
                Gl.glTranslatef(EdgeX1_Upper + colOffset_Upper, halfPlateWidth_Upper - EdgeY1_Upper - rowOffset_Upper, -(PlateThickness_Upper / 2))
                Gl.glRotatef(180, 0, 1, 0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, headRadius_Upper, headRadius_Upper, HeadHeight_Upper, 32, 32)

                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, shankRadius_Upper, shankRadius_Upper, BoltLength_Upper, 32, 32)

                Gl.glTranslatef(0, 0, HeadHeight_Upper)
                Glu.gluDisk(quadric, shankRadius_Upper, headRadius_Upper, 32, 32)

                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius_Upper, nutRadius_Upper, NutHeight_Upper, 8, 6)

                Gl.glTranslatef(0, 0, NutHeight_Upper)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius_Upper, 8, 6)

                Gl.glTranslatef(0, 0, BoltLength_Upper - HeadHeight_Upper - NutHeight_Upper)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, shankRadius_Upper, 32, 32)

                Gl.glPopMatrix()

            Next

            ' Steps down one row: the second row is drawn at y = 0.18 - 0.36 = -0.18, mirroring
            ' the first about the plate's centre line.
            rowOffset_Upper = rowOffset_Upper + rowSpacing_Upper
        Next

        'up here the Upper part is done 
        '##############################################

        Gl.glPopMatrix()

        'This is for the bottom part#########################################
        If (flag) Then

            ' Recorded only when flag is True; this push matches the pop at the end of the block,
            ' which also undoes the plate rotation applied further down.
            Gl.glPushMatrix()
            ' Puts the lower beam behind the column, from z = -(0.4 + 0.7) = -1.1 up to -1.1 + 0.4
            ' = -0.7, the rear flange's outer face; the X shift, 0.01 + 0.01 = 0.02, matches the
            ' upper beam's.
            Gl.glTranslatef(halfBeamWeb_Lower + (PlateThickness_Lower / 2), 0, -(BeamLength + ColumnDepth))

            Gl.glBegin(Gl.GL_POLYGON)
            ' The same quarter-by-quarter I-section as the upper beam with the lower sizes:
            ' flanges from y = 0.13 to 0.15 and reaching 0.05 either side of the web.
            Gl.glColor3f(0.35, 0.35, 0.35)
            Gl.glVertex3f(0, beamInner_Lower, 0)
            Gl.glVertex3f(0, beamInner_Lower, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, beamInner_Lower, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.35, 0.35, 0.35)
            Gl.glVertex3f(0, BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(0, BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, BeamDepth_Lower / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.45, 0.45, 0.45)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfBeamWeb_Lower, 0, 0)
            Gl.glVertex3f(halfBeamWeb_Lower, 0, BeamLength)
            Gl.glVertex3f(halfBeamWeb_Lower, beamInner_Lower, BeamLength)
            Gl.glVertex3f(halfBeamWeb_Lower, beamInner_Lower, 0)
            Gl.glEnd()

            ' Here the caps are at local z = 0, world z = -1.1, the free end; the end at z = -0.7
            ' touches the column and has none.
            Gl.glColor3f(0.55, 0.55, 0.55)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(halfBeamWeb_Lower, 0, 0)
            Gl.glVertex3f(halfBeamWeb_Lower, beamInner_Lower, 0)
            Gl.glVertex3f(0, beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, beamInner_Lower, 0)
            Gl.glVertex3f(0, BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(halfBeamWidth_Lower, BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(halfBeamWidth_Lower, beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glColor3f(0.6, 0.6, 0.6)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfBeamWidth_Lower, beamInner_Lower, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(halfBeamWidth_Lower, beamInner_Lower, 0)
            Gl.glEnd()

            'For the other half 
            Gl.glBegin(Gl.GL_POLYGON)
            ' -X quarter of the top flange and web.
            Gl.glColor3f(0.35, 0.35, 0.35)
            Gl.glVertex3f(-0, beamInner_Lower, 0)
            Gl.glVertex3f(-0, beamInner_Lower, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, beamInner_Lower, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.35, 0.35, 0.35)
            Gl.glVertex3f(-0, BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(-0, BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, BeamDepth_Lower / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.45, 0.45, 0.45)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfBeamWeb_Lower, 0, 0)
            Gl.glVertex3f(-halfBeamWeb_Lower, 0, BeamLength)
            Gl.glVertex3f(-halfBeamWeb_Lower, beamInner_Lower, BeamLength)
            Gl.glVertex3f(-halfBeamWeb_Lower, beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55, 0.55, 0.55)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, 0, 0)
            Gl.glVertex3f(-halfBeamWeb_Lower, 0, 0)
            Gl.glVertex3f(-halfBeamWeb_Lower, beamInner_Lower, 0)
            Gl.glVertex3f(-0, beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, beamInner_Lower, 0)
            Gl.glVertex3f(-0, BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(-halfBeamWidth_Lower, BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(-halfBeamWidth_Lower, beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glColor3f(0.6, 0.6, 0.6)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfBeamWidth_Lower, beamInner_Lower, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(-halfBeamWidth_Lower, beamInner_Lower, 0)
            Gl.glEnd()

            'For the other half Negative side
            Gl.glBegin(Gl.GL_POLYGON)
            ' -X-Y quarter: the bottom flange, from y = -0.15 to y = -0.13.
            Gl.glColor3f(0.35, 0.35, 0.35)
            Gl.glVertex3f(-0, -beamInner_Lower, 0)
            Gl.glVertex3f(-0, -beamInner_Lower, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, -beamInner_Lower, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, -beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.35, 0.35, 0.35)
            Gl.glVertex3f(-0, -BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(-0, -BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, -BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, -BeamDepth_Lower / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.45, 0.45, 0.45)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfBeamWeb_Lower, -0, 0)
            Gl.glVertex3f(-halfBeamWeb_Lower, -0, BeamLength)
            Gl.glVertex3f(-halfBeamWeb_Lower, -beamInner_Lower, BeamLength)
            Gl.glVertex3f(-halfBeamWeb_Lower, -beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55, 0.55, 0.55)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -0, 0)
            Gl.glVertex3f(-halfBeamWeb_Lower, -0, 0)
            Gl.glVertex3f(-halfBeamWeb_Lower, -beamInner_Lower, 0)
            Gl.glVertex3f(-0, -beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -beamInner_Lower, 0)
            Gl.glVertex3f(-0, -BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(-halfBeamWidth_Lower, -BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(-halfBeamWidth_Lower, -beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glColor3f(0.6, 0.6, 0.6)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-halfBeamWidth_Lower, -beamInner_Lower, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, -BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(-halfBeamWidth_Lower, -BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(-halfBeamWidth_Lower, -beamInner_Lower, 0)
            Gl.glEnd()

            'now for the last closing birck
            Gl.glBegin(Gl.GL_POLYGON)
            ' +X-Y quarter, which closes the section.
            Gl.glColor3f(0.35, 0.35, 0.35)
            Gl.glVertex3f(0, -beamInner_Lower, 0)
            Gl.glVertex3f(0, -beamInner_Lower, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, -beamInner_Lower, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, -beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.35, 0.35, 0.35)
            Gl.glVertex3f(0, -BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(0, -BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, -BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, -BeamDepth_Lower / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.45, 0.45, 0.45)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfBeamWeb_Lower, -0, 0)
            Gl.glVertex3f(halfBeamWeb_Lower, -0, BeamLength)
            Gl.glVertex3f(halfBeamWeb_Lower, -beamInner_Lower, BeamLength)
            Gl.glVertex3f(halfBeamWeb_Lower, -beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55, 0.55, 0.55)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -0, 0)
            Gl.glVertex3f(halfBeamWeb_Lower, -0, 0)
            Gl.glVertex3f(halfBeamWeb_Lower, -beamInner_Lower, 0)
            Gl.glVertex3f(0, -beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -beamInner_Lower, 0)
            Gl.glVertex3f(0, -BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(halfBeamWidth_Lower, -BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(halfBeamWidth_Lower, -beamInner_Lower, 0)
            Gl.glEnd()

            Gl.glColor3f(0.6, 0.6, 0.6)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(halfBeamWidth_Lower, -beamInner_Lower, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, -BeamDepth_Lower / 2, BeamLength)
            Gl.glVertex3f(halfBeamWidth_Lower, -BeamDepth_Lower / 2, 0)
            Gl.glVertex3f(halfBeamWidth_Lower, -beamInner_Lower, 0)
            Gl.glEnd()

            'For the lower plate
            Gl.glRotatef(90, 0, 1, 0)
            ' Applied after the Y rotation, this translate combines with the beam's shift so that
            ' a plate-local point (x, y, z) reaches world (z, y, -0.7 - x). Its -(0.01 + 0.01)
            ' cancels the beam's +0.02 in X, so both plates share the x = 0 mid-plane, and this
            ' one runs from the rear flange face at z = -0.7 to z = -0.9.
            Gl.glTranslatef(-BeamLength, 0, -(BeamWeb_Lower / 2 + PlateThickness_Lower / 2))

            ' As with the upper plate, the thickness shift is kept local to the plate faces.
            Gl.glPushMatrix()
            ' Centres the thickness, giving world x = -0.01 to 0.01.
            Gl.glTranslatef(0, 0, -(PlateThickness_Lower / 2))

            ' Two six-faced boxes, y >= 0 and y <= 0, as in the upper plate.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.6)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.6)
            Gl.glVertex3f(0, halfPlateWidth_Lower, 0)
            Gl.glVertex3f(0, halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, halfPlateWidth_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.6)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, PlateThickness_Lower)
            Gl.glVertex3f(0, halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(0, halfPlateWidth_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.6)
            Gl.glVertex3f(PlateLength_Lower, 0, 0)
            Gl.glVertex3f(PlateLength_Lower, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, halfPlateWidth_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.4)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(PlateLength_Lower, 0, 0)
            Gl.glVertex3f(PlateLength_Lower, halfPlateWidth_Lower, 0)
            Gl.glVertex3f(0, halfPlateWidth_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.4)
            Gl.glVertex3f(0, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(0, halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glEnd()

            ' The y <= 0 half.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.6)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.6)
            Gl.glVertex3f(0, -halfPlateWidth_Lower, 0)
            Gl.glVertex3f(0, -halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, -halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, -halfPlateWidth_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.6)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, PlateThickness_Lower)
            Gl.glVertex3f(0, -halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(0, -halfPlateWidth_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.6)
            Gl.glVertex3f(PlateLength_Lower, 0, 0)
            Gl.glVertex3f(PlateLength_Lower, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, -halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, -halfPlateWidth_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.4)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(PlateLength_Lower, 0, 0)
            Gl.glVertex3f(PlateLength_Lower, -halfPlateWidth_Lower, 0)
            Gl.glVertex3f(0, -halfPlateWidth_Lower, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3, 0.4)
            Gl.glVertex3f(0, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, 0, PlateThickness_Lower)
            Gl.glVertex3f(PlateLength_Lower, -halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glVertex3f(0, -halfPlateWidth_Lower, PlateThickness_Lower)
            Gl.glEnd()

            ' Back to the unshifted lower plate frame for the bolts.
            Gl.glPopMatrix()

            'This is for the Lower bolts ########################################################################
            nutRadius_Lower = NutDiameter_Lower / 2
            ' Lower nut and shank radii, 0.015 and 0.005 with the values above.
            shankRadius_Lower = ShankDiameter_Lower / 2

            ' Same spacing rule as the upper plate: (0.4 - 0.02 - 0.02) / 1 = 0.36.
            If noRows_Lower > 1 Then
                rowSpacing_Lower = (PlateWidth_Lower - EdgeY1_Lower - EdgeY2_Lower) / (noRows_Lower - 1)
            End If

            rowOffset_Lower = 0

            ' Same pattern as the upper bolt loop; in this frame plate-local z equals world x, so
            ' bolts starting at z = 0.03 sit on the lower web's outer face at world x = 0.03.
            For i = 1 To noRows_Lower

                Gl.glPushMatrix()
                ' First end position: x = 0.02 maps to world z = -0.72, just behind the column.
                Gl.glTranslatef(EdgeX1_Lower, halfPlateWidth_Lower - EdgeY1_Lower - rowOffset_Lower, PlateThickness_Lower / 2 + BeamWeb_Lower)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, headRadius_Lower, headRadius_Lower, HeadHeight_Lower, 32, 32)

                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, shankRadius_Lower, shankRadius_Lower, BoltLength_Lower, 32, 32)

                Gl.glTranslatef(0, 0, HeadHeight_Lower)
                Glu.gluDisk(quadric, shankRadius_Upper, headRadius_Lower, 32, 32)

                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius_Lower, nutRadius_Lower, NutHeight_Lower, 8, 6)

                Gl.glTranslatef(0, 0, NutHeight_Lower)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius_Lower, 8, 6)

                ' 0.05 - 0.01 - 0.02 = 0.02 more reaches the shank's end cap.
                Gl.glTranslatef(0, 0, BoltLength_Lower - HeadHeight_Lower - NutHeight_Lower)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, shankRadius_Lower, 32, 32)

                Gl.glPopMatrix()

                'Now In the positive direction

                Gl.glPushMatrix()
                ' x = 0.18 maps to world z = -0.88.
                Gl.glTranslatef(PlateLength_Lower - EdgeX2_Lower, halfPlateWidth_Lower - EdgeY1_Lower - rowOffset_Lower, PlateThickness_Lower / 2 + BeamWeb_Lower)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, headRadius_Lower, headRadius_Lower, HeadHeight_Lower, 32, 32)

                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, shankRadius_Lower, shankRadius_Lower, BoltLength_Lower, 32, 32)

                Gl.glTranslatef(0, 0, HeadHeight_Lower)
                Glu.gluDisk(quadric, shankRadius_Lower, headRadius_Lower, 32, 32)

                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius_Lower, nutRadius_Lower, NutHeight_Lower, 8, 6)

                Gl.glTranslatef(0, 0, NutHeight_Lower)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius_Lower, 8, 6)

                Gl.glTranslatef(0, 0, BoltLength_Lower - HeadHeight_Lower - NutHeight_Lower)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, shankRadius_Lower, 32, 32)

                Gl.glPopMatrix()

                'Now for the for the Negative Z side

                Gl.glPushMatrix()
                ' Other face at z = -0.01, turned 180 degrees about Y so the bolt grows away from
                ' the plate.
                Gl.glTranslatef(EdgeX1_Lower, halfPlateWidth_Lower - EdgeY1_Lower - rowOffset_Lower, -(PlateThickness_Lower / 2))
                Gl.glRotatef(180, 0, 1, 0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, headRadius_Lower, headRadius_Lower, HeadHeight_Lower, 32, 32)

                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, shankRadius_Lower, shankRadius_Lower, BoltLength_Lower, 32, 32)

                Gl.glTranslatef(0, 0, HeadHeight_Lower)
                Glu.gluDisk(quadric, shankRadius_Lower, headRadius_Lower, 32, 32)

                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius_Lower, nutRadius_Lower, NutHeight_Lower, 8, 6)

                Gl.glTranslatef(0, 0, NutHeight_Lower)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius_Lower, 8, 6)

                Gl.glTranslatef(0, 0, BoltLength_Lower - HeadHeight_Lower - NutHeight_Lower)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, shankRadius_Lower, 32, 32)

                Gl.glPopMatrix()

                'Now In the positive direction

                Gl.glPushMatrix()
                ' The other end position on that face.
                Gl.glTranslatef(PlateLength_Lower - EdgeX2_Lower, halfPlateWidth_Lower - EdgeY1_Lower - rowOffset_Lower, -(PlateThickness_Lower / 2))
                Gl.glRotatef(180, 0, 1, 0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadric, headRadius_Lower, headRadius_Lower, HeadHeight_Lower, 32, 32)

                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadric, shankRadius_Lower, shankRadius_Lower, BoltLength_Lower, 32, 32)

                Gl.glTranslatef(0, 0, HeadHeight_Lower)
                Glu.gluDisk(quadric, shankRadius_Lower, headRadius_Lower, 32, 32)

                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadric, nutRadius_Lower, nutRadius_Lower, NutHeight_Lower, 8, 6)

                Gl.glTranslatef(0, 0, NutHeight_Lower)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadric, 0, nutRadius_Lower, 8, 6)

                Gl.glTranslatef(0, 0, BoltLength_Lower - HeadHeight_Lower - NutHeight_Lower)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadric, 0, shankRadius_Lower, 32, 32)

                Gl.glPopMatrix()

                'This is for the second or Middle ones 
                colSpacing_Lower = 0

                ' 0.16 with the lower values; 0 for a single column.
                If (noColumns_Lower > 1) Then
                    'For the middle
                    colSpacing_Lower = (PlateLength_Lower - EdgeX1_Lower - EdgeX2_Lower) / (noColumns_Lower - 1)
                End If

                colOffset_Lower = 0
                ' One inner position per extra column, as in the upper loop.
                For k = 1 To noColumns_Lower - 1

                    colOffset_Lower = colOffset_Lower + colSpacing_Lower

                    'for the outer positive part 
                    Gl.glPushMatrix()
                    ' Inner bolt on the beam side of the plate.
                    Gl.glTranslatef(EdgeX1_Lower + colOffset_Lower, halfPlateWidth_Lower - EdgeY1_Lower - rowOffset_Lower, PlateThickness_Lower / 2 + BeamWeb_Lower)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadric, headRadius_Lower, headRadius_Lower, HeadHeight_Lower, 32, 32)

                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadric, shankRadius_Lower, shankRadius_Lower, BoltLength_Lower, 32, 32)

                    Gl.glTranslatef(0, 0, HeadHeight_Lower)
                    Glu.gluDisk(quadric, shankRadius_Lower, headRadius_Lower, 32, 32)

                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadric, nutRadius_Lower, nutRadius_Lower, NutHeight_Lower, 8, 6)

                    Gl.glTranslatef(0, 0, NutHeight_Lower)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadric, 0, nutRadius_Lower, 8, 6)

                    Gl.glTranslatef(0, 0, BoltLength_Lower - HeadHeight_Lower - NutHeight_Lower)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadric, 0, shankRadius_Lower, 32, 32)

                    Gl.glPopMatrix()

                    'Now for the for the Negative Z side
                    Gl.glPushMatrix()
                    ' The matching bolt on the other face.
                    Gl.glTranslatef(EdgeX1_Lower + colOffset_Lower, halfPlateWidth_Lower - EdgeY1_Lower - rowOffset_Lower, -(PlateThickness_Lower / 2))
                    Gl.glRotatef(180, 0, 1, 0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadric, headRadius_Lower, headRadius_Lower, HeadHeight_Lower, 32, 32)

                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadric, shankRadius_Lower, shankRadius_Lower, BoltLength_Lower, 32, 32)

                    Gl.glTranslatef(0, 0, HeadHeight_Lower)
                    Glu.gluDisk(quadric, shankRadius_Lower, headRadius_Lower, 32, 32)

                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadric, nutRadius_Lower, nutRadius_Lower, NutHeight_Lower, 8, 6)

                    Gl.glTranslatef(0, 0, NutHeight_Lower)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadric, 0, nutRadius_Lower, 8, 6)

                    Gl.glTranslatef(0, 0, BoltLength_Lower - HeadHeight_Lower - NutHeight_Lower)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadric, 0, shankRadius_Lower, 32, 32)

                    Gl.glPopMatrix()

                Next

                ' Next row, 0.36 lower, at y = -0.18.
                rowOffset_Lower = rowOffset_Lower + rowSpacing_Lower
            Next

            ' Matches the push at the start of the lower block, clearing the beam shift and the
            ' plate rotation together.
            Gl.glPopMatrix()
        End If

        ' The cylinders and disks are already stored in the list as GL commands, so the quadric
        ' can be freed before the list closes.
        Glu.gluDeleteQuadric(quadric)

        ' Closes the list; only after this does calling KnotDisplayList draw the joint.
        Gl.glEndList()
    End Sub

End Module
