' Records one OpenGL display list that draws a bolted beam-on-beam connection. It contains a short
' main-beam I-section, a secondary-beam stub whose upper and lower flanges are cut back when their
' offsets are non-zero, and two plate sets (the code's leg flanges and leg webs) on both sides of
' the secondary web. It also contains the washer, nut and shank assemblies through those plates
' and, optionally, a load arrow. CreateKnot3 reads its dimensions from the connection data, scales
' each by 1/1000, and then emits hand-built polygons and GLU quadrics part by part. Each part sits
' inside its own glPushMatrix/glPopMatrix pair, so its transforms do not carry into the next part.
' The whole sequence must stay between glNewList and glEndList, because nothing is drawn until the
' list is called.
Imports Tao.OpenGl

Partial Module knot
#Region "ConstructKnot2"

    ''' <summary>
    ''' Produces no return value; its only output is the content of KnotDisplayList. The geometry
    ''' depends on connection, on loads and on the fixed lengths declared below.
    ''' </summary>
    Public Sub CreateKnot3(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)

        ' GL_COMPILE records every following GL call into KnotDisplayList instead of executing it,
        ' and replaces whatever the list held before. The matching glEndList at the bottom must
        ' run before the list can be called.
        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

        ' The cast requires connection to be a BeamOnBeamConnection at run time; any other type
        ' makes CType throw an InvalidCastException. Every leading-dot member below (.MainBeam,
        ' .SecBeam, .Legchannel, .Bolts, .BoltsOnSec, .BoltsOnMain) is read from its Data.
        With CType(connection, EvlaVo.BeamOnBeamConnection).Data

            ' Every dimension is divided by 1000, so all geometry shares one scale with the fixed
            ' lengths cf, zcf and gap. d is the negated w offset and reaches the drawing only
            ' through Qu1.
            Dim d As Double = -connection.w / 1000
            ' v adds u, the main beam's flange thickness and w. Through Qv it selects the cut-back
            ' branch for the upper half of the secondary beam whenever the sum is non-zero.
            ' Example: u = 20, tf = 10 and w = 10 give v = 0.04.
            Dim v As Double = (connection.u + .MainBeam.tf + connection.w) / 1000
            ' cc is built like v but from c. Through Qu it sets how far the top end of both plate
            ' sets sits below the top of the secondary beam.
            Dim cc As Double = (connection.c + .MainBeam.tf + connection.w) / 1000

            ' Row and column counts of the secondary-side bolt grid. i drives the outer row loop
            ' and j the extra columns inside it.
            Dim i As Integer = .BoltsOnSec.Rows
            Dim j As Integer = .BoltsOnSec.Columns

            ' Row and column counts of the main-side bolt grid, used the same way in the second
            ' bolt block.
            Dim row As Integer = .BoltsOnMain.Rows
            Dim column As Integer = .BoltsOnMain.Columns

            ' Both plate sets take their thickness from the same .Legchannel.t, so tflcs and tblcs
            ' always hold equal values. bflcs is the width of the first plate set.
            Dim tflcs As Single = .Legchannel.t / 1000
            Dim bflcs As Single = .Legchannel.b / 1000
            ' Lflcs is the plate length along y for both plate sets. It is also the length over
            ' which both bolt row spacings are spread.
            Dim Lflcs As Single = .Legchannel.L / 1000

            Dim tblcs As Single = .Legchannel.t / 1000
            ' dblcs is the width of the second plate set, measured out from the secondary web
            ' face.
            Dim dblcs As Single = .Legchannel.d / 1000
            Dim Lblcs As Single = .Legchannel.L / 1000

            ' Flange thicknesses of both beams; each is subtracted from half of its beam's height
            ' to get ypl and zpl.
            Dim tfsec As Single = .SecBeam.tf / 1000
            Dim tfmain As Single = .MainBeam.tf / 1000

            Dim hsec As Single = .SecBeam.h / 1000
            Dim hmain As Single = .MainBeam.h / 1000

            ' cf is a fixed z extent for the secondary-beam stub, whose faces run from z = 0 to z
            ' = cf. The load arrow is placed just beyond that end.
            Dim cf As Single = 0.6
            ' zcf is a fixed extrusion length for the main-beam section. The transforms below
            ' centre it so it runs from +zcf/2 to -zcf/2.
            Dim zcf As Single = 0.8

            Dim twsec As Single = .SecBeam.tw / 1000
            Dim twmain As Single = .MainBeam.tw / 1000

            Dim bsec As Single = .SecBeam.b / 1000
            Dim bmain As Single = .MainBeam.b / 1000

            ' Edge distances for the secondary-side bolts. e1tonossec and e1sec set the first and
            ' last column positions across the plate width. e2sec and e2tonossec set the distances
            ' from the top and bottom plate ends to the first and last rows.
            Dim e1tonossec As Single = .BoltsOnSec.e1tonos / 1000
            Dim e1sec As Single = .BoltsOnSec.e1 / 1000
            Dim e2sec As Single = .BoltsOnSec.e2 / 1000
            Dim e2tonossec As Single = .BoltsOnSec.e2tonos / 1000

            ' The same four edge distances for the main-side bolts, measured across dblcs and
            ' along Lflcs.
            Dim e1main As Single = .BoltsOnMain.e1 / 1000
            Dim e1tonosmain As Single = .BoltsOnMain.e1tonos / 1000
            Dim e2main As Single = .BoltsOnMain.e2 / 1000
            Dim e2tonosmain As Single = .BoltsOnMain.e2tonos / 1000

            ' dw and dn are halved into the washer and nut radii, and tw is the height of the
            ' first cylinder in each assembly.
            Dim dw As Single = .Bolts.dw / 1000
            Dim tw As Single = .Bolts.tw / 1000
            Dim dn As Single = .Bolts.dn / 1000
            ' gap is the fixed shank length for every bolt assembly. The last translation in each
            ' assembly, gap - tw - tn, brings the running offset to exactly gap, so the final disk
            ' caps the shank.
            Dim gap As Single = 0.04

            ' Qu, Qu1, Qv and Qy are Single copies of the offsets. Qv and Qy are compared with 0
            ' to choose how each half of the secondary beam is drawn, so only an exactly zero
            ' value picks the full-length branch.
            Dim Qu As Single = cc
            Dim Qu1 As Single = d
            ' r is a diameter; it is halved into rbolt before any geometry uses it.
            Dim r As Single = .Bolts.d / 1000
            Dim tn As Single = .Bolts.tn / 1000
            Dim Qv As Single = v
            ' Qy comes straight from connection.r. It controls the lower half of the secondary
            ' beam in the same way Qv controls the upper half.
            Dim Qy As Single = connection.r / 1000

            ' One quadric object serves every cylinder and disk in this method and is deleted at
            ' the end. GLU_FILL makes the quadrics solid surfaces instead of lines or points.
            Dim quadratic As Glu.GLUquadric = Glu.gluNewQuadric()
            Glu.gluQuadricDrawStyle(quadratic, Glu.GLU_FILL)

            'Legflanges
            Dim yl As Single = bflcs / 2
            ' xl is half the plate length. Every plate is drawn as two halves, y = 0..xl and y =
            ' 0..-xl, so it is centred on its local origin along y.
            Dim xl As Single = Lflcs / 2

            'Legwebs
            Dim zl As Single = dblcs / 2
            Dim xtl As Single = Lblcs / 2

            'Beamflanges
            Dim ypl As Single = hsec / 2 - tfsec
            ' ypl and zpl are the distances from the section centre to the inner flange faces:
            ' half the height less one flange thickness. Example: h = 300 and tf = 10 give 0.15 -
            ' 0.01 = 0.14.
            Dim zpl As Single = hmain / 2 - tfmain
            ' cw and cwmain are half web thicknesses. Each web is drawn as two slabs, x = 0..cw
            ' and x = 0..-cw, that meet at the centre plane.
            Dim cw As Single = twsec / 2
            Dim cwmain As Single = twmain / 2

            'Beamwebs
            Dim yb As Single = bsec / 2
            ' yb and zb are half flange widths: the secondary flanges span x = -yb..yb and the
            ' main flanges x = -zb..zb. zb also sets where the cut-back secondary flanges begin.
            Dim zb As Single = bmain / 2

            ' rwasher is the washer radius; the washer top is drawn as a ring from rbolt out to
            ' rwasher.
            Dim rwasher As Single = dw / 2

            'Main beam
            Gl.glPushMatrix()

            ' These two rotations, 90 degrees about y and then 90 about x, orient the main beam's
            ' section frame. Their order matters because each GL rotation turns about axes already
            ' rotated by the previous one.
            Gl.glRotatef(90.0F, 0.0F, 1.0F, 0.0F)
            Gl.glRotatef(90.0F, 1.0F, 0.0F, 0.0F)
            ' The two translations, (cwmain, 0, hmain/2) and (0, zcf/2, -hmain/2), combine into
            ' (cwmain, zcf/2, 0) because their z parts cancel.
            Gl.glTranslatef(cwmain, 0, hmain / 2)
            Gl.glTranslatef(0, zcf / 2, -hmain / 2)
            ' A 90-degree rotation about x maps local (x, y, z) to (x, -z, y). A face at local z =
            ' t therefore lands at y = zcf/2 - t in the previous frame. For t from 0 to zcf that
            ' runs from +zcf/2 to -zcf/2, which centres the extrusion on the offset applied just
            ' before.
            Gl.glRotatef(90.0F, 1.0F, 0.0F, 0.0F)
            ' Shifts the section along its local y by -(hsec/2 - hmain/2 + Qu1). Example: hsec =
            ' 0.3, hmain = 0.4 and w = 10 (so Qu1 = -0.01) give -(0.15 - 0.2 - 0.01) = +0.06.
            Gl.glTranslatef(0, -(hsec / 2 - hmain / 2 + Qu1), 0)

            ' The I-section is built as four quadrants: (+x,+y), (-x,+y), (-x,-y) and (+x,-y).
            ' Each quadrant uses the same faces: the inner and outer flange faces at y = zpl and y
            ' = hmain/2, and the web side at x = cwmain. It also has end caps for the web half and
            ' the flange half at z = 0 and z = zcf, and the flange tip at x = zb.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3F, 0.3F, 0.3F)
            Gl.glVertex3f(0, zpl, 0)
            Gl.glVertex3f(0, zpl, zcf)
            Gl.glVertex3f(zb, zpl, zcf)
            Gl.glVertex3f(zb, zpl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3F, 0.3F, 0.3F)
            Gl.glVertex3f(0, hmain / 2, 0)
            Gl.glVertex3f(0, hmain / 2, zcf)
            Gl.glVertex3f(zb, hmain / 2, zcf)
            Gl.glVertex3f(zb, hmain / 2, 0)
            Gl.glEnd()

            ' Grey levels follow face orientation throughout the section: 0.3 for flange faces,
            ' 0.4 for web sides, 0.5 for end caps and 0.55 for flange tips.
            Gl.glColor3f(0.4F, 0.4F, 0.4F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(cwmain, 0, 0)
            Gl.glVertex3f(cwmain, 0, zcf)
            Gl.glVertex3f(cwmain, zpl, zcf)
            Gl.glVertex3f(cwmain, zpl, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5F, 0.5F, 0.5F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, 0, zcf)
            Gl.glVertex3f(cwmain, 0, zcf)
            Gl.glVertex3f(cwmain, zpl, zcf)
            Gl.glVertex3f(0, zpl, zcf)
            Gl.glEnd()

            ' No colour call comes before this face or the next two, so they keep the 0.5 set
            ' above. glColor3f sets state that persists until it is changed, including across
            ' glBegin/glEnd pairs.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(cwmain, 0, 0)
            Gl.glVertex3f(cwmain, zpl, 0)
            Gl.glVertex3f(0, zpl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, zpl, zcf)
            Gl.glVertex3f(0, hmain / 2, zcf)
            Gl.glVertex3f(zb, hmain / 2, zcf)
            Gl.glVertex3f(zb, zpl, zcf)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, zpl, 0)
            Gl.glVertex3f(0, hmain / 2, 0)
            Gl.glVertex3f(zb, hmain / 2, 0)
            Gl.glVertex3f(zb, zpl, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55F, 0.55F, 0.55F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(zb, zpl, zcf)
            Gl.glVertex3f(zb, hmain / 2, zcf)
            Gl.glVertex3f(zb, hmain / 2, 0)
            Gl.glVertex3f(zb, zpl, 0)
            Gl.glEnd()

            ' Second quadrant: the same faces mirrored to negative x. The -0 literals place
            ' vertices at the same coordinate as 0.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3F, 0.3F, 0.3F)
            Gl.glVertex3f(-0, zpl, 0)
            Gl.glVertex3f(-0, zpl, zcf)
            Gl.glVertex3f(-zb, zpl, zcf)
            Gl.glVertex3f(-zb, zpl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3F, 0.3F, 0.3F)
            Gl.glVertex3f(-0, hmain / 2, 0)
            Gl.glVertex3f(-0, hmain / 2, zcf)
            Gl.glVertex3f(-zb, hmain / 2, zcf)
            Gl.glVertex3f(-zb, hmain / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4F, 0.4F, 0.4F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-cwmain, 0, 0)
            Gl.glVertex3f(-cwmain, 0, zcf)
            Gl.glVertex3f(-cwmain, zpl, zcf)
            Gl.glVertex3f(-cwmain, zpl, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5F, 0.5F, 0.5F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, 0, zcf)
            Gl.glVertex3f(-cwmain, 0, zcf)
            Gl.glVertex3f(-cwmain, zpl, zcf)
            Gl.glVertex3f(-0, zpl, zcf)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, 0, 0)
            Gl.glVertex3f(-cwmain, 0, 0)
            Gl.glVertex3f(-cwmain, zpl, 0)
            Gl.glVertex3f(-0, zpl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, zpl, zcf)
            Gl.glVertex3f(-0, hmain / 2, zcf)
            Gl.glVertex3f(-zb, hmain / 2, zcf)
            Gl.glVertex3f(-zb, zpl, zcf)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, zpl, 0)
            Gl.glVertex3f(-0, hmain / 2, 0)
            Gl.glVertex3f(-zb, hmain / 2, 0)
            Gl.glVertex3f(-zb, zpl, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55F, 0.55F, 0.55F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-zb, zpl, zcf)
            Gl.glVertex3f(-zb, hmain / 2, zcf)
            Gl.glVertex3f(-zb, hmain / 2, 0)
            Gl.glVertex3f(-zb, zpl, 0)
            Gl.glEnd()

            ' Third quadrant, mirrored to both negative x and negative y.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3F, 0.3F, 0.3F)
            Gl.glVertex3f(-0, -zpl, 0)
            Gl.glVertex3f(-0, -zpl, zcf)
            Gl.glVertex3f(-zb, -zpl, zcf)
            Gl.glVertex3f(-zb, -zpl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3F, 0.3F, 0.3F)
            Gl.glVertex3f(-0, -hmain / 2, 0)
            Gl.glVertex3f(-0, -hmain / 2, zcf)
            Gl.glVertex3f(-zb, -hmain / 2, zcf)
            Gl.glVertex3f(-zb, -hmain / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4F, 0.4F, 0.4F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-cwmain, -0, 0)
            Gl.glVertex3f(-cwmain, -0, zcf)
            Gl.glVertex3f(-cwmain, -zpl, zcf)
            Gl.glVertex3f(-cwmain, -zpl, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5F, 0.5F, 0.5F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -0, zcf)
            Gl.glVertex3f(-cwmain, -0, zcf)
            Gl.glVertex3f(-cwmain, -zpl, zcf)
            Gl.glVertex3f(-0, -zpl, zcf)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -0, 0)
            Gl.glVertex3f(-cwmain, -0, 0)
            Gl.glVertex3f(-cwmain, -zpl, 0)
            Gl.glVertex3f(-0, -zpl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -zpl, zcf)
            Gl.glVertex3f(-0, -hmain / 2, zcf)
            Gl.glVertex3f(-zb, -hmain / 2, zcf)
            Gl.glVertex3f(-zb, -zpl, zcf)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-0, -zpl, 0)
            Gl.glVertex3f(-0, -hmain / 2, 0)
            Gl.glVertex3f(-zb, -hmain / 2, 0)
            Gl.glVertex3f(-zb, -zpl, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55F, 0.55F, 0.55F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(-zb, -zpl, zcf)
            Gl.glVertex3f(-zb, -hmain / 2, zcf)
            Gl.glVertex3f(-zb, -hmain / 2, 0)
            Gl.glVertex3f(-zb, -zpl, 0)
            Gl.glEnd()

            ' Fourth quadrant, positive x and negative y, which completes the section.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3F, 0.3F, 0.3F)
            Gl.glVertex3f(0, -zpl, 0)
            Gl.glVertex3f(0, -zpl, zcf)
            Gl.glVertex3f(zb, -zpl, zcf)
            Gl.glVertex3f(zb, -zpl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.3F, 0.3F, 0.3F)
            Gl.glVertex3f(0, -hmain / 2, 0)
            Gl.glVertex3f(0, -hmain / 2, zcf)
            Gl.glVertex3f(zb, -hmain / 2, zcf)
            Gl.glVertex3f(zb, -hmain / 2, 0)
            Gl.glEnd()

            Gl.glColor3f(0.4F, 0.4F, 0.4F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(cwmain, -0, 0)
            Gl.glVertex3f(cwmain, -0, zcf)
            Gl.glVertex3f(cwmain, -zpl, zcf)
            Gl.glVertex3f(cwmain, -zpl, 0)
            Gl.glEnd()

            Gl.glColor3f(0.5F, 0.5F, 0.5F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -0, zcf)
            Gl.glVertex3f(cwmain, -0, zcf)
            Gl.glVertex3f(cwmain, -zpl, zcf)
            Gl.glVertex3f(0, -zpl, zcf)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -0, 0)
            Gl.glVertex3f(cwmain, -0, 0)
            Gl.glVertex3f(cwmain, -zpl, 0)
            Gl.glVertex3f(0, -zpl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -zpl, zcf)
            Gl.glVertex3f(0, -hmain / 2, zcf)
            Gl.glVertex3f(zb, -hmain / 2, zcf)
            Gl.glVertex3f(zb, -zpl, zcf)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(0, -zpl, 0)
            Gl.glVertex3f(0, -hmain / 2, 0)
            Gl.glVertex3f(zb, -hmain / 2, 0)
            Gl.glVertex3f(zb, -zpl, 0)
            Gl.glEnd()

            Gl.glColor3f(0.55F, 0.55F, 0.55F)
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(zb, -zpl, zcf)
            Gl.glVertex3f(zb, -hmain / 2, zcf)
            Gl.glVertex3f(zb, -hmain / 2, 0)
            Gl.glVertex3f(zb, -zpl, 0)
            Gl.glEnd()

            ' Restores the matrix saved before the main beam, so the secondary beam is drawn in
            ' the frame that is current when the list is called.
            Gl.glPopMatrix()

            'Secondary beam, upper half
            If Qv = 0 Then

                ' With Qv = 0, the upper half is drawn full length: both flange halves and the web
                ' run from z = 0 to z = cf, each as a positive-x part and a negative-x part. No
                ' transform is applied inside this push/pop pair.
                Gl.glPushMatrix()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(0, ypl, 0)
                Gl.glVertex3f(0, ypl, cf)
                Gl.glVertex3f(yb, ypl, cf)
                Gl.glVertex3f(yb, ypl, 0)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(0, hsec / 2, 0)
                Gl.glVertex3f(0, hsec / 2, cf)
                Gl.glVertex3f(yb, hsec / 2, cf)
                Gl.glVertex3f(yb, hsec / 2, 0)
                Gl.glEnd()

                Gl.glColor3f(0.45F, 0.45F, 0.45F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(cw, 0, 0)
                Gl.glVertex3f(cw, 0, cf)
                Gl.glVertex3f(cw, ypl, cf)
                Gl.glVertex3f(cw, ypl, 0)
                Gl.glEnd()

                Gl.glColor3f(0.65F, 0.65F, 0.65F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(0, 0, cf)
                Gl.glVertex3f(cw, 0, cf)
                Gl.glVertex3f(cw, ypl, cf)
                Gl.glVertex3f(0, ypl, cf)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(0, ypl, cf)
                Gl.glVertex3f(0, hsec / 2, cf)
                Gl.glVertex3f(yb, hsec / 2, cf)
                Gl.glVertex3f(yb, ypl, cf)
                Gl.glEnd()

                Gl.glColor3f(0.6F, 0.6F, 0.6F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(yb, ypl, cf)
                Gl.glVertex3f(yb, hsec / 2, cf)
                Gl.glVertex3f(yb, hsec / 2, 0)
                Gl.glVertex3f(yb, ypl, 0)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(-0, ypl, 0)
                Gl.glVertex3f(-0, ypl, cf)
                Gl.glVertex3f(-yb, ypl, cf)
                Gl.glVertex3f(-yb, ypl, 0)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(-0, hsec / 2, 0)
                Gl.glVertex3f(-0, hsec / 2, cf)
                Gl.glVertex3f(-yb, hsec / 2, cf)
                Gl.glVertex3f(-yb, hsec / 2, 0)
                Gl.glEnd()

                Gl.glColor3f(0.45F, 0.45F, 0.45F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-cw, 0, 0)
                Gl.glVertex3f(-cw, 0, cf)
                Gl.glVertex3f(-cw, ypl, cf)
                Gl.glVertex3f(-cw, ypl, 0)
                Gl.glEnd()

                Gl.glColor3f(0.65F, 0.65F, 0.65F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-0, 0, cf)
                Gl.glVertex3f(-cw, 0, cf)
                Gl.glVertex3f(-cw, ypl, cf)
                Gl.glVertex3f(-0, ypl, cf)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-0, ypl, cf)
                Gl.glVertex3f(-0, hsec / 2, cf)
                Gl.glVertex3f(-yb, hsec / 2, cf)
                Gl.glVertex3f(-yb, ypl, cf)
                Gl.glEnd()

                Gl.glColor3f(0.6F, 0.6F, 0.6F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-yb, ypl, cf)
                Gl.glVertex3f(-yb, hsec / 2, cf)
                Gl.glVertex3f(-yb, hsec / 2, 0)
                Gl.glVertex3f(-yb, ypl, 0)
                Gl.glEnd()

                Gl.glPopMatrix()

            Else

                Gl.glPushMatrix()

                ' With a non-zero Qv, the flange faces and the flange-height web faces start at z
                ' = zb - twmain/2 + 0.005 instead of 0, so the top flange stops short of z = 0.
                ' Example: bmain = 200 and twmain = 8 give 0.1 - 0.004 + 0.005 = 0.101.
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(0, ypl, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(0, ypl, cf)
                Gl.glVertex3f(yb, ypl, cf)
                Gl.glVertex3f(yb, ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(0, hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(0, hsec / 2, cf)
                Gl.glVertex3f(yb, hsec / 2, cf)
                Gl.glVertex3f(yb, hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glColor3f(0.45F, 0.45F, 0.45F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(cw, 0, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(cw, 0, cf)
                Gl.glVertex3f(cw, ypl, cf)
                Gl.glVertex3f(cw, ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                ' This web face spans the full z range 0..cf but only reaches up to y = hsec/2 -
                ' Qv, so the web extends to z = 0 below the cut. Example: hsec = 0.3 and Qv = 0.04
                ' give a web height of 0.11 over the whole length.
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(cw, 0, 0)
                Gl.glVertex3f(cw, 0, cf)
                Gl.glVertex3f(cw, hsec / 2 - Qv, cf)
                Gl.glVertex3f(cw, hsec / 2 - Qv, 0)
                Gl.glEnd()

                Gl.glColor3f(0.65F, 0.65F, 0.65F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(0, 0, cf)
                Gl.glVertex3f(cw, 0, cf)
                Gl.glVertex3f(cw, ypl, cf)
                Gl.glVertex3f(0, ypl, cf)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(0, ypl, cf)
                Gl.glVertex3f(0, hsec / 2, cf)
                Gl.glVertex3f(yb, hsec / 2, cf)
                Gl.glVertex3f(yb, ypl, cf)
                Gl.glEnd()

                Gl.glColor3f(0.6F, 0.6F, 0.6F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(yb, ypl, cf)
                Gl.glVertex3f(yb, hsec / 2, cf)
                Gl.glVertex3f(yb, hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(yb, ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                ' Negative-x mirror of the cut-back upper half, with the same z start and the same
                ' full-length web height.
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(-0, ypl, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(-0, ypl, cf)
                Gl.glVertex3f(-yb, ypl, cf)
                Gl.glVertex3f(-yb, ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(-0, hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(-0, hsec / 2, cf)
                Gl.glVertex3f(-yb, hsec / 2, cf)
                Gl.glVertex3f(-yb, hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glColor3f(0.45F, 0.45F, 0.45F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-cw, 0, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(-cw, 0, cf)
                Gl.glVertex3f(-cw, ypl, cf)
                Gl.glVertex3f(-cw, ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-cw, 0, 0)
                Gl.glVertex3f(-cw, 0, cf)
                Gl.glVertex3f(-cw, hsec / 2 - Qv, cf)
                Gl.glVertex3f(-cw, hsec / 2 - Qv, 0)
                Gl.glEnd()

                Gl.glColor3f(0.65F, 0.65F, 0.65F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-0, 0, cf)
                Gl.glVertex3f(-cw, 0, cf)
                Gl.glVertex3f(-cw, ypl, cf)
                Gl.glVertex3f(-0, ypl, cf)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-0, ypl, cf)
                Gl.glVertex3f(-0, hsec / 2, cf)
                Gl.glVertex3f(-yb, hsec / 2, cf)
                Gl.glVertex3f(-yb, ypl, cf)
                Gl.glEnd()

                Gl.glColor3f(0.6F, 0.6F, 0.6F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-yb, ypl, cf)
                Gl.glVertex3f(-yb, hsec / 2, cf)
                Gl.glVertex3f(-yb, hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(-yb, ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glPopMatrix()

            End If

            'Secondary beam, lower half
            If Qy = 0 Then

                ' The lower half mirrors the upper half in y. With Qy = 0 it is drawn full length
                ' from z = 0 to z = cf, negative-x part first.
                Gl.glPushMatrix()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(-0, -ypl, 0)
                Gl.glVertex3f(-0, -ypl, cf)
                Gl.glVertex3f(-yb, -ypl, cf)
                Gl.glVertex3f(-yb, -ypl, 0)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(-0, -hsec / 2, 0)
                Gl.glVertex3f(-0, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -hsec / 2, 0)
                Gl.glEnd()

                Gl.glColor3f(0.45F, 0.45F, 0.45F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-cw, -0, 0)
                Gl.glVertex3f(-cw, -0, cf)
                Gl.glVertex3f(-cw, -ypl, cf)
                Gl.glVertex3f(-cw, -ypl, 0)
                Gl.glEnd()

                Gl.glColor3f(0.65F, 0.65F, 0.65F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-0, -0, cf)
                Gl.glVertex3f(-cw, -0, cf)
                Gl.glVertex3f(-cw, -ypl, cf)
                Gl.glVertex3f(-0, -ypl, cf)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-0, -ypl, cf)
                Gl.glVertex3f(-0, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -ypl, cf)
                Gl.glEnd()

                Gl.glColor3f(0.6F, 0.6F, 0.6F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-yb, -ypl, cf)
                Gl.glVertex3f(-yb, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -hsec / 2, 0)
                Gl.glVertex3f(-yb, -ypl, 0)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(0, -ypl, 0)
                Gl.glVertex3f(0, -ypl, cf)
                Gl.glVertex3f(yb, -ypl, cf)
                Gl.glVertex3f(yb, -ypl, 0)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(0, -hsec / 2, 0)
                Gl.glVertex3f(0, -hsec / 2, cf)
                Gl.glVertex3f(yb, -hsec / 2, cf)
                Gl.glVertex3f(yb, -hsec / 2, 0)
                Gl.glEnd()

                Gl.glColor3f(0.45F, 0.45F, 0.45F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(cw, -0, 0)
                Gl.glVertex3f(cw, -0, cf)
                Gl.glVertex3f(cw, -ypl, cf)
                Gl.glVertex3f(cw, -ypl, 0)
                Gl.glEnd()

                Gl.glColor3f(0.65F, 0.65F, 0.65F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(0, -0, cf)
                Gl.glVertex3f(cw, -0, cf)
                Gl.glVertex3f(cw, -ypl, cf)
                Gl.glVertex3f(0, -ypl, cf)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(0, -ypl, cf)
                Gl.glVertex3f(0, -hsec / 2, cf)
                Gl.glVertex3f(yb, -hsec / 2, cf)
                Gl.glVertex3f(yb, -ypl, cf)
                Gl.glEnd()

                Gl.glColor3f(0.6F, 0.6F, 0.6F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(yb, -ypl, cf)
                Gl.glVertex3f(yb, -hsec / 2, cf)
                Gl.glVertex3f(yb, -hsec / 2, 0)
                Gl.glVertex3f(yb, -ypl, 0)
                Gl.glEnd()

                Gl.glPopMatrix()

            Else

                Gl.glPushMatrix()

                ' With a non-zero Qy, the lower flange faces start at the same cut-back z as the
                ' upper half, zb - twmain/2 + 0.005.
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(0, -ypl, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(0, -ypl, cf)
                Gl.glVertex3f(yb, -ypl, cf)
                Gl.glVertex3f(yb, -ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(0, -hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(0, -hsec / 2, cf)
                Gl.glVertex3f(yb, -hsec / 2, cf)
                Gl.glVertex3f(yb, -hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glColor3f(0.45F, 0.45F, 0.45F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(cw, 0, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(cw, 0, cf)
                Gl.glVertex3f(cw, -ypl, cf)
                Gl.glVertex3f(cw, -ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                ' This full-length web face reaches down only to y = -(hsec/2 - Qy). Example: hsec
                ' = 0.3 and connection.r = 30 give Qy = 0.03 and a lower limit of -0.12.
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(cw, 0, 0)
                Gl.glVertex3f(cw, 0, cf)
                Gl.glVertex3f(cw, -(hsec / 2 - Qy), cf)
                Gl.glVertex3f(cw, -(hsec / 2 - Qy), 0)
                Gl.glEnd()

                Gl.glColor3f(0.65F, 0.65F, 0.65F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(0, 0, cf)
                Gl.glVertex3f(cw, 0, cf)
                Gl.glVertex3f(cw, -ypl, cf)
                Gl.glVertex3f(0, -ypl, cf)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(0, -ypl, cf)
                Gl.glVertex3f(0, -hsec / 2, cf)
                Gl.glVertex3f(yb, -hsec / 2, cf)
                Gl.glVertex3f(yb, -ypl, cf)
                Gl.glEnd()

                Gl.glColor3f(0.6F, 0.6F, 0.6F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(yb, -ypl, cf)
                Gl.glVertex3f(yb, -hsec / 2, cf)
                Gl.glVertex3f(yb, -hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(yb, -ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(-0, -ypl, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(-0, -ypl, cf)
                Gl.glVertex3f(-yb, -ypl, cf)
                Gl.glVertex3f(-yb, -ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glColor3f(0.35F, 0.35F, 0.35F)
                Gl.glVertex3f(-0, -hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(-0, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glColor3f(0.45F, 0.45F, 0.45F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-cw, 0, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(-cw, 0, cf)
                Gl.glVertex3f(-cw, -ypl, cf)
                Gl.glVertex3f(-cw, -ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-cw, 0, 0)
                Gl.glVertex3f(-cw, 0, cf)
                Gl.glVertex3f(-cw, -(hsec / 2 - Qy), cf)
                Gl.glVertex3f(-cw, -(hsec / 2 - Qy), 0)
                Gl.glEnd()

                Gl.glColor3f(0.65F, 0.65F, 0.65F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-0, 0, cf)
                Gl.glVertex3f(-cw, 0, cf)
                Gl.glVertex3f(-cw, -ypl, cf)
                Gl.glVertex3f(-0, -ypl, cf)
                Gl.glEnd()

                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-0, -ypl, cf)
                Gl.glVertex3f(-0, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -ypl, cf)
                Gl.glEnd()

                Gl.glColor3f(0.6F, 0.6F, 0.6F)
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(-yb, -ypl, cf)
                Gl.glVertex3f(-yb, -hsec / 2, cf)
                Gl.glVertex3f(-yb, -hsec / 2, zb - twmain / 2 + 0.005)
                Gl.glVertex3f(-yb, -ypl, zb - twmain / 2 + 0.005)
                Gl.glEnd()

                Gl.glPopMatrix()

            End If

            'Legflanges
            Gl.glPushMatrix()

            ' Places the first plate set against the +x face of the secondary web, centred in y at
            ' hsec/2 - Lflcs/2 - Qu. The plate therefore spans y from hsec/2 - Lflcs - Qu up to
            ' hsec/2 - Qu. Example: hsec = 0.3, Lflcs = 0.2 and Qu = 0.04 give y from -0.09 to
            ' 0.11.
            Gl.glTranslatef(cw, hsec / 2 - Lflcs / 2 - Qu, bflcs)
            ' A 90-degree rotation about y maps local (x, y, z) to (z, y, -x). Local z, the
            ' thickness 0..tflcs, becomes parent x measured outward from cw. Local x, the width
            ' 0..bflcs, becomes parent z = bflcs - x, which is why the translation adds bflcs: the
            ' plate then spans parent z from bflcs down to 0.
            Gl.glRotatef(90.0F, 0.0F, 1.0F, 0.0F)

            ' Each plate is a box of width bflcs, thickness tflcs and half-length xl, drawn as an
            ' upper half (y = 0..xl) and then a lower half (y = 0..-xl). Side faces use colour (0,
            ' 0.3, 0.6) and the two broad faces (0, 0.3, 0.4).
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, xl, 0)
            Gl.glVertex3f(0, xl, tflcs)
            Gl.glVertex3f(bflcs, xl, tflcs)
            Gl.glVertex3f(bflcs, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(0, xl, tflcs)
            Gl.glVertex3f(0, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, xl, tflcs)
            Gl.glVertex3f(bflcs, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glVertex3f(bflcs, xl, 0)
            Gl.glVertex3f(0, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, xl, tflcs)
            Gl.glVertex3f(0, xl, tflcs)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glVertex3f(0, -xl, tflcs)
            Gl.glVertex3f(bflcs, -xl, tflcs)
            Gl.glVertex3f(bflcs, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(0, -xl, tflcs)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, -xl, tflcs)
            Gl.glVertex3f(bflcs, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glVertex3f(bflcs, -xl, 0)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, -xl, tflcs)
            Gl.glVertex3f(0, -xl, tflcs)
            Gl.glEnd()

            ' The nested push lets the second plate reuse the rotated frame and then undo only its
            ' own shift, so the bolt code below still works in the first plate's frame.
            Gl.glPushMatrix()

            ' In the rotated frame local z is parent x, so shifting by -(twsec + tflcs) puts the
            ' thickness at parent x from cw - twsec - tflcs to cw - twsec. Because twsec = 2cw,
            ' that is -cw - tflcs to -cw, against the opposite web face.
            Gl.glTranslatef(0, 0, -(twsec + tflcs))

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, xl, 0)
            Gl.glVertex3f(0, xl, tflcs)
            Gl.glVertex3f(bflcs, xl, tflcs)
            Gl.glVertex3f(bflcs, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(0, xl, tflcs)
            Gl.glVertex3f(0, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, xl, tflcs)
            Gl.glVertex3f(bflcs, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glVertex3f(bflcs, xl, 0)
            Gl.glVertex3f(0, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, xl, tflcs)
            Gl.glVertex3f(0, xl, tflcs)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glVertex3f(0, -xl, tflcs)
            Gl.glVertex3f(bflcs, -xl, tflcs)
            Gl.glVertex3f(bflcs, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(0, -xl, tflcs)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, -xl, tflcs)
            Gl.glVertex3f(bflcs, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(bflcs, 0, 0)
            Gl.glVertex3f(bflcs, -xl, 0)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, tflcs)
            Gl.glVertex3f(bflcs, 0, tflcs)
            Gl.glVertex3f(bflcs, -xl, tflcs)
            Gl.glVertex3f(0, -xl, tflcs)
            Gl.glEnd()

            ' Back in the first plate's frame: local x runs across the plate width, local y along
            ' its length and local z through its thickness. All secondary-side bolt positions
            ' below are given in this frame.
            Gl.glPopMatrix()

            'bolts
            Dim rnut As Single = dn / 2
            ' rnut and rbolt convert the nut and bolt diameters into the radii that gluCylinder
            ' and gluDisk expect.
            Dim rbolt As Single = r / 2

            ' spacelcs starts at the Single default of 0 and keeps it unless i exceeds 1. With a
            ' single row the step adds nothing, and that row sits at xl - e2sec.
            Dim spacelcs As Single
            Dim rowsec As Single

            If i > 1 Then
                ' The rows fill the plate length minus the two end distances, so the last row
                ' lands at -xl + e2tonossec. VB's / divides in floating point even with the
                ' integer i - 1. Example: Lflcs = 0.3, e2sec = e2tonossec = 0.05 and i = 3 give
                ' spacelcs = 0.1 and rows at y = 0.1, 0.0 and -0.1.
                spacelcs = (Lflcs - e2sec - e2tonossec) / (i - 1)
            End If

            rowsec = 0
            Dim il As Integer
            Dim jl As Integer
            ' Runs one pass per row. With i of 0 or less the body never runs and no secondary-side
            ' bolts are drawn. rowsec holds the running distance below the first row.
            For il = 1 To i

                Gl.glPushMatrix()
                ' First fixed column, e1tonossec in from the local x = 0 edge, on the outer face
                ' of the first plate at z = tflcs.
                Gl.glTranslatef(e1tonossec, xl - e2sec - rowsec, tflcs)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                ' Each bolt assembly is built along local +z from the plate face in this
                ' order: washer (radius rwasher, height tw), shank (radius rbolt, length gap),
                ' washer cap, hexagonal nut of height tn (6 slices), nut cap, and finally the
                ' shank end at gap. gluCylinder draws only the side wall, which is why
                ' separate gluDisk caps are needed.
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                ' After the earlier steps the running offset is tw + tn; adding gap - tw - tn
                ' brings it to gap. Example: tw = 0.004 and tn = 0.01 give a last step of 0.026.
                ' If tw + tn exceeded gap, this step would be negative and would move the end disk
                ' back toward the plate.
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' Second fixed column, e1sec in from the far edge at local x = bflcs. This
                ' position and the e1tonossec one are drawn on every row regardless of j.
                Gl.glTranslatef(bflcs - e1sec, xl - e2sec - rowsec, tflcs)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' The same first column on the second plate, whose outer face is at local z =
                ' -(twsec + tflcs), the shift used to draw that plate.
                Gl.glTranslatef(e1tonossec, xl - e2sec - rowsec, -(twsec + tflcs))
                ' Turning 180 degrees about y reverses local z and x. The same assembly sequence
                ' then builds outward from the second plate instead of into it. The x reversal
                ' leaves each round or six-sided piece unchanged, because every piece is centred
                ' on the axis.
                Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' Second column on the second plate, flipped in the same way.
                Gl.glTranslatef(bflcs - e1sec, xl - e2sec - rowsec, -(twsec + tflcs))
                Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                ' spacesec is recomputed on every row but depends only on the plate width and the
                ' edge distances. With j of 1 or less it stays 0, and the inner loop below draws
                ' nothing.
                Dim spacesec As Single = 0
                If j > 1 Then
                    ' Spreads j - 1 steps across the span between the two edge distances. Example:
                    ' bflcs = 0.1, e1tonossec = e1sec = 0.03 and j = 3 give spacesec = 0.02, so
                    ' the loop places bolts at x = 0.05 and 0.07.
                    spacesec = (bflcs - e1tonossec - e1sec) / (j - 1)
                End If

                Dim colsec As Single = 0
                ' colsec is incremented before drawing, so positions start one step past the first
                ' fixed column. Each pass draws on both plates, the second one flipped as above.
                For jl = 1 To j - 1
                    colsec = colsec + spacesec

                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1tonossec + colsec, xl - e2sec - rowsec, tflcs)
                    Gl.glColor3f(0.5F, 0.5F, 0.5F)
                    Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                    Gl.glColor3f(0.6F, 0.6F, 0.7F)
                    Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                    Gl.glTranslatef(0.0F, 0.0F, tw)
                    Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                    Gl.glColor3f(0.7F, 0.7F, 0.7F)
                    Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, tn)
                    Gl.glColor3f(0.8F, 0.8F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                    Gl.glColor3f(0.7F, 0.7F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1tonossec + colsec, xl - e2sec - rowsec, -(twsec + tflcs))
                    Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                    Gl.glColor3f(0.5F, 0.5F, 0.5F)
                    Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                    Gl.glColor3f(0.6F, 0.6F, 0.7F)
                    Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                    Gl.glTranslatef(0.0F, 0.0F, tw)
                    Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                    Gl.glColor3f(0.7F, 0.7F, 0.7F)
                    Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, tn)
                    Gl.glColor3f(0.8F, 0.8F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                    Gl.glColor3f(0.7F, 0.7F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                    Gl.glPopMatrix()
                Next jl

                ' Steps to the next row. The row moves downward because rowsec is subtracted from
                ' xl - e2sec.
                rowsec = rowsec + spacelcs
            Next il

            ' Pops the matrix pushed for the first plate set, which returns to the list's base
            ' frame for the second set.
            Gl.glPopMatrix()

            'Legwebs
            Gl.glPushMatrix()

            ' The second plate set uses the same y centre as the first but has no rotation. It
            ' spans x = 0..dblcs out from the web face cw, z = 0..tblcs and y = -xl..xl, so its
            ' length also comes from Lflcs through xl.
            Gl.glTranslatef(cw, hsec / 2 - Lflcs / 2 - Qu, 0)

            ' These faces repeat the first set's box layout, with dblcs as the width and tblcs as
            ' the thickness.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, xl, 0)
            Gl.glVertex3f(0, xl, tblcs)
            Gl.glVertex3f(dblcs, xl, tblcs)
            Gl.glVertex3f(dblcs, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(0, xl, tblcs)
            Gl.glVertex3f(0, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, xl, tblcs)
            Gl.glVertex3f(dblcs, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glVertex3f(dblcs, xl, 0)
            Gl.glVertex3f(0, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, xl, tblcs)
            Gl.glVertex3f(0, xl, tblcs)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glVertex3f(0, -xl, tblcs)
            Gl.glVertex3f(dblcs, -xl, tblcs)
            Gl.glVertex3f(dblcs, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(0, -xl, tblcs)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, -xl, tblcs)
            Gl.glVertex3f(dblcs, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glVertex3f(dblcs, -xl, 0)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, -xl, tblcs)
            Gl.glVertex3f(0, -xl, tblcs)
            Gl.glEnd()

            ' The nested push again confines the mirror shift to the second plate.
            Gl.glPushMatrix()

            ' Moves the copy to local x = -(dblcs + twsec). Since parent x = cw + local x, the
            ' copy spans parent x from -cw - dblcs to -cw, the mirror of the first plate across
            ' the web's centre plane.
            Gl.glTranslatef(-(dblcs + twsec), 0, 0)

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, xl, 0)
            Gl.glVertex3f(0, xl, tblcs)
            Gl.glVertex3f(dblcs, xl, tblcs)
            Gl.glVertex3f(dblcs, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(0, xl, tblcs)
            Gl.glVertex3f(0, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, xl, tblcs)
            Gl.glVertex3f(dblcs, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glVertex3f(dblcs, xl, 0)
            Gl.glVertex3f(0, xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, xl, tblcs)
            Gl.glVertex3f(0, xl, tblcs)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glVertex3f(0, -xl, tblcs)
            Gl.glVertex3f(dblcs, -xl, tblcs)
            Gl.glVertex3f(dblcs, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(0, -xl, tblcs)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, -xl, tblcs)
            Gl.glVertex3f(dblcs, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(dblcs, 0, 0)
            Gl.glVertex3f(dblcs, -xl, 0)
            Gl.glVertex3f(0, -xl, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0.0F, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, tblcs)
            Gl.glVertex3f(dblcs, 0, tblcs)
            Gl.glVertex3f(dblcs, -xl, tblcs)
            Gl.glVertex3f(0, -xl, tblcs)
            Gl.glEnd()

            ' Undoes only the mirror shift; the main-side bolts below use the first plate's frame
            ' of this set.
            Gl.glPopMatrix()

            'bolts on the main beam
            Dim spacelcsmain As Single
            Dim spacebm As Single

            ' spacelcsmain follows the same rule as spacelcs: it spreads row - 1 steps over Lflcs
            ' minus e2main and e2tonosmain, and stays 0 for a single row.
            If row > 1 Then
                spacelcsmain = (Lflcs - e2main - e2tonosmain) / (row - 1)
            End If

            ' spacebm is the running row offset for the main-side bolts, the counterpart of
            ' rowsec.
            spacebm = 0

            ' Reuses il as the loop variable. Each pass draws eight fixed assemblies: two x
            ' positions per plate on both plates, each on the front face at z = tblcs and the back
            ' at z = -twmain. The inner columns follow.
            For il = 1 To row

                Gl.glPushMatrix()
                ' Front-face bolt, e1tonosmain in from the plate edge that touches the web.
                Gl.glTranslatef(e1tonosmain, xl - e2main - spacebm, tblcs)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' The back-side bolt sits at z = -twmain, which is twmain behind the plate's rear
                ' face at z = 0. It is flipped so the assembly builds toward -z.
                Gl.glTranslatef(e1tonosmain, xl - e2main - spacebm, -twmain)
                Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' Outer fixed column, e1main in from the plate edge at x = dblcs.
                Gl.glTranslatef(dblcs - e1main, xl - e2main - spacebm, tblcs)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                Gl.glTranslatef(dblcs - e1main, xl - e2main - spacebm, -twmain)
                Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' Mirror of the dblcs - e1main column across the web centre. Because parent x = cw
                ' + local x, reflecting cw + a gives the local position -(twsec + a).
                Gl.glTranslatef(-(dblcs + twsec - e1main), xl - e2main - spacebm, tblcs)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                Gl.glTranslatef(-(dblcs + twsec - e1main), xl - e2main - spacebm, -twmain)
                Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' Mirror of the e1tonosmain column by the same rule, at local -(twsec +
                ' e1tonosmain).
                Gl.glTranslatef(-(twsec + e1tonosmain), xl - e2main - spacebm, tblcs)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                Gl.glTranslatef(-(twsec + e1tonosmain), xl - e2main - spacebm, -twmain)
                Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, tw)
                Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                Gl.glPopMatrix()

                ' spacemain spreads column - 1 steps between e1tonosmain and e1main. Example:
                ' dblcs = 0.12, e1main = e1tonosmain = 0.03 and column = 4 give 0.02, so the inner
                ' bolts sit at 0.05, 0.07 and 0.09.
                Dim spacemain As Single = 0
                If column > 1 Then
                    spacemain = (dblcs - e1main - e1tonosmain) / (column - 1)
                End If

                Dim colmain As Single = 0
                ' Each inner column is drawn four times: front and back on both plates. The
                ' mirrored x is -(twsec + e1tonosmain + colmain).
                For jl = 1 To column - 1
                    colmain = colmain + spacemain

                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1tonosmain + colmain, xl - e2main - spacebm, tblcs)
                    Gl.glColor3f(0.5F, 0.5F, 0.5F)
                    Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                    Gl.glColor3f(0.6F, 0.6F, 0.7F)
                    Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                    Gl.glTranslatef(0.0F, 0.0F, tw)
                    Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                    Gl.glColor3f(0.7F, 0.7F, 0.7F)
                    Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, tn)
                    Gl.glColor3f(0.8F, 0.8F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                    Gl.glColor3f(0.7F, 0.7F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(e1tonosmain + colmain, xl - e2main - spacebm, -twmain)
                    Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                    Gl.glColor3f(0.5F, 0.5F, 0.5F)
                    Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                    Gl.glColor3f(0.6F, 0.6F, 0.7F)
                    Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                    Gl.glTranslatef(0.0F, 0.0F, tw)
                    Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                    Gl.glColor3f(0.7F, 0.7F, 0.7F)
                    Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, tn)
                    Gl.glColor3f(0.8F, 0.8F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                    Gl.glColor3f(0.7F, 0.7F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(-(twsec + e1tonosmain + colmain), xl - e2main - spacebm, tblcs)
                    Gl.glColor3f(0.5F, 0.5F, 0.5F)
                    Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                    Gl.glColor3f(0.6F, 0.6F, 0.7F)
                    Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                    Gl.glTranslatef(0.0F, 0.0F, tw)
                    Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                    Gl.glColor3f(0.7F, 0.7F, 0.7F)
                    Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, tn)
                    Gl.glColor3f(0.8F, 0.8F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                    Gl.glColor3f(0.7F, 0.7F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    Gl.glTranslatef(-(twsec + e1tonosmain + colmain), xl - e2main - spacebm, -twmain)
                    Gl.glRotatef(180.0F, 0.0F, 1.0F, 0.0F)
                    Gl.glColor3f(0.5F, 0.5F, 0.5F)
                    Glu.gluCylinder(quadratic, rwasher, rwasher, tw, 32, 32)
                    Gl.glColor3f(0.6F, 0.6F, 0.7F)
                    Glu.gluCylinder(quadratic, rbolt, rbolt, gap, 32, 32)
                    Gl.glTranslatef(0.0F, 0.0F, tw)
                    Glu.gluDisk(quadratic, rbolt, rwasher, 32, 32)
                    Gl.glColor3f(0.7F, 0.7F, 0.7F)
                    Glu.gluCylinder(quadratic, rnut, rnut, tn, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, tn)
                    Gl.glColor3f(0.8F, 0.8F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rnut, 6, 6)
                    Gl.glTranslatef(0.0F, 0.0F, gap - tw - tn)
                    Gl.glColor3f(0.7F, 0.7F, 0.8F)
                    Glu.gluDisk(quadratic, 0, rbolt, 32, 32)
                    Gl.glPopMatrix()
                Next jl

                ' Steps to the next main-side row, moving down by spacelcsmain.
                spacebm = spacebm + spacelcsmain
            Next il

            ' Pops the second plate set's matrix, so the load arrow starts from the list's base
            ' frame.
            Gl.glPopMatrix()

            ' The arrow is recorded only if loads is true while the list compiles. Changing loads
            ' later has no visible effect until CreateKnot3 runs again.
            If loads Then

                Gl.glPushMatrix()

                ' Moves 0.1 past z = cf, the end of the secondary stub.
                Gl.glTranslatef(0.0F, 0.0F, cf + 0.1)

                Gl.glPushMatrix()
                Gl.glTranslatef(0.0F, 0.25F, 0.0F)
                ' A 90-degree rotation about x sends local +z to parent -y. After the 0.25 lift,
                ' the 0.5-long shaft therefore runs from y = 0.25 down to y = -0.25, and the head
                ' continues to y = -0.30.
                Gl.glRotatef(90.0F, 1.0F, 0.0F, 0.0F)
                Gl.glColor3f(0.0F, 1.0F, 0.0F)
                ' gluCylinder extends along local z from the current origin; here it draws a shaft
                ' of radius 0.01.
                Glu.gluCylinder(quadratic, 0.01, 0.01, 0.5, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, 0.5F)
                ' A cone with base radius 0.03 and top radius 0 forms the arrow head, starting
                ' where the shaft ends.
                Glu.gluCylinder(quadratic, 0.03, 0, 0.05, 32, 32)
                Gl.glPopMatrix()

                Gl.glPopMatrix()

            End If

            ' During compilation, gluCylinder and gluDisk have already emitted their GL calls into
            ' the list, so freeing the quadric here does not affect the recorded geometry.
            Glu.gluDeleteQuadric(quadratic)

        End With

        ' Closes the list opened at the top. It runs after every part, so all the geometry above
        ' belongs to KnotDisplayList.
        Gl.glEndList()

    End Sub

#End Region

End Module
