Option Strict Off
Option Explicit On
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports EvlaVo

Partial Module knot

    ''' <summary>
    ''' Needs a current GL context, a usable list name in KnotDisplayList and a connection that is a
    ''' FlangeWebPlatesBeamsConnection. It draws nothing on screen itself; it only fills the display
    ''' list.
    ''' </summary>
    Public Sub CreateKnot6(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)
        ' GL_COMPILE records the commands without executing them, and compiling under a name that
        ' already holds a list replaces its contents, so each call rebuilds the whole scene.
        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

        ' Row and column counters, reused by each of the four fastener groups below.
        Dim i, j As Integer
        ' The Sag pair gives the row and column counts for the web plate fasteners and the Cor
        ' pair the counts for the flange plate fasteners.
        Dim rowsProjSag, colsProjSag As Integer
        Dim rowsProjCor, colsProjCor As Integer

        Dim tWeb, tFlange As Single           'Plate thicknesses
        Dim aWeb, aFlange As Single           'Plate lengths
        Dim bWeb, bFlange As Single           'Plate widths
        ' Going by their use below, tfBeam is the flange thickness, hBeam the overall section
        ' height, twBeam the web thickness and bBeam the flange width.
        Dim tfBeam, hBeam, twBeam, bBeam As Single
        Dim beamLength As Single
        Dim webPlateOffset As Single
        ' Edge distances for the fastener layout. e1 runs from one plate end to the first column
        ' and e1tonos from the other end to the last column. e2 runs from the +y width edge to the
        ' first row and e2tonos from the opposite edge to the last row.
        Dim e1Web, e1tonosWeb, e2Web, e2tonosWeb As Single
        Dim e1Flange, e1tonosFlange, e2Flange, e2tonosFlange As Single
        ' Going by their use below, dw is the washer diameter, tw the washer thickness, dn the nut
        ' size (halved for the radius of the eight-sided nut), d the shank diameter and tn the nut
        ' thickness. The beam's own tw is a different value, the web thickness.
        Dim dwWebBolt, tWasherWeb, dnWebBolt, lBoltWeb, dWebBolt, tNutWeb As Single
        Dim dwFlangeBolt, tWasherFlange, dnFlangeBolt, lBoltFlange, dFlangeBolt, tNutFlange As Single

        ' CType throws InvalidCastException if connection holds another type, and a Nothing
        ' connection makes the .Data read throw NullReferenceException. Either failure happens
        ' after glNewList, so the list is still being compiled when the exception leaves this
        ' method.
        Dim Data As FlangeWebPlatesBeamsData = CType(connection, FlangeWebPlatesBeamsConnection).Data

        ' Both web halves share these web plate counts, and both flange halves share the flange
        ' plate counts.
        rowsProjSag = Data.WebPlate.Rows
        colsProjSag = Data.WebPlate.Columns
        rowsProjCor = Data.FlangePlate.Rows
        colsProjCor = Data.FlangePlate.Columns

        ' Every stored size is divided by 1000.0 before drawing, so a plate thickness of 10
        ' becomes 0.01 in scene units. The fixed lengths set below are already in scene units.
        tWeb = Data.tplate_web / 1000.0
        tFlange = Data.tplate_flange / 1000.0
        aWeb = Data.aplate_web / 1000.0
        aFlange = Data.aplate_flange / 1000.0
        bWeb = Data.bplate_web / 1000.0
        bFlange = Data.bplate_flange / 1000.0
        tfBeam = Data.Beam.tf / 1000.0
        hBeam = Data.Beam.h / 1000.0
        ' The drawn beams are always 0.6 long whatever the section; only their cross-section comes
        ' from Data.
        beamLength = 0.6
        twBeam = Data.Beam.tw / 1000.0
        bBeam = Data.Beam.b / 1000.0
        e1Web = Data.WebPlate.e1 / 1000.0
        e1Flange = Data.FlangePlate.e1 / 1000.0
        e1tonosWeb = Data.WebPlate.e1tonos / 1000.0
        e1tonosFlange = Data.FlangePlate.e1tonos / 1000.0
        e2Web = Data.WebPlate.e2 / 1000.0
        e2Flange = Data.FlangePlate.e2 / 1000.0
        e2tonosWeb = Data.WebPlate.e2tonos / 1000.0
        e2tonosFlange = Data.FlangePlate.e2tonos / 1000.0
        dwWebBolt = Data.WebBolts.dw / 1000.0
        tWasherWeb = Data.WebBolts.tw / 1000.0
        dnWebBolt = Data.WebBolts.dn / 1000.0
        ' Fixed shank length for every web fastener, in scene units; the fastener stack below
        ' relies on it being larger than washer plus nut thickness.
        lBoltWeb = 0.04
        ' Works on the raw Data values and divides by 2000, which halves and scales in one step.
        ' With h = 300, tf = 10 and bplate_web = 200 it gives (300 - 20 - 200) / 2000 = 0.04, the
        ' gap between each flange's inner face and the nearer web plate edge.
        webPlateOffset = (Data.Beam.h - 2 * Data.Beam.tf - Data.bplate_web) / 2000
        dWebBolt = Data.WebBolts.d / 1000.0
        tNutWeb = Data.WebBolts.tn / 1000.0
        dwFlangeBolt = Data.FlangeBolts.dw / 1000.0
        tWasherFlange = Data.FlangeBolts.tw / 1000.0
        dnFlangeBolt = Data.FlangeBolts.dn / 1000.0
        lBoltFlange = 0.04
        dFlangeBolt = Data.FlangeBolts.d / 1000.0
        tNutFlange = Data.FlangeBolts.tn / 1000.0

        ' Read once here; only the first web half and the first flange half test it before drawing
        ' their fasteners.
        Dim left As Boolean = Data.LeftWelds

        ' GLU_FILL makes every quadric shape a solid surface rather than lines or points.
        Dim quadPlates As Glu.GLUquadric = Glu.gluNewQuadric
        Glu.gluQuadricDrawStyle(quadPlates, Glu.GLU_FILL)

        ' These halves are Object, not Single. Under Option Strict Off each Single result is
        ' boxed, and late binding converts it back when it is used in arithmetic or passed to the
        ' Gl and Glu calls.
        Dim halfAWeb, halfAFlange As Object
        halfAWeb = aWeb / 2
        halfAFlange = aFlange / 2
        Dim halfBWeb, halfBFlange As Object
        halfBWeb = bWeb / 2
        halfBFlange = bFlange / 2
        Dim halfWebHeight As Object
        ' Height of each flange's inner face above the axis. With hBeam = 0.3 and tfBeam = 0.01
        ' this is 0.14, so the top flange fills y from 0.14 to 0.15 and the bottom one mirrors it.
        halfWebHeight = hBeam / 2 - tfBeam
        Dim halfTwBeam, halfBBeam As Object
        halfTwBeam = twBeam / 2
        halfBBeam = bBeam / 2
        Dim rWasherWeb, rWasherFlange As Object
        rWasherWeb = dwWebBolt / 2
        rWasherFlange = dwFlangeBolt / 2

        '------------------------------ first beam -------------------------------
        Gl.glRotatef(90.0, 0, 1, 0)
        ' The 90 degree turn about y just above sits outside every push and pop pair in this
        ' method. It therefore applies to all geometry in the list and stays in the current matrix
        ' after the list has run. This push saves that turned frame for the first beam.
        Gl.glPushMatrix()
        ' The beam runs from z = -0.0025 to -0.6025. The second beam is the mirror image, so a
        ' 0.005 gap is left at the joint plane z = 0.
        Gl.glTranslatef(0, 0, -0.0025)

        ' Each glBegin and glEnd pair draws one flat four-sided face. The section is built in
        ' quarters: this group is the +x, +y quarter (flange inner face, flange outer face, web
        ' face, far end caps and flange tip), and the next three groups repeat it with x, y or
        ' both negated.
        Gl.glBegin(Gl.GL_POLYGON)
        ' Grey levels stand in for lighting, since no normals are given: 0.3 for the flange faces,
        ' 0.4 for the web faces, 0.5 for the far end caps and 0.55 for the flange tips. Each face
        ' direction therefore reads as a different shade.
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0, halfWebHeight, -0)
        Gl.glVertex3f(0, halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -0)
        Gl.glEnd()

        ' Outer face of the same flange quarter at hBeam/2; together with the inner face it bounds
        ' a flange of thickness tfBeam.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0, hBeam / 2, -0)
        Gl.glVertex3f(0, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -0)
        Gl.glEnd()

        ' Web face from the axis up to the flange inner face at x = halfTwBeam. No face is drawn
        ' at y = 0, where the upper and lower quarters meet.
        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfTwBeam, 0, -0)
        Gl.glVertex3f(halfTwBeam, 0, -beamLength)
        Gl.glVertex3f(halfTwBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(halfTwBeam, halfWebHeight, -0)
        Gl.glEnd()

        ' Only the far end at z = -beamLength gets caps, first the web strip and then the flange
        ' strip; the end at the joint is left open.
        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, 0, -beamLength)
        Gl.glVertex3f(halfTwBeam, 0, -beamLength)
        Gl.glVertex3f(halfTwBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(0, halfWebHeight, -beamLength)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, halfWebHeight, -beamLength)
        Gl.glVertex3f(0, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -beamLength)
        Gl.glEnd()

        ' Flange tip at x = halfBBeam, closing the outer edge of this quarter.
        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -0)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -0)
        Gl.glEnd()

        ' The same faces for the -x, +y quarter: every x is negated, and -0 is still 0.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0, halfWebHeight, -0)
        Gl.glVertex3f(-0, halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0, hBeam / 2, -0)
        Gl.glVertex3f(-0, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfTwBeam, 0, -0)
        Gl.glVertex3f(-halfTwBeam, 0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfTwBeam, halfWebHeight, -0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, 0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, 0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(-0, halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, halfWebHeight, -beamLength)
        Gl.glVertex3f(-0, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -0)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -0)
        Gl.glEnd()

        ' The -x, -y quarter: x and y are both negated, which gives the lower flange.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0, -halfWebHeight, -0)
        Gl.glVertex3f(-0, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0, -hBeam / 2, -0)
        Gl.glVertex3f(-0, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfTwBeam, -0, -0)
        Gl.glVertex3f(-halfTwBeam, -0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfTwBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, -0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-0, -halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-0, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -0)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -0)
        Gl.glEnd()

        ' The +x, -y quarter completes the section.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0, -halfWebHeight, -0)
        Gl.glVertex3f(0, -halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0, -hBeam / 2, -0)
        Gl.glVertex3f(0, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfTwBeam, -0, -0)
        Gl.glVertex3f(halfTwBeam, -0, -beamLength)
        Gl.glVertex3f(halfTwBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(halfTwBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -0, -beamLength)
        Gl.glVertex3f(halfTwBeam, -0, -beamLength)
        Gl.glVertex3f(halfTwBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(0, -halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -halfWebHeight, -beamLength)
        Gl.glVertex3f(0, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -0)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -0)
        Gl.glEnd()

        'Gets loads if checking in Check menu is being done
        If loads = True Then
            'Dimension loads
            Gl.glTranslatef(0.0, 0.0, -(beamLength + 0.1))
            ' The move just above goes 0.1 past the far end (z = -0.7 with the fixed 0.6 length).
            ' The half turn about y then makes local +z point away from the beam along its axis.
            ' Neither transform is popped until this beam's own pop below.
            Gl.glRotatef(180.0, 0.0, 1.0, 0.0)

            ' The inner push is popped after the green arrow and pushed again for the blue one.
            ' Popping the outer push returns to the frame at the load point before the curved
            ' arrow.
            Gl.glPushMatrix()
            Gl.glPushMatrix()
            ' gluCylinder extrudes along local +z. The 90 degree turn about x maps that to -y, so
            ' the green shaft, radius 0.01 and length 0.5, runs from y = 0.25 down to y = -0.25
            ' across the beam axis.
            Gl.glTranslatef(0.0, 0.25, 0.0)
            Gl.glRotatef(90.0, 1.0, 0.0, 0.0)
            Gl.glColor3f(0, 1, 0)
            Glu.gluCylinder(quadPlates, 0.01, 0.01, 0.5, 32, 32)
            Gl.glTranslatef(0, 0, 0.5)
            ' After moving 0.5 along the shaft, a cone with base radius 0.03, tip radius 0 and
            ' length 0.05 forms the arrowhead, ending at y = -0.30.
            Glu.gluCylinder(quadPlates, 0.03, 0, 0.05, 32, 32)
            Gl.glPopMatrix()
            Gl.glPushMatrix()
            Gl.glColor3f(0, 0, 1)
            ' The blue shaft uses the unturned load frame, so it points along the beam axis away
            ' from the beam, with the same 0.05 cone head.
            Glu.gluCylinder(quadPlates, 0.01, 0.01, 0.5, 32, 32)
            Gl.glTranslatef(0, 0, 0.5)
            Glu.gluCylinder(quadPlates, 0.03, 0, 0.05, 32, 32)
            Gl.glPopMatrix()
            Gl.glPopMatrix()
            ' Steps 0.05 out along the axis, then turns -90 degrees about y, so the disk's own
            ' plane becomes the plane holding the beam axis and the y axis.
            Gl.glTranslatef(0.0, 0.0, 0.05)
            Gl.glRotatef(-90.0, 0.0, 1.0, 0.0)
            Gl.glColor3f(1, 1, 0)
            ' Inner radius 0.15, outer 0.16, start 0 and sweep 180 give a half ring. GLU measures
            ' the angle from +y clockwise toward +x, so the ring runs from its +y end round to its
            ' -y end; 20 slices and 4 loops set its tessellation.
            Glu.gluPartialDisk(quadPlates, 0.15, 0.16, 20, 4, 0, 180)
            Gl.glRotatef(90.0, 0.0, 1.0, 0.0)
            ' Turning back by 90 degrees and moving to y = 0.155, the ring's mid radius, and 0.02
            ' back along z puts a cone at the ring's +y end. The cone has its tip at z = -0.02 and
            ' widens to radius 0.01 over 0.03.
            Gl.glTranslatef(0, 0.155, -0.02)
            Glu.gluCylinder(quadPlates, 0, 0.01, 0.03, 32, 32)
        End If
        ' Restores the frame saved before the first beam, which also drops the load-arrow
        ' transforms when loads is True.
        Gl.glPopMatrix()

        '------------------------------ second beam -------------------------------
        Gl.glPushMatrix()
        ' A half turn about y before the same -0.0025 shift, so this beam runs from z = 0.0025 to
        ' 0.6025 and mirrors the first across the joint.
        Gl.glRotatef(180.0, 0, 1, 0)
        Gl.glTranslatef(0, 0, -0.0025)

        ' The quarters that follow repeat the first beam's faces and colours unchanged; the turn
        ' above places them on the other side.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0, halfWebHeight, -0)
        Gl.glVertex3f(0, halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0, hBeam / 2, -0)
        Gl.glVertex3f(0, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfTwBeam, 0, -0)
        Gl.glVertex3f(halfTwBeam, 0, -beamLength)
        Gl.glVertex3f(halfTwBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(halfTwBeam, halfWebHeight, -0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, 0, -beamLength)
        Gl.glVertex3f(halfTwBeam, 0, -beamLength)
        Gl.glVertex3f(halfTwBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(0, halfWebHeight, -beamLength)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, halfWebHeight, -beamLength)
        Gl.glVertex3f(0, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, hBeam / 2, -0)
        Gl.glVertex3f(halfBBeam, halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0, halfWebHeight, -0)
        Gl.glVertex3f(-0, halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0, hBeam / 2, -0)
        Gl.glVertex3f(-0, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfTwBeam, 0, -0)
        Gl.glVertex3f(-halfTwBeam, 0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfTwBeam, halfWebHeight, -0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, 0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, 0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(-0, halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, halfWebHeight, -beamLength)
        Gl.glVertex3f(-0, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, hBeam / 2, -0)
        Gl.glVertex3f(-halfBBeam, halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0, -halfWebHeight, -0)
        Gl.glVertex3f(-0, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0, -hBeam / 2, -0)
        Gl.glVertex3f(-0, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfTwBeam, -0, -0)
        Gl.glVertex3f(-halfTwBeam, -0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfTwBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, -0, -beamLength)
        Gl.glVertex3f(-halfTwBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-0, -halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-0, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(-halfBBeam, -hBeam / 2, -0)
        Gl.glVertex3f(-halfBBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0, -halfWebHeight, -0)
        Gl.glVertex3f(0, -halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0, -hBeam / 2, -0)
        Gl.glVertex3f(0, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfTwBeam, -0, -0)
        Gl.glVertex3f(halfTwBeam, -0, -beamLength)
        Gl.glVertex3f(halfTwBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(halfTwBeam, -halfWebHeight, -0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -0, -beamLength)
        Gl.glVertex3f(halfTwBeam, -0, -beamLength)
        Gl.glVertex3f(halfTwBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(0, -halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -halfWebHeight, -beamLength)
        Gl.glVertex3f(0, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -beamLength)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -beamLength)
        Gl.glVertex3f(halfBBeam, -hBeam / 2, -0)
        Gl.glVertex3f(halfBBeam, -halfWebHeight, -0)
        Gl.glEnd()

        'Gets loads if checking in Check menu is being done
        If loads = True Then
            'Dimension loads
            Gl.glTranslatef(0.0, 0.0, -(beamLength + 0.1))
            ' Same placement as for the first beam: 0.1 past this beam's far end, with local +z
            ' pointing away from it.
            Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
            ' The extra half turn about z negates local x and y. This green arrow therefore points
            ' toward +y, while the first beam's points toward -y; y rotations do not change y, so
            ' both beams share that axis.
            Gl.glRotatef(180.0, 0.0, 0.0, 1.0)

            Gl.glPushMatrix()
            Gl.glPushMatrix()
            Gl.glTranslatef(0.0, 0.25, 0.0)
            Gl.glRotatef(90.0, 1.0, 0.0, 0.0)
            Gl.glColor3f(0, 1, 0)
            Glu.gluCylinder(quadPlates, 0.01, 0.01, 0.5, 32, 32)
            Gl.glTranslatef(0, 0, 0.5)
            Glu.gluCylinder(quadPlates, 0.03, 0, 0.05, 32, 32)
            Gl.glPopMatrix()
            Gl.glPushMatrix()
            Gl.glColor3f(0, 0, 1)
            Glu.gluCylinder(quadPlates, 0.01, 0.01, 0.5, 32, 32)
            Gl.glTranslatef(0, 0, 0.5)
            Glu.gluCylinder(quadPlates, 0.03, 0, 0.05, 32, 32)
            Gl.glPopMatrix()
            Gl.glPopMatrix()
            Gl.glTranslatef(0.0, 0.0, 0.05)
            Gl.glRotatef(-90.0, 0.0, 1.0, 0.0)
            Gl.glColor3f(1, 1, 0)
            Glu.gluPartialDisk(quadPlates, 0.15, 0.16, 20, 4, 0, 180)
            Gl.glRotatef(90.0, 0.0, 1.0, 0.0)
            ' Local y is negated by the half turn about z, so -0.155 lands at y = +0.155 in the
            ' shared frame, the same height as the first beam's ring arrowhead.
            Gl.glTranslatef(0, -0.155, -0.02)
            Glu.gluCylinder(quadPlates, 0, 0.01, 0.03, 32, 32)
        End If
        ' Back to the shared frame, which holds only the opening 90 degree turn.
        Gl.glPopMatrix()

        '------------------------------ web plates, first side -------------------------------
        Gl.glPushMatrix()

        ' The y shift works out algebraically to zero. webPlateOffset is (h - 2tf -
        ' bplate_web)/2, so hBeam/2 - tfBeam - bWeb/2 - webPlateOffset = 0. The plate centre
        ' sits on the beam axis, with equal gaps to both flanges. The z offset of aWeb, together
        ' with the turn below, makes this piece run from z = aWeb back to the joint at z = 0.
        Gl.glTranslatef(halfTwBeam, hBeam / 2 - tfBeam - bWeb / 2 - webPlateOffset, aWeb)
        ' The 90 degree turn about y maps local x to -z and local z to +x. The plate length aWeb
        ' therefore runs along the beams, and its thickness tWeb stands out from the web face,
        ' from x = halfTwBeam to halfTwBeam + tWeb.
        Gl.glRotatef(90.0, 0.0, 1.0, 0.0)

        ' The plate is two boxes, y from 0 to +halfBWeb and y from 0 to -halfBWeb, each made of
        ' six faces. The 0.4 faces are the broad faces at local z = 0 and z = tWeb, and the 0.6
        ' faces are the edges.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glEnd()

        '-------------------------------- back ---------------------------------------
        Gl.glPushMatrix()
        ' Shifting by -(twBeam + tWeb) along local z (world -x) makes this copy span x from
        ' -halfTwBeam - tWeb to -halfTwBeam, on the other web face. With twBeam = 0.008 and tWeb =
        ' 0.01 the shift is -0.018. The push keeps the shift away from the fastener code, which
        ' works in the front plate's frame.
        Gl.glTranslatef(0, 0, -(twBeam + tWeb))

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glEnd()
        Gl.glPopMatrix()

        'Web bolts
        Dim rNutWeb, rBoltWeb As Object
        ' Radii are half the stored diameters and, like the halves above, are held as Object.
        rNutWeb = dnWebBolt / 2
        rBoltWeb = dWebBolt / 2
        ' Layout state for the first web half; the row pitch and offsets are late bound like the
        ' other Object locals.
        Dim rowPitch1, rowOffset1, colOffset1, colPitch1 As Object

        ' Fasteners on this web half are drawn only when left is False. The second web half does
        ' not test left.
        If left = False Then
            ' With zero rows or zero columns no fastener is drawn. And evaluates both comparisons,
            ' which changes nothing here because neither has side effects.
            If rowsProjSag >= 1 And colsProjSag >= 1 Then
                rowOffset1 = 0
                If rowsProjSag > 1 Then
                    ' Rows are spread evenly between e2Web from the +y edge and e2tonosWeb from
                    ' the -y edge. With bWeb = 0.2, e2Web = 0.04, e2tonosWeb = 0.04 and three rows
                    ' the pitch is (0.2 - 0.08) / 2 = 0.06, giving rows at y = 0.06, 0 and -0.06.
                    ' A single row skips the division and uses offset 0 only.
                    rowPitch1 = (bWeb - e2Web - e2tonosWeb) / (rowsProjSag - 1)
                End If
                ' Row i sits at y = halfBWeb - e2Web - (i - 1)*rowPitch1, counted down from the local +y
                ' edge of the plate.
                For i = 1 To rowsProjSag
                    ' Each fastener grows along local +z from the plate face. It draws a washer
                    ' cylinder of thickness tWasherWeb, a shank of length lBoltWeb starting at the
                    ' face, a ring capping the washer, an eight-sided nut prism with a disk on
                    ' top, and the shank end disk. The three moves add up to lBoltWeb, so the end
                    ' cap lands on the shank end: with a 0.003 washer and a 0.01 nut the last move
                    ' is 0.027. The push and pop keep these moves from piling up into the next
                    ' fastener.
                    Gl.glPushMatrix()
                    ' x = e1Web is the first column, measured from the plate end at z = aWeb. z =
                    ' tWeb is the outer face of the front plate.
                    Gl.glTranslatef(e1Web, halfBWeb - e2Web - rowOffset1, tWeb)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherWeb)
                    Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, tNutWeb)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                    Gl.glPopMatrix()

                    ' The end column at aWeb - e1tonosWeb is drawn only with more than one column;
                    ' with a single column, e1Web is the only column position.
                    If colsProjSag > 1 Then
                    Gl.glPushMatrix()
                    Gl.glTranslatef(aWeb - e1tonosWeb, halfBWeb - e2Web - rowOffset1, tWeb)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherWeb)
                    Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, tNutWeb)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                    Gl.glPopMatrix()
                    End If

                    Gl.glPushMatrix()
                    ' The same fastener on the back plate. z = -(tWeb + twBeam) is that plate's
                    ' outer face, and the half turn about y reverses local z so the stack grows
                    ' outward, away from the web. The turn also negates local x, which has no
                    ' effect because the fastener is round about its axis.
                    Gl.glTranslatef(e1Web, halfBWeb - e2Web - rowOffset1, -(tWeb + twBeam))
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherWeb)
                    Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, tNutWeb)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                    Gl.glPopMatrix()

                    ' Back-face partner of the end-column fastener, under the same column test.
                    If colsProjSag > 1 Then
                    Gl.glPushMatrix()
                    Gl.glTranslatef(aWeb - e1tonosWeb, halfBWeb - e2Web - rowOffset1, -(tWeb + twBeam))
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherWeb)
                    Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, tNutWeb)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                    Gl.glPopMatrix()
                    End If

                    ' Columns are spread evenly from e1Web to aWeb - e1tonosWeb. With aWeb = 0.3,
                    ' e1Web = 0.05, e1tonosWeb = 0.05 and three columns the pitch is 0.2 / 2 =
                    ' 0.1. The pitch is reset for every row.
                    colPitch1 = 0
                    If colsProjSag > 1 Then
                        colPitch1 = (aWeb - e1Web - e1tonosWeb) / (colsProjSag - 1)
                    End If
                    colOffset1 = 0
                    ' Steps from e1Web by colPitch1 for the columns after the first. With a single
                    ' column the loop body does not run. The first-column and end-column bolts
                    ' above are drawn outside this loop.
                    For j = 1 To colsProjSag - 1
                        ' The offset grows before it is used, so the first pass already sits one
                        ' pitch past e1Web: x = 0.15 with the numbers above.
                        colOffset1 += colPitch1
                        Gl.glPushMatrix()
                        Gl.glTranslatef(e1Web + colOffset1, halfBWeb - e2Web - rowOffset1, tWeb)
                        Gl.glColor3f(0.1, 0.1, 0.1)
                        Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                        Gl.glTranslatef(0, 0, tWasherWeb)
                        Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                        Gl.glColor3f(0, 0, 0)
                        Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                        Gl.glTranslatef(0, 0, tNutWeb)
                        Gl.glColor3f(0, 0, 0.2)
                        Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                        Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                        Gl.glPopMatrix()

                        ' Back-plate partner at the same column, placed and turned like the
                        ' back-face fasteners above.
                        Gl.glPushMatrix()
                        Gl.glTranslatef(e1Web + colOffset1, halfBWeb - e2Web - rowOffset1, -(tWeb + twBeam))
                        Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                        Gl.glColor3f(0.1, 0.1, 0.1)
                        Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                        Gl.glTranslatef(0, 0, tWasherWeb)
                        Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                        Gl.glColor3f(0, 0, 0)
                        Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                        Gl.glTranslatef(0, 0, tNutWeb)
                        Gl.glColor3f(0, 0, 0.2)
                        Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                        Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                        Gl.glPopMatrix()
                    Next
                    ' The offset is set to 0 once before the row loop and grows by one pitch per
                    ' row.
                    rowOffset1 += rowPitch1
                Next
            End If
        End If

        '------------------------------ web plates, second side -------------------------------
        Gl.glPopMatrix()
        ' The pop just above ends the first web half. This push starts the second half from the
        ' shared frame.
        Gl.glPushMatrix()

        ' Same y shift as the first half but no z offset. With the same turn about y this plate
        ' runs from the joint at z = 0 to z = -aWeb, over the first beam, so the two halves
        ' together span 2 * aWeb centred on the joint.
        Gl.glTranslatef(halfTwBeam, hBeam / 2 - tfBeam - bWeb / 2 - webPlateOffset, 0)
        Gl.glRotatef(90.0, 0.0, 1.0, 0.0)

        ' Same two-box plate and face colours as the first half.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glEnd()

        '-------------------------------- back ---------------------------------------
        Gl.glPushMatrix()
        ' Back copy on the far web face, shifted by -(twBeam + tWeb) as in the first half.
        Gl.glTranslatef(0, 0, -(twBeam + tWeb))

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, halfBWeb, 0)
        Gl.glVertex3f(0, halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, halfBWeb, tWeb)
        Gl.glVertex3f(0, halfBWeb, tWeb)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aWeb, 0, 0)
        Gl.glVertex3f(aWeb, -halfBWeb, 0)
        Gl.glVertex3f(0, -halfBWeb, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tWeb)
        Gl.glVertex3f(aWeb, 0, tWeb)
        Gl.glVertex3f(aWeb, -halfBWeb, tWeb)
        Gl.glVertex3f(0, -halfBWeb, tWeb)
        Gl.glEnd()
        Gl.glPopMatrix()

        'Web bolts
        Dim rowPitch2, rowOffset2, colOffset2, colPitch2 As Object

        ' This half turn and shift are not pushed, so they hold for every fastener of this half
        ' until the pop that ends it. They remap the plate frame as x_old = aWeb - x_new and z_old
        ' = -(z_new + twBeam), with y unchanged. e1Web therefore stays measured from the plate end
        ' away from z = 0, and the two z positions used below swap plates.
        Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
        Gl.glTranslatef(-aWeb, 0, twBeam)
        ' This group does not test left, so its fasteners are drawn for either value. Rows use the
        ' same even spacing as the first half.
        If rowsProjSag >= 1 And colsProjSag >= 1 Then
            If rowsProjSag > 1 Then
                rowPitch2 = (bWeb - e2Web - e2tonosWeb) / (rowsProjSag - 1)
            End If
            rowOffset2 = 0
            ' Each row draws, at e1Web and (with more than one column) at aWeb - e1tonosWeb, one
            ' fastener on each plate, then the inner columns in the loop: the same order as the
            ' first half.
            For i = 1 To rowsProjSag
                Gl.glPushMatrix()
                ' After the remap, z = tWeb is the back plate's outer face. The stack grows along
                ' +z of this frame, which is world -x, outward from that plate.
                Gl.glTranslatef(e1Web, halfBWeb - e2Web - rowOffset2, tWeb)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                Gl.glTranslatef(0, 0, tWasherWeb)
                Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                Gl.glTranslatef(0, 0, tNutWeb)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                Gl.glPopMatrix()

                If colsProjSag > 1 Then
                Gl.glPushMatrix()
                Gl.glTranslatef(aWeb - e1tonosWeb, halfBWeb - e2Web - rowOffset2, tWeb)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                Gl.glTranslatef(0, 0, tWasherWeb)
                Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                Gl.glTranslatef(0, 0, tNutWeb)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                Gl.glPopMatrix()
                End If

                Gl.glPushMatrix()
                ' After the remap, this position is the front plate's outer face. The turned stack
                ' grows toward world +x, outward from the web.
                Gl.glTranslatef(e1Web, halfBWeb - e2Web - rowOffset2, -(tWeb + twBeam))
                Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                Gl.glTranslatef(0, 0, tWasherWeb)
                Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                Gl.glTranslatef(0, 0, tNutWeb)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                Gl.glPopMatrix()

                If colsProjSag > 1 Then
                Gl.glPushMatrix()
                Gl.glTranslatef(aWeb - e1tonosWeb, halfBWeb - e2Web - rowOffset2, -(tWeb + twBeam))
                Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                Gl.glTranslatef(0, 0, tWasherWeb)
                Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                Gl.glTranslatef(0, 0, tNutWeb)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                Gl.glPopMatrix()
                End If

                ' Column pitch and offsets follow the same rule as the first half, reset for every
                ' row.
                colPitch2 = 0
                If colsProjSag > 1 Then
                    colPitch2 = (aWeb - e1Web - e1tonosWeb) / (colsProjSag - 1)
                End If
                colOffset2 = 0
                For j = 1 To colsProjSag - 1
                    colOffset2 += colPitch2
                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1Web + colOffset2, halfBWeb - e2Web - rowOffset2, tWeb)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherWeb)
                    Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, tNutWeb)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1Web + colOffset2, halfBWeb - e2Web - rowOffset2, -(tWeb + twBeam))
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherWeb, rWasherWeb, tWasherWeb, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltWeb, rBoltWeb, lBoltWeb, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherWeb)
                    Glu.gluDisk(quadPlates, rBoltWeb, rWasherWeb, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutWeb, rNutWeb, tNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, tNutWeb)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutWeb, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltWeb - tWasherWeb - tNutWeb)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltWeb, 32, 32)
                    Gl.glPopMatrix()
                Next
                ' Moves one row pitch toward the -y edge for the next row.
                rowOffset2 += rowPitch2
            Next
        End If
        ' Ends the second web half and drops its unpushed half turn, returning to the shared
        ' frame.
        Gl.glPopMatrix()

        '------------------------------ flange plates, first side -------------------------------
        Gl.glPushMatrix()

        ' Rx(90) followed by Rz(90) maps local x to world +z, local y to world -x and local z to
        ' world -y. The plate length aFlange therefore runs along the beams from z = 0 to aFlange,
        ' and local z is measured downward.
        Gl.glRotatef(90.0, 1.0, 0.0, 0.0)
        Gl.glRotatef(90.0, 0.0, 0.0, 1.0)
        'Pos center
        Gl.glTranslatef(0.0, 0.0, -(hBeam / 2 + tFlange))

        ' After the shift of -(hBeam/2 + tFlange), local z from 0 to tFlange covers world y from
        ' hBeam/2 + tFlange down to hBeam/2. This box therefore sits on the top flange's outer
        ' face: with hBeam = 0.3 and tFlange = 0.012, y runs from 0.162 to 0.15. It is built in
        ' two halves across the width, like the web plates.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glEnd()

        'Opposite flange plate
        Gl.glPushMatrix()
        ' A further hBeam + tFlange along local z (world -y) puts this copy at y from -hBeam/2 to
        ' -hBeam/2 - tFlange, on the bottom flange's outer face: -0.15 to -0.162 with the numbers
        ' above.
        Gl.glTranslatef(0, 0, hBeam + tFlange)

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glEnd()
        Gl.glPopMatrix()

        'Flange bolts
        Dim rNutFlange, rBoltFlange As Object
        ' Flange fastener radii, halved from the stored diameters like the web ones.
        rNutFlange = dnFlangeBolt / 2
        rBoltFlange = dFlangeBolt / 2
        Dim rowPitch3, rowOffset3, colOffset3, colPitch3 As Object

        ' Flange fasteners on this half are drawn only when left is False, the same test as the
        ' first web half.
        If left = False Then
            ' Not pushed, and undone by the pop that ends this half. The half turn about z and the
            ' shift remap x_old = aFlange - x_new and y_old = -y_new with z unchanged, so e1Flange
            ' is measured from the plate end at z = aFlange, away from the joint.
            Gl.glRotatef(180.0, 0.0, 0, 1.0)
            Gl.glTranslatef(-aFlange, 0, 0)

            If rowsProjCor >= 1 And colsProjCor >= 1 Then
                If rowsProjCor > 1 Then
                    rowPitch3 = (bFlange - e2Flange - e2tonosFlange) / (rowsProjCor - 1)
                End If
                rowOffset3 = 0
                ' Each row and column position gets four fasteners, one on each side of both
                ' flanges.
                For i = 1 To rowsProjCor
                    Gl.glPushMatrix()
                    ' In this frame world y = hBeam/2 + tFlange - z, so z = tFlange + tfBeam is
                    ' the underside of the top flange at y = hBeam/2 - tfBeam. The stack grows
                    ' along +z, which is downward into the space between the flanges.
                    Gl.glTranslatef(e1Flange, halfBFlange - e2Flange - rowOffset3, tFlange + tfBeam)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    ' z = 2 * tFlange + hBeam maps to y = -hBeam/2 - tFlange, the bottom plate's
                    ' outer face; the stack grows further down, away from the beam. With hBeam =
                    ' 0.3 and tFlange = 0.012 that is y = -0.162.
                    Gl.glTranslatef(e1Flange, halfBFlange - e2Flange - rowOffset3, tFlange * 2 + hBeam)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    If colsProjCor > 1 Then
                    Gl.glPushMatrix()
                    ' End-column fasteners at aFlange - e1tonosFlange, drawn only with more than
                    ' one column, at the same four heights.
                    Gl.glTranslatef(aFlange - e1tonosFlange, halfBFlange - e2Flange - rowOffset3, tFlange + tfBeam)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(aFlange - e1tonosFlange, halfBFlange - e2Flange - rowOffset3, tFlange * 2 + hBeam)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()
                    End If

                    Gl.glPushMatrix()
                    ' z = 0 is the top plate's outer face at y = hBeam/2 + tFlange. The half turn
                    ' about y reverses the stack so it grows upward, away from the beam.
                    Gl.glTranslatef(e1Flange, halfBFlange - e2Flange - rowOffset3, 0)
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    ' z = tFlange + hBeam - tfBeam maps to y = -hBeam/2 + tfBeam, the bottom
                    ' flange's inner face. The turned stack grows upward between the flanges: with
                    ' hBeam = 0.3 and tfBeam = 0.01 that is y = -0.14.
                    Gl.glTranslatef(e1Flange, halfBFlange - e2Flange - rowOffset3, tFlange + hBeam - tfBeam)
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    ' Turned end-column partners on the top plate face and the bottom flange's
                    ' inner face.
                    If colsProjCor > 1 Then
                    Gl.glPushMatrix()
                    Gl.glTranslatef(aFlange - e1tonosFlange, halfBFlange - e2Flange - rowOffset3, 0)
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(aFlange - e1tonosFlange, halfBFlange - e2Flange - rowOffset3, tFlange + hBeam - tfBeam)
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()
                    End If

                    colPitch3 = 0
                    If colsProjCor > 1 Then
                        ' Columns are spread evenly from e1Flange to aFlange - e1tonosFlange. With
                        ' aFlange = 0.4, e1Flange = 0.05, e1tonosFlange = 0.05 and four columns
                        ' the pitch is 0.3 / 3 = 0.1.
                        colPitch3 = (aFlange - e1Flange - e1tonosFlange) / (colsProjCor - 1)
                    End If
                    colOffset3 = 0
                    ' For each inner column the same four heights are drawn, with the offset grown
                    ' before use.
                    For j = 1 To colsProjCor - 1
                        colOffset3 += colPitch3
                        Gl.glPushMatrix()
                        Gl.glTranslatef(e1Flange + colOffset3, halfBFlange - e2Flange - rowOffset3, tFlange + tfBeam)
                        Gl.glColor3f(0.1, 0.1, 0.1)
                        Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                        Gl.glTranslatef(0, 0, tWasherFlange)
                        Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                        Gl.glColor3f(0, 0, 0)
                        Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                        Gl.glTranslatef(0, 0, tNutFlange)
                        Gl.glColor3f(0, 0, 0.2)
                        Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                        Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                        Gl.glPopMatrix()

                        Gl.glPushMatrix()
                        Gl.glTranslatef(e1Flange + colOffset3, halfBFlange - e2Flange - rowOffset3, tFlange * 2 + hBeam)
                        Gl.glColor3f(0.1, 0.1, 0.1)
                        Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                        Gl.glTranslatef(0, 0, tWasherFlange)
                        Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                        Gl.glColor3f(0, 0, 0)
                        Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                        Gl.glTranslatef(0, 0, tNutFlange)
                        Gl.glColor3f(0, 0, 0.2)
                        Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                        Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                        Gl.glPopMatrix()

                        Gl.glPushMatrix()
                        Gl.glTranslatef(e1Flange + colOffset3, halfBFlange - e2Flange - rowOffset3, 0)
                        Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                        Gl.glColor3f(0.1, 0.1, 0.1)
                        Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                        Gl.glTranslatef(0, 0, tWasherFlange)
                        Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                        Gl.glColor3f(0, 0, 0)
                        Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                        Gl.glTranslatef(0, 0, tNutFlange)
                        Gl.glColor3f(0, 0, 0.2)
                        Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                        Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                        Gl.glPopMatrix()

                        Gl.glPushMatrix()
                        Gl.glTranslatef(e1Flange + colOffset3, halfBFlange - e2Flange - rowOffset3, tFlange + hBeam - tfBeam)
                        Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                        Gl.glColor3f(0.1, 0.1, 0.1)
                        Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                        Gl.glTranslatef(0, 0, tWasherFlange)
                        Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                        Gl.glColor3f(0, 0, 0)
                        Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                        Gl.glTranslatef(0, 0, tNutFlange)
                        Gl.glColor3f(0, 0, 0.2)
                        Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                        Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                        Gl.glPopMatrix()
                    Next
                    ' Moves to the next row; the offset is set to 0 only once, before the row
                    ' loop.
                    rowOffset3 += rowPitch3
                Next
            End If
        End If

        ' Ends the first flange half and drops the unpushed half turn and shift used for its
        ' fasteners.
        Gl.glPopMatrix()

        '------------------------------ flange plates, second side -------------------------------
        Gl.glPushMatrix()
        ' Rx(90), Rz(-90) and Rx(180) together map local x to world -z, local y to world -x and
        ' local z to world +y. This plate therefore runs from z = 0 to -aFlange over the first
        ' beam. After the shift below, the first box lands on the bottom flange, at y from
        ' -hBeam/2 - tFlange to -hBeam/2.
        Gl.glRotatef(90.0, 1.0, 0.0, 0.0)
        Gl.glRotatef(-90.0, 0.0, 0.0, 1.0)
        Gl.glRotatef(180.0, 1.0, 0.0, 0.0)
        'Pos center
        Gl.glTranslatef(0.0, 0.0, -(hBeam / 2 + tFlange))

        ' Same two-half box and face colours as the first flange half.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glEnd()

        'Opposite flange plate
        Gl.glPushMatrix()
        ' Since local z now points to +y, the shift of hBeam + tFlange puts this copy on the top
        ' flange, at y from hBeam/2 to hBeam/2 + tFlange.
        Gl.glTranslatef(0, 0, hBeam + tFlange)

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, halfBFlange, 0)
        Gl.glVertex3f(0, halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, halfBFlange, tFlange)
        Gl.glVertex3f(0, halfBFlange, tFlange)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.6)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(aFlange, 0, 0)
        Gl.glVertex3f(aFlange, -halfBFlange, 0)
        Gl.glVertex3f(0, -halfBFlange, 0)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, tFlange)
        Gl.glVertex3f(aFlange, 0, tFlange)
        Gl.glVertex3f(aFlange, -halfBFlange, tFlange)
        Gl.glVertex3f(0, -halfBFlange, tFlange)
        Gl.glEnd()
        Gl.glPopMatrix()

        'Flange bolts
        Dim rowPitch4, rowOffset4, colOffset4, colPitch4 As Object

        ' The same unpushed half turn and shift as the first flange half, so e1Flange is measured
        ' from the plate end at z = -aFlange. This group does not test left, so its fasteners are
        ' drawn for either value.
        Gl.glRotatef(180.0, 0.0, 0, 1.0)
        Gl.glTranslatef(-aFlange, 0, 0)

        If rowsProjCor >= 1 And colsProjCor >= 1 Then
            If rowsProjCor > 1 Then
                rowPitch4 = (bFlange - e2Flange - e2tonosFlange) / (rowsProjCor - 1)
            End If
            rowOffset4 = 0
            For i = 1 To rowsProjCor
                Gl.glPushMatrix()
                ' Here world y = -hBeam/2 - tFlange + z. The four z values therefore reach the
                ' same four faces as in the first half, with top and bottom swapped: this one, z =
                ' tFlange + tfBeam, is the bottom flange's inner face, and the stack grows upward.
                Gl.glTranslatef(e1Flange, halfBFlange - e2Flange - rowOffset4, tFlange + tfBeam)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                Gl.glTranslatef(0, 0, tWasherFlange)
                Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, tNutFlange)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' z = 2 * tFlange + hBeam maps to y = hBeam/2 + tFlange, the top plate's outer
                ' face, and the stack grows upward, away from the beam.
                Gl.glTranslatef(e1Flange, halfBFlange - e2Flange - rowOffset4, tFlange * 2 + hBeam)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                Gl.glTranslatef(0, 0, tWasherFlange)
                Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, tNutFlange)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                Gl.glPopMatrix()

                If colsProjCor > 1 Then
                Gl.glPushMatrix()
                Gl.glTranslatef(aFlange - e1tonosFlange, halfBFlange - e2Flange - rowOffset4, tFlange + tfBeam)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                Gl.glTranslatef(0, 0, tWasherFlange)
                Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, tNutFlange)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                Gl.glTranslatef(aFlange - e1tonosFlange, halfBFlange - e2Flange - rowOffset4, tFlange * 2 + hBeam)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                Gl.glTranslatef(0, 0, tWasherFlange)
                Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, tNutFlange)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                Gl.glPopMatrix()
                End If

                Gl.glPushMatrix()
                ' z = 0 is the bottom plate's outer face at y = -hBeam/2 - tFlange. The turned
                ' stack grows downward, away from the beam.
                Gl.glTranslatef(e1Flange, halfBFlange - e2Flange - rowOffset4, 0)
                Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                Gl.glTranslatef(0, 0, tWasherFlange)
                Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, tNutFlange)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' z = tFlange + hBeam - tfBeam maps to y = hBeam/2 - tfBeam, the top flange's
                ' underside. The turned stack grows downward between the flanges.
                Gl.glTranslatef(e1Flange, halfBFlange - e2Flange - rowOffset4, tFlange + hBeam - tfBeam)
                Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                Gl.glTranslatef(0, 0, tWasherFlange)
                Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, tNutFlange)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                Gl.glPopMatrix()

                If colsProjCor > 1 Then
                Gl.glPushMatrix()
                Gl.glTranslatef(aFlange - e1tonosFlange, halfBFlange - e2Flange - rowOffset4, 0)
                Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                Gl.glTranslatef(0, 0, tWasherFlange)
                Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, tNutFlange)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                Gl.glTranslatef(aFlange - e1tonosFlange, halfBFlange - e2Flange - rowOffset4, tFlange + hBeam - tfBeam)
                Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                Gl.glTranslatef(0, 0, tWasherFlange)
                Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                Gl.glColor3f(0, 0, 0)
                Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, tNutFlange)
                Gl.glColor3f(0, 0, 0.2)
                Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                Gl.glPopMatrix()
                End If

                ' Same even column spacing as the first flange half, reset for every row.
                colPitch4 = 0
                If colsProjCor > 1 Then
                    colPitch4 = (aFlange - e1Flange - e1tonosFlange) / (colsProjCor - 1)
                End If
                colOffset4 = 0
                For j = 1 To colsProjCor - 1
                    colOffset4 += colPitch4
                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1Flange + colOffset4, halfBFlange - e2Flange - rowOffset4, tFlange + tfBeam)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1Flange + colOffset4, halfBFlange - e2Flange - rowOffset4, tFlange * 2 + hBeam)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1Flange + colOffset4, halfBFlange - e2Flange - rowOffset4, 0)
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1Flange + colOffset4, halfBFlange - e2Flange - rowOffset4, tFlange + hBeam - tfBeam)
                    Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quadPlates, rWasherFlange, rWasherFlange, tWasherFlange, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quadPlates, rBoltFlange, rBoltFlange, lBoltFlange, 32, 32)
                    Gl.glTranslatef(0, 0, tWasherFlange)
                    Glu.gluDisk(quadPlates, rBoltFlange, rWasherFlange, 32, 32)
                    Gl.glColor3f(0, 0, 0)
                    Glu.gluCylinder(quadPlates, rNutFlange, rNutFlange, tNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, tNutFlange)
                    Gl.glColor3f(0, 0, 0.2)
                    Glu.gluDisk(quadPlates, 0, rNutFlange, 8, 6)
                    Gl.glTranslatef(0, 0, lBoltFlange - tWasherFlange - tNutFlange)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quadPlates, 0, rBoltFlange, 32, 32)
                    Gl.glPopMatrix()
                Next
                ' One row pitch further toward the -y edge for the next row.
                rowOffset4 += rowPitch4
            Next
        End If
        ' Ends the second flange half, which leaves the matrix stack as it was before the first
        ' beam, apart from the opening 90 degree turn.
        Gl.glPopMatrix()

        ' Resets only the local Data variable; nothing after this line reads it.
        Data = Nothing
        ' Closes the list. Every vertex, colour and transform since glNewList is now stored under
        ' KnotDisplayList and replays each time the list is called.
        Gl.glEndList()
        ' The quadric is needed only while the cylinders and disks are generated. Their vertices
        ' are already recorded in the list, so deleting the quadric here leaves the list intact.
        Glu.gluDeleteQuadric(quadPlates)

    End Sub

End Module
