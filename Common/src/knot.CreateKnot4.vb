' Builds one OpenGL display list that draws a beam-to-column connection with double cleats: an
' I-section column, an I-section beam, a pair of cleats on the beam web, a pair of cleat legs
' lying against the column, their bolts, and an optional load arrow. Every size is read from the
' Data of the module-level connection, divided by 1000, and baked into the list named by
' KnotDisplayList, so the picture changes only when the sub runs again. Each part is drawn inside
' its own glPushMatrix/glPopMatrix pair, so the transforms for one part do not carry into the
' next. The beam cleats and their bolts share one frame, and the column legs and their bolts share
' another. The module-level flag loads decides whether the arrow is added, and one GLU quadric
' serves every round part for the length of the compile.
Imports Tao.OpenGl

Partial Module knot
    ''' <summary>
    ''' Records geometry rather than drawing it. Every coordinate is worked out from the connection
    ''' data at compile time, so later edits to that data do not appear until this sub runs again.
    ''' Every Gl and Glu call here needs a current OpenGL context.
    ''' </summary>
    Public Sub CreateKnot4(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)
        ' GL_COMPILE stores the commands that follow in the list instead of executing them. Every
        ' Gl and Glu call up to the closing glEndList becomes part of the list, so nothing shows
        ' until the list is called.
        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

        ' k steps through the bolts inside one row and k1 steps through the rows; the beam bolt
        ' group and then the column bolt group both reuse these counters.
        Dim k, k1 As Integer
        Dim tBoltsOnBeam, nBoltsOnBeam, tBoltsOnColumn, nBoltsOnColumn As Integer
        Dim b1col, h1col, e2nos, e2nostar As Single
        Dim BoltDistX, x1, e2pnos, BoltDistY As Single
        Dim b_beam, b_col As Single
        Dim h_c, h_w, b1, b2, h1cop As Single
        Dim beam_flange, col_flange, h_beamtotal, h_coltotal As Single
        Dim g3, p2, tw, col_web As Single
        Dim dw, dv, dn, r1, r2, boltLength As Single
        ' TwoSides decides how the column is turned, and boltedOnBeam decides whether the beam
        ' bolts are drawn.
        Dim TwoSides, boltedOnBeam As Boolean
        ' A single quadric produces every cylinder, disk and cone in the list.
        Dim quad1 As Glu.GLUquadric
        ' These locals are declared As Object, so the arithmetic that fills them is late bound and
        ' each result is held boxed. Every place that passes one of them to a Gl or Glu call wraps
        ' it in CSng or CDbl to get a typed number back.
        Dim cleatHalfL, h1beam, h1column, tw2, v1, v2, b2col As Object
        Dim headRadius, shankRadius, nutRadius As Object
        ' Pitches and running offsets for the two bolt grids. A row pitch is assigned only when
        ' there is more than one row, and a column pitch is zero when a row holds a single bolt.
        Dim rowPitchBeam, rowOffsetBeam, colPitchBeam, colOffsetBeam As Object
        Dim rowPitchCol, rowOffsetCol, colPitchCol, colOffsetCol As Object
        Dim bcd As EvlaVo.BeamColumnDoubleCleatData

        ' CType throws InvalidCastException when connection is not a
        ' BeamColumnDoubleCleatConnection.
        bcd = CType(connection, EvlaVo.BeamColumnDoubleCleatConnection).Data
        ' Rows is the number of bolt rows stacked along the cleat length in y, and Columns is the
        ' number of bolts across one row, given separately for the beam group and the column
        ' group.
        tBoltsOnBeam = bcd.BoltsOnBeam.Rows
        nBoltsOnBeam = bcd.BoltsOnBeam.Columns
        tBoltsOnColumn = bcd.BoltsOnColumn.Rows
        nBoltsOnColumn = bcd.BoltsOnColumn.Columns
        ' Every dimension taken from the data is divided by 1000 before use, so a value of 200
        ' becomes 0.2 scene units. g3, p2 and boltLength below are already in scene units.
        h_c = CSng(bcd.LegChannel.t / 1000)
        ' b1 is how far each beam cleat runs along the beam, b2 is how far each column leg reaches
        ' across the column, and h1cop is the full length of both in y.
        b1 = CSng(bcd.LegChannel.b / 1000)
        h1cop = CSng(bcd.LegChannel.L / 1000)
        ' h_w reads the same thickness t as h_c. h_c is the thickness of the cleats on the beam
        ' web and h_w the thickness of the legs on the column, so the two always match.
        h_w = CSng(bcd.LegChannel.t / 1000)
        b2 = CSng(bcd.LegChannel.d / 1000)
        beam_flange = CSng(bcd.Beam.tf / 1000)
        col_flange = CSng(bcd.Column.tf / 1000)
        h_beamtotal = CSng(bcd.Beam.h / 1000)
        h_coltotal = CSng(bcd.Column.h / 1000)
        ' Fixed lengths in scene units: g3 is how far the beam runs out from the column face along
        ' z, and p2 is the length of the column piece, which is centred on y = 0.
        g3 = 0.6
        p2 = 0.8
        tw = CSng(bcd.Beam.tw / 1000)
        col_web = CSng(bcd.Column.tw / 1000)
        b_beam = CSng(bcd.Beam.b / 1000)
        b_col = CSng(bcd.Column.b / 1000)
        ' Edge distances for the beam bolt grid. BoltDistX places the first bolt of a row from the
        ' far end of the cleat, and x1 places the last bolt from the end nearest the column.
        ' e2pnos sets the top row from the upper cleat end, and BoltDistY the bottom row from the
        ' lower end.
        BoltDistX = CSng(bcd.BoltsOnBeam.e1tonos / 1000)
        x1 = CSng(bcd.BoltsOnBeam.e1 / 1000)
        e2pnos = CSng(bcd.BoltsOnBeam.e2 / 1000)
        BoltDistY = CSng(bcd.BoltsOnBeam.e2tonos / 1000)
        ' Column bolt edge distances, measured in a leg's own x. h1col places the bolt nearest the
        ' beam web, b1col the bolt nearest the leg's outer edge, e2nos the top row and e2nostar
        ' the bottom row.
        b1col = CSng(bcd.BoltsOnColumn.e1 / 1000)
        h1col = CSng(bcd.BoltsOnColumn.e1tonos / 1000)
        e2nos = CSng(bcd.BoltsOnColumn.e2 / 1000)
        e2nostar = CSng(bcd.BoltsOnColumn.e2tonos / 1000)
        ' dw is the head diameter and dv, read from Bolts.tw, is the height of the head prism. dn
        ' drives the shank and nut radii, and tn below gives the nut height.
        dw = CSng(bcd.Bolts.dw / 1000)
        dv = CSng(bcd.Bolts.tw / 1000)
        dn = CSng(bcd.Bolts.dn / 1000)
        ' Total bolt length in scene units. The end cap of each shank is placed at exactly this
        ' distance from the bolt's base.
        boltLength = 0.04
        ' r1 reads the same dn as dn, so shankRadius and nutRadius end up equal.
        r1 = CSng(bcd.Bolts.dn / 1000)
        r2 = CSng(bcd.Bolts.tn / 1000)
        ' CBool turns the two connection properties into the switches used to orient the column
        ' and to gate the beam bolts.
        TwoSides = CBool(connection.ConnectionOnFlange)
        boltedOnBeam = CBool(connection.BoltedConnectionOnBeam)
        ' GLU_SMOOTH has the quadric generate a normal for each vertex, so cylinders and disks
        ' shade smoothly when lighting is on.
        quad1 = Glu.gluNewQuadric()
        Glu.gluQuadricNormals(quad1, Glu.GLU_SMOOTH)
        ' The drawing is mirrored about the origin, so each element is described by a half size:
        ' half the cleat length, half a web thickness or half a flange width.
        cleatHalfL = h1cop / 2
        ' Distance from the centre line to the inner face of a flange. For a beam 0.3 deep with
        ' 0.012 flanges, h1beam is 0.15 − 0.012 = 0.138, so each flange spans y from 0.138 to
        ' 0.15.
        h1beam = h_beamtotal / 2 - beam_flange
        h1column = h_coltotal / 2 - col_flange
        ' tw2 is half the beam web thickness; the cleats, legs and every bolt position below are
        ' measured from it.
        tw2 = tw / 2
        ' v1 is half the column web thickness and b2col half the column flange width.
        v1 = col_web / 2
        v2 = b_beam / 2
        b2col = b_col / 2
        headRadius = dw / 2

        ' Isolates the column transforms. The matching glPopMatrix after the bottom flange
        ' restores the frame, so the beam is drawn at the untouched origin.
        Gl.glPushMatrix()

        ' With TwoSides the column is turned 90 degrees about y and shifted by half its web
        ' thickness. Together with the translation below, this puts the outer face of the web,
        ' rather than a flange face, on the plane z = 0 where the beam and cleats sit.
        If TwoSides Then
            Gl.glRotatef(90, 0.0, 1.0, 0.0)
            Gl.glTranslatef(CSng(v1), 0, h_coltotal / 2)
        End If

        ' Stands the column upright. Rotating 90 degrees about x sends local z (0 to p2) to −y,
        ' and the shift of p2/2 centres it, so with p2 = 0.8 the column spans y from 0.4 to −0.4.
        ' Local y becomes world z shifted by −h_coltotal/2, which puts the front flange's outer
        ' face on z = 0 with the rest of the column behind it.
        Gl.glTranslatef(0, p2 / 2, -h_coltotal / 2)
        Gl.glRotatef(90, 1, 0, 0)

        'MAIN COLUMN
        Gl.glBegin(Gl.GL_POLYGON)
        ' Upper flange, positive-x half: its inner face at h1column and its outer face at
        ' h_coltotal/2, both running the full length from 0 to p2.
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0.0, CSng(h1column), 0.0)
        Gl.glVertex3f(0.0, CSng(h1column), p2)
        Gl.glVertex3f(CSng(b2col), CSng(h1column), p2)
        Gl.glVertex3f(CSng(b2col), CSng(h1column), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0.0, h_coltotal / 2, 0.0)
        Gl.glVertex3f(0.0, h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), h_coltotal / 2, 0.0)
        Gl.glEnd()

        ' Positive-x half of the web between y = 0 and h1column: its side face at x = v1, then its
        ' end caps at z = p2 and z = 0. The two halves meet at x = 0, so no face is drawn there.
        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(v1), 0.0, 0.0)
        Gl.glVertex3f(CSng(v1), 0.0, p2)
        Gl.glVertex3f(CSng(v1), CSng(h1column), p2)
        Gl.glVertex3f(CSng(v1), CSng(h1column), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, 0.0, p2)
        Gl.glVertex3f(CSng(v1), 0.0, p2)
        Gl.glVertex3f(CSng(v1), CSng(h1column), p2)
        Gl.glVertex3f(0.0, CSng(h1column), p2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(CSng(v1), 0.0, 0.0)
        Gl.glVertex3f(CSng(v1), CSng(h1column), 0.0)
        Gl.glVertex3f(0.0, CSng(h1column), 0.0)
        Gl.glEnd()

        ' Flange end caps at z = p2 and z = 0, then the flange tip at x = b2col. The grey level
        ' differs by face direction, so neighbouring faces can be told apart.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, CSng(h1column), p2)
        Gl.glVertex3f(0.0, h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), CSng(h1column), p2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, CSng(h1column), 0.0)
        Gl.glVertex3f(0.0, h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(b2col), h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(b2col), CSng(h1column), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(b2col), CSng(h1column), p2)
        Gl.glVertex3f(CSng(b2col), h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(b2col), CSng(h1column), 0.0)
        Gl.glEnd()

        ' The same eight faces again with x negated build the other half of the upper flange and
        ' web.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0.0, CSng(h1column), 0.0)
        Gl.glVertex3f(-0.0, CSng(h1column), p2)
        Gl.glVertex3f(CSng(-b2col), CSng(h1column), p2)
        Gl.glVertex3f(CSng(-b2col), CSng(h1column), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0.0, h_coltotal / 2, 0.0)
        Gl.glVertex3f(-0.0, h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), h_coltotal / 2, 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(-v1), 0.0, 0.0)
        Gl.glVertex3f(CSng(-v1), 0.0, p2)
        Gl.glVertex3f(CSng(-v1), CSng(h1column), p2)
        Gl.glVertex3f(CSng(-v1), CSng(h1column), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, 0.0, p2)
        Gl.glVertex3f(CSng(-v1), 0.0, p2)
        Gl.glVertex3f(CSng(-v1), CSng(h1column), p2)
        Gl.glVertex3f(-0.0, CSng(h1column), p2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, 0.0, 0.0)
        Gl.glVertex3f(CSng(-v1), 0.0, 0.0)
        Gl.glVertex3f(CSng(-v1), CSng(h1column), 0.0)
        Gl.glVertex3f(-0.0, CSng(h1column), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, CSng(h1column), p2)
        Gl.glVertex3f(-0.0, h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), CSng(h1column), p2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, CSng(h1column), 0.0)
        Gl.glVertex3f(-0.0, h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(-b2col), h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(-b2col), CSng(h1column), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(-b2col), CSng(h1column), p2)
        Gl.glVertex3f(CSng(-b2col), h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(-b2col), CSng(h1column), 0.0)
        Gl.glEnd()

        'BOTTOM FLANGE OF THE COLUMN
        Gl.glBegin(Gl.GL_POLYGON)
        ' Bottom flange and lower web: the upper set repeated with y negated, first the negative-x
        ' half and then the positive-x half.
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0.0, CSng(-h1column), 0.0)
        Gl.glVertex3f(-0.0, CSng(-h1column), p2)
        Gl.glVertex3f(CSng(-b2col), CSng(-h1column), p2)
        Gl.glVertex3f(CSng(-b2col), CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(-0.0, -h_coltotal / 2, 0.0)
        Gl.glVertex3f(-0.0, -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), -h_coltotal / 2, 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(-v1), -0.0, 0.0)
        Gl.glVertex3f(CSng(-v1), -0.0, p2)
        Gl.glVertex3f(CSng(-v1), CSng(-h1column), p2)
        Gl.glVertex3f(CSng(-v1), CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, -0.0, p2)
        Gl.glVertex3f(CSng(-v1), -0.0, p2)
        Gl.glVertex3f(CSng(-v1), CSng(-h1column), p2)
        Gl.glVertex3f(-0.0, CSng(-h1column), p2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, -0.0, 0.0)
        Gl.glVertex3f(CSng(-v1), -0.0, 0.0)
        Gl.glVertex3f(CSng(-v1), CSng(-h1column), 0.0)
        Gl.glVertex3f(-0.0, CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, CSng(-h1column), p2)
        Gl.glVertex3f(-0.0, -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), CSng(-h1column), p2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, CSng(-h1column), 0.0)
        Gl.glVertex3f(-0.0, -h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(-b2col), -h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(-b2col), CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(-b2col), CSng(-h1column), p2)
        Gl.glVertex3f(CSng(-b2col), -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(-b2col), -h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(-b2col), CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0.0, CSng(-h1column), 0.0)
        Gl.glVertex3f(0.0, CSng(-h1column), p2)
        Gl.glVertex3f(CSng(b2col), CSng(-h1column), p2)
        Gl.glVertex3f(CSng(b2col), CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3, 0.3, 0.3)
        Gl.glVertex3f(0.0, -h_coltotal / 2, 0.0)
        Gl.glVertex3f(0.0, -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), -h_coltotal / 2, 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.4, 0.4, 0.4)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(v1), -0.0, 0.0)
        Gl.glVertex3f(CSng(v1), -0.0, p2)
        Gl.glVertex3f(CSng(v1), CSng(-h1column), p2)
        Gl.glVertex3f(CSng(v1), CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, -0.0, p2)
        Gl.glVertex3f(CSng(v1), -0.0, p2)
        Gl.glVertex3f(CSng(v1), CSng(-h1column), p2)
        Gl.glVertex3f(0.0, CSng(-h1column), p2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, -0.0, 0.0)
        Gl.glVertex3f(CSng(v1), -0.0, 0.0)
        Gl.glVertex3f(CSng(v1), CSng(-h1column), 0.0)
        Gl.glVertex3f(0.0, CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, CSng(-h1column), p2)
        Gl.glVertex3f(0.0, -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), CSng(-h1column), p2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, CSng(-h1column), 0.0)
        Gl.glVertex3f(0.0, -h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(b2col), -h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(b2col), CSng(-h1column), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(b2col), CSng(-h1column), p2)
        Gl.glVertex3f(CSng(b2col), -h_coltotal / 2, p2)
        Gl.glVertex3f(CSng(b2col), -h_coltotal / 2, 0.0)
        Gl.glVertex3f(CSng(b2col), CSng(-h1column), 0.0)
        Gl.glEnd()
        ' Ends the column frame, including the TwoSides rotation when it was applied.
        Gl.glPopMatrix()

        '*********BEAM**********************

        Gl.glPushMatrix()

        ' Beam: the same I-section pattern as the column but drawn with no transform. It runs from
        ' z = 0 to z = g3, with flanges between h1beam and h_beamtotal/2, flange half-width v2 and
        ' web half-thickness tw2.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0.0, CSng(h1beam), 0.0)
        Gl.glVertex3f(0.0, CSng(h1beam), g3)
        Gl.glVertex3f(CSng(v2), CSng(h1beam), g3)
        Gl.glVertex3f(CSng(v2), CSng(h1beam), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0.0, h_beamtotal / 2, 0.0)
        Gl.glVertex3f(0.0, h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), h_beamtotal / 2, 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(tw2), 0.0, 0.0)
        Gl.glVertex3f(CSng(tw2), 0.0, g3)
        Gl.glVertex3f(CSng(tw2), CSng(h1beam), g3)
        Gl.glVertex3f(CSng(tw2), CSng(h1beam), 0.0)
        Gl.glEnd()

        ' Only the end cap at z = g3 is drawn; the end at z = 0 lies on the column face plane.
        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, 0.0, g3)
        Gl.glVertex3f(CSng(tw2), 0.0, g3)
        Gl.glVertex3f(CSng(tw2), CSng(h1beam), g3)
        Gl.glVertex3f(0.0, CSng(h1beam), g3)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, CSng(h1beam), g3)
        Gl.glVertex3f(0.0, h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), CSng(h1beam), g3)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(v2), CSng(h1beam), g3)
        Gl.glVertex3f(CSng(v2), h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), h_beamtotal / 2, 0.0)
        Gl.glVertex3f(CSng(v2), CSng(h1beam), 0.0)
        Gl.glEnd()

        ' Negative-x half of the upper flange and web, followed by both halves below y = 0 with y
        ' negated.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0.0, CSng(h1beam), 0.0)
        Gl.glVertex3f(-0.0, CSng(h1beam), g3)
        Gl.glVertex3f(CSng(-v2), CSng(h1beam), g3)
        Gl.glVertex3f(CSng(-v2), CSng(h1beam), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0.0, h_beamtotal / 2, 0.0)
        Gl.glVertex3f(-0.0, h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), h_beamtotal / 2, 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(-tw2), 0.0, 0.0)
        Gl.glVertex3f(CSng(-tw2), 0.0, g3)
        Gl.glVertex3f(CSng(-tw2), CSng(h1beam), g3)
        Gl.glVertex3f(CSng(-tw2), CSng(h1beam), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, 0.0, g3)
        Gl.glVertex3f(CSng(-tw2), 0.0, g3)
        Gl.glVertex3f(CSng(-tw2), CSng(h1beam), g3)
        Gl.glVertex3f(-0.0, CSng(h1beam), g3)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, CSng(h1beam), g3)
        Gl.glVertex3f(-0.0, h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), CSng(h1beam), g3)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(-v2), CSng(h1beam), g3)
        Gl.glVertex3f(CSng(-v2), h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), h_beamtotal / 2, 0.0)
        Gl.glVertex3f(CSng(-v2), CSng(h1beam), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0.0, CSng(-h1beam), 0.0)
        Gl.glVertex3f(-0.0, CSng(-h1beam), g3)
        Gl.glVertex3f(CSng(-v2), CSng(-h1beam), g3)
        Gl.glVertex3f(CSng(-v2), CSng(-h1beam), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0.0, -h_beamtotal / 2, 0.0)
        Gl.glVertex3f(-0.0, -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), -h_beamtotal / 2, 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(-tw2), -0.0, 0.0)
        Gl.glVertex3f(CSng(-tw2), -0.0, g3)
        Gl.glVertex3f(CSng(-tw2), CSng(-h1beam), g3)
        Gl.glVertex3f(CSng(-tw2), CSng(-h1beam), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, -0.0, g3)
        Gl.glVertex3f(CSng(-tw2), -0.0, g3)
        Gl.glVertex3f(CSng(-tw2), CSng(-h1beam), g3)
        Gl.glVertex3f(-0.0, CSng(-h1beam), g3)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, CSng(-h1beam), g3)
        Gl.glVertex3f(-0.0, -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), CSng(-h1beam), g3)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(-v2), CSng(-h1beam), g3)
        Gl.glVertex3f(CSng(-v2), -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(-v2), -h_beamtotal / 2, 0.0)
        Gl.glVertex3f(CSng(-v2), CSng(-h1beam), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0.0, CSng(-h1beam), 0.0)
        Gl.glVertex3f(0.0, CSng(-h1beam), g3)
        Gl.glVertex3f(CSng(v2), CSng(-h1beam), g3)
        Gl.glVertex3f(CSng(v2), CSng(-h1beam), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0.0, -h_beamtotal / 2, 0.0)
        Gl.glVertex3f(0.0, -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), -h_beamtotal / 2, 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(tw2), -0.0, 0.0)
        Gl.glVertex3f(CSng(tw2), -0.0, g3)
        Gl.glVertex3f(CSng(tw2), CSng(-h1beam), g3)
        Gl.glVertex3f(CSng(tw2), CSng(-h1beam), 0.0)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, -0.0, g3)
        Gl.glVertex3f(CSng(tw2), -0.0, g3)
        Gl.glVertex3f(CSng(tw2), CSng(-h1beam), g3)
        Gl.glVertex3f(0.0, CSng(-h1beam), g3)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0.0, CSng(-h1beam), g3)
        Gl.glVertex3f(0.0, -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), CSng(-h1beam), g3)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(CSng(v2), CSng(-h1beam), g3)
        Gl.glVertex3f(CSng(v2), -h_beamtotal / 2, g3)
        Gl.glVertex3f(CSng(v2), -h_beamtotal / 2, 0.0)
        Gl.glVertex3f(CSng(v2), CSng(-h1beam), 0.0)
        Gl.glEnd()
        ' Restores the origin so the cleat frame below starts from the same place as the beam.
        Gl.glPopMatrix()

        'CLEATS ON THE BEAM WEB
        Gl.glPushMatrix()

        ' Frame for the cleats on the beam web. After the 90-degree turn about y, local x maps to
        ' world z = b1 + h_w − x and local z maps to world x = tw2 + z. A cleat box with x from 0
        ' to b1 and z from 0 to h_c therefore lies against the web face x = tw2, is h_c thick, and
        ' runs along the beam from z = h_w to z = b1 + h_w, clear of the column legs.
        Gl.glTranslatef(CSng(tw2), 0.0, b1 + h_w)
        Gl.glRotatef(90, 0.0, 1.0, 0.0)

        ' Each cleat is drawn as two boxes, one with y from 0 to cleatHalfL and one from 0 to
        ' −cleatHalfL, which gives the full length h1cop centred on the beam axis.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        ' The darker blue marks the two large faces: the one against the web and the outer one
        ' where the bolt heads sit.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glVertex3f(b1, CSng(cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_c)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_c)
        Gl.glEnd()

        ' Second cleat on the other side of the web. Shifting local z by −(tw + h_c) moves it to
        ' world x from −tw2 − h_c to −tw2. The inner push keeps this shift out of the bolt
        ' placement that follows, which uses the first cleat's frame.
        Gl.glPushMatrix()
        Gl.glTranslatef(0.0, 0.0, -(tw + h_c))

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glVertex3f(b1, CSng(cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, CSng(cleatHalfL), h_c)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_c)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(b1, 0.0, 0.0)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, h_c)
        Gl.glVertex3f(b1, 0.0, h_c)
        Gl.glVertex3f(b1, CSng(-cleatHalfL), h_c)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_c)
        Gl.glEnd()

        ' Back to the first cleat's frame; the bolts below add the −(tw + h_c) offset themselves
        ' when they go on the second cleat.
        Gl.glPopMatrix()

        'BOLTS ON THE BEAM
        nutRadius = dn / 2
        ' shankRadius and nutRadius are both half of Bolts.dn, while headRadius comes from dw.
        shankRadius = r1 / 2

        ' Beam bolts are added only when the connection is bolted on the beam; the column bolts
        ' further down are drawn in either case.
        If boltedOnBeam Then

            ' The row pitch spreads the rows between the top and bottom edge distances. With h1cop
            ' = 0.2, e2pnos = 0.04, BoltDistY = 0.04 and three rows, the pitch is 0.12 / 2 = 0.06.
            ' With a single row no pitch is computed, and that row sits at the top edge distance.
            If tBoltsOnBeam > 1 Then
                rowPitchBeam = (h1cop - e2pnos - BoltDistY) / (tBoltsOnBeam - 1)
            End If

            rowOffsetBeam = 0

            ' Each row draws four fixed bolts, at the first and last x position on both cleats,
            ' then fills in the positions between them.
            For k1 = 1 To tBoltsOnBeam

                Gl.glPushMatrix()
                ' Row height is cleatHalfL − e2pnos − rowOffsetBeam. In the example above the rows
                ' come out at y = 0.06, 0.0 and −0.06, the last one BoltDistY from the lower cleat
                ' end. z = h_c is the outer face of the first cleat, so the bolt grows outward
                ' along world +x.
                Gl.glTranslatef(BoltDistX, CSng(cleatHalfL - e2pnos - rowOffsetBeam), h_c)

                Gl.glColor3f(0.1, 0.1, 0.1)
                ' The head is a 32-sided cylinder of radius headRadius and height dv, standing on
                ' the cleat face.
                Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                ' The shank starts from the same base and runs boltLength along local +z.
                Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                ' Steps to the top of the head and closes it with a ring between the shank and
                ' head radii.
                Gl.glTranslatef(0.0, 0.0, dv)
                Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                Gl.glColor3f(0.0, 0.0, 0.0)
                ' The nut is an eight-sided prism from dv to dv + r2, capped with a full disk at
                ' its far end.
                Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                Gl.glTranslatef(0.0, 0.0, r2)
                Gl.glColor3f(0.0, 0.0, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                ' Moves on to the far end of the shank and caps it there. The three steps add up
                ' to dv + r2 + (boltLength − dv − r2) = boltLength.
                Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                ' Popping after each bolt discards its internal steps, so every bolt is placed
                ' from the same cleat frame.
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' Last bolt of the row, x1 in from the cleat end nearest the column.
                Gl.glTranslatef(b1 - x1, CSng(cleatHalfL - e2pnos - rowOffsetBeam), h_c)

                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                Gl.glTranslatef(0.0, 0.0, dv)
                Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                Gl.glColor3f(0.0, 0.0, 0.0)
                Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                Gl.glTranslatef(0.0, 0.0, r2)
                Gl.glColor3f(0.0, 0.0, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' Matching bolt on the second cleat. z = −(tw + h_c) is that cleat's outer face,
                ' and the 180-degree turn about y points the bolt outward the other way. The
                ' translation comes before the turn, so the bolt's x position still matches the
                ' one on the first cleat.
                Gl.glTranslatef(BoltDistX, CSng(cleatHalfL - e2pnos - rowOffsetBeam), -(tw + h_c))
                Gl.glRotatef(180, 0.0, 1.0, 0.0)

                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                Gl.glTranslatef(0.0, 0.0, dv)
                Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                Gl.glColor3f(0.0, 0.0, 0.0)
                Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                Gl.glTranslatef(0.0, 0.0, r2)
                Gl.glColor3f(0.0, 0.0, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                Gl.glTranslatef(b1 - x1, CSng(cleatHalfL - e2pnos - rowOffsetBeam), -(tw + h_c))
                Gl.glRotatef(180, 0.0, 1.0, 0.0)

                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                Gl.glTranslatef(0.0, 0.0, dv)
                Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                Gl.glColor3f(0.0, 0.0, 0.0)
                Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                Gl.glTranslatef(0.0, 0.0, r2)
                Gl.glColor3f(0.0, 0.0, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                Gl.glPopMatrix()

                ' The column pitch and its running offset are reset for every row; the pitch stays
                ' 0 when a row holds one bolt.
                colPitchBeam = 0

                ' Spreads bolts evenly from BoltDistX to b1 − x1. With b1 = 0.1, BoltDistX = 0.03,
                ' x1 = 0.03 and three bolts, the pitch is 0.04 / 2 = 0.02.
                If nBoltsOnBeam > 1 Then
                    colPitchBeam = (b1 - BoltDistX - x1) / (nBoltsOnBeam - 1)
                End If

                colOffsetBeam = 0

                ' Runs n − 1 times, placing bolts at BoltDistX plus one, two and more pitches; in
                ' the example they land at 0.05 and 0.07. With n = 1 the body never runs.
                For k = 1 To nBoltsOnBeam - 1

                    colOffsetBeam = colOffsetBeam + colPitchBeam

                    Gl.glPushMatrix()
                    Gl.glTranslatef(CSng(BoltDistX + colOffsetBeam), CSng(cleatHalfL - e2pnos - rowOffsetBeam), h_c)

                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                    Gl.glTranslatef(0.0, 0.0, dv)
                    Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                    Gl.glColor3f(0.0, 0.0, 0.0)
                    Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                    Gl.glTranslatef(0.0, 0.0, r2)
                    Gl.glColor3f(0.0, 0.0, 0.2)
                    Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                    Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                    Gl.glPopMatrix()

                    Gl.glPushMatrix()
                    ' The same in-between position on the second cleat, turned to face outward.
                    Gl.glTranslatef(CSng(BoltDistX + colOffsetBeam), CSng(cleatHalfL - e2pnos - rowOffsetBeam), -(tw + h_c))
                    Gl.glRotatef(180, 0.0, 1.0, 0.0)

                    Gl.glColor3f(0.1, 0.1, 0.1)
                    Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                    Gl.glTranslatef(0.0, 0.0, dv)
                    Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                    Gl.glColor3f(0.0, 0.0, 0.0)
                    Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                    Gl.glTranslatef(0.0, 0.0, r2)
                    Gl.glColor3f(0.0, 0.0, 0.2)
                    Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                    Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                    Gl.glColor3f(0.1, 0.1, 0.2)
                    Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                    Gl.glPopMatrix()

                Next k

                ' Moves to the next row only after all bolts of this row are drawn, so the first
                ' row is always at offset 0.
                rowOffsetBeam = rowOffsetBeam + rowPitchBeam

            Next k1

        End If

        ' Closes the frame opened before the beam cleats, returning to the origin for the column
        ' legs.
        Gl.glPopMatrix()

        'CLEATS ON THE COLUMN
        Gl.glPushMatrix()
        ' Frame for the column legs. Shifting x by tw2 + h_c starts each leg at the outer face of
        ' the cleat on the beam web. With no rotation, a leg box with x from 0 to b2 and z from 0
        ' to h_w lies flat against the column face z = 0, is h_w thick, and reaches to x = tw2 +
        ' h_c + b2.
        Gl.glTranslatef(CSng(tw2 + h_c), 0, 0)

        ' Same two-box layout as the beam cleats, with halves above and below y = 0 and darker
        ' blue on the two large faces.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glVertex3f(b2, CSng(cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_w)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_w)
        Gl.glEnd()

        Gl.glPushMatrix()
        ' Second leg, mirrored across the beam web. Moving x by −(b2 + tw + 2h_c) places it from
        ' world x −tw2 − h_c − b2 to −tw2 − h_c, symmetric with the first leg.
        Gl.glTranslatef(-(b2 + tw + 2 * h_c), 0.0, 0.0)

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glVertex3f(b2, CSng(cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, CSng(cleatHalfL), h_w)
        Gl.glVertex3f(0.0, CSng(cleatHalfL), h_w)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.6)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, 0.0)
        Gl.glVertex3f(b2, 0.0, 0.0)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), 0.0)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), 0.0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.0, 0.3, 0.4)
        Gl.glVertex3f(0.0, 0.0, h_w)
        Gl.glVertex3f(b2, 0.0, h_w)
        Gl.glVertex3f(b2, CSng(-cleatHalfL), h_w)
        Gl.glVertex3f(0.0, CSng(-cleatHalfL), h_w)
        Gl.glEnd()

        ' Back to the first leg's frame, where every column bolt below is placed.
        Gl.glPopMatrix()

        'BOLTS ON THE COLUMN
        If tBoltsOnColumn > 1 Then
            ' Same even spacing as on the beam, between e2nos at the top and e2nostar at the
            ' bottom. With h1cop = 0.2, e2nos = 0.05, e2nostar = 0.05 and two rows, the pitch is
            ' 0.1, which puts the rows at y = 0.05 and −0.05.
            rowPitchCol = (h1cop - e2nos - e2nostar) / (tBoltsOnColumn - 1)
        End If

        rowOffsetCol = 0

        ' Each row places a front bolt on a leg's outer face at z = h_w and a matching back bolt
        ' at −col_flange. It does this for the inner and outer x positions on both legs and for
        ' any positions between them.
        For k1 = 1 To tBoltsOnColumn

            Gl.glPushMatrix()
            ' Bolt nearest the beam web on the first leg, h1col from the leg's inner edge. Rows
            ' sit at y = cleatHalfL − e2nos − rowOffsetCol.
            Gl.glTranslatef(h1col, CSng(cleatHalfL - e2nos - rowOffsetCol), h_w)

            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
            Gl.glTranslatef(0.0, 0.0, dv)
            Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
            Gl.glColor3f(0.0, 0.0, 0.0)
            Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
            Gl.glTranslatef(0.0, 0.0, r2)
            Gl.glColor3f(0.0, 0.0, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
            Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
            Gl.glPopMatrix()

            Gl.glPushMatrix()

            ' When the beam meets the column web, the back bolts sit behind the web, so the depth
            ' becomes col_web instead of the flange thickness. Once set, col_flange keeps this
            ' value for all later bolts; the column itself was drawn earlier from the data value.
            If TwoSides Then
                col_flange = col_web
            End If

            ' Back bolt behind the column plate, turned to point along −z so it sticks out of the
            ' far side.
            Gl.glTranslatef(h1col, CSng(cleatHalfL - e2nos - rowOffsetCol), -col_flange)
            Gl.glRotatef(180, 0.0, 1.0, 0.0)

            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
            Gl.glTranslatef(0.0, 0.0, dv)
            Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
            Gl.glColor3f(0.0, 0.0, 0.0)
            Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
            Gl.glTranslatef(0.0, 0.0, r2)
            Gl.glColor3f(0.0, 0.0, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
            Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
            Gl.glPopMatrix()

            Gl.glPushMatrix()
            ' Bolt nearest the first leg's outer edge, b1col in from x = b2.
            Gl.glTranslatef(b2 - b1col, CSng(cleatHalfL - e2nos - rowOffsetCol), h_w)

            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
            Gl.glTranslatef(0.0, 0.0, dv)
            Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
            Gl.glColor3f(0.0, 0.0, 0.0)
            Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
            Gl.glTranslatef(0.0, 0.0, r2)
            Gl.glColor3f(0.0, 0.0, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
            Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
            Gl.glPopMatrix()

            Gl.glPushMatrix()

            ' Same assignment as for the first back bolt; once it has been made, repeating it
            ' leaves col_flange unchanged.
            If TwoSides Then
                col_flange = col_web
            End If

            Gl.glTranslatef(b2 - b1col, CSng(cleatHalfL - e2nos - rowOffsetCol), -col_flange)
            Gl.glRotatef(180, 0.0, 1.0, 0.0)

            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
            Gl.glTranslatef(0.0, 0.0, dv)
            Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
            Gl.glColor3f(0.0, 0.0, 0.0)
            Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
            Gl.glTranslatef(0.0, 0.0, r2)
            Gl.glColor3f(0.0, 0.0, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
            Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
            Gl.glPopMatrix()

            Gl.glPushMatrix()
            ' Mirror of the outer bolt on the second leg. In world x this is −tw2 − h_c − b2 +
            ' b1col, the negative of the first leg's tw2 + h_c + b2 − b1col.
            Gl.glTranslatef(-(b2 + tw + 2 * h_c - b1col), CSng(cleatHalfL - e2nos - rowOffsetCol), h_w)

            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
            Gl.glTranslatef(0.0, 0.0, dv)
            Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
            Gl.glColor3f(0.0, 0.0, 0.0)
            Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
            Gl.glTranslatef(0.0, 0.0, r2)
            Gl.glColor3f(0.0, 0.0, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
            Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
            Gl.glPopMatrix()

            Gl.glPushMatrix()

            If TwoSides Then
                col_flange = col_web
            End If

            Gl.glTranslatef(-(b2 + tw + 2 * h_c - b1col), CSng(cleatHalfL - e2nos - rowOffsetCol), -col_flange)
            Gl.glRotatef(180, 0.0, 1.0, 0.0)

            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
            Gl.glTranslatef(0.0, 0.0, dv)
            Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
            Gl.glColor3f(0.0, 0.0, 0.0)
            Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
            Gl.glTranslatef(0.0, 0.0, r2)
            Gl.glColor3f(0.0, 0.0, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
            Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
            Gl.glPopMatrix()

            Gl.glPushMatrix()
            ' Mirror of the inner bolt. −(tw + h1col + 2h_c) in this frame is world x −tw2 − h_c −
            ' h1col.
            Gl.glTranslatef(-(tw + h1col + 2 * h_c), CSng(cleatHalfL - e2nos - rowOffsetCol), h_w)

            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
            Gl.glTranslatef(0.0, 0.0, dv)
            Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
            Gl.glColor3f(0.0, 0.0, 0.0)
            Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
            Gl.glTranslatef(0.0, 0.0, r2)
            Gl.glColor3f(0.0, 0.0, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
            Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
            Gl.glPopMatrix()

            Gl.glPushMatrix()

            If TwoSides Then
                col_flange = col_web
            End If

            Gl.glTranslatef(-(tw + h1col + 2 * h_c), CSng(cleatHalfL - e2nos - rowOffsetCol), -col_flange)
            Gl.glRotatef(180, 0.0, 1.0, 0.0)

            Gl.glColor3f(0.1, 0.1, 0.1)
            Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
            Gl.glTranslatef(0.0, 0.0, dv)
            Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
            Gl.glColor3f(0.0, 0.0, 0.0)
            Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
            Gl.glTranslatef(0.0, 0.0, r2)
            Gl.glColor3f(0.0, 0.0, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
            Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
            Gl.glColor3f(0.1, 0.1, 0.2)
            Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
            Gl.glPopMatrix()

            ' Reset for every row, as for the beam bolts.
            colPitchCol = 0

            If nBoltsOnColumn > 1 Then
                ' Even spacing between h1col and b2 − b1col. With b2 = 0.1, h1col = 0.03, b1col =
                ' 0.03 and three bolts the pitch is 0.02, so the loop adds bolts at 0.05 and 0.07.
                colPitchCol = (b2 - b1col - h1col) / (nBoltsOnColumn - 1)
            End If

            colOffsetCol = 0

            For k = 1 To nBoltsOnColumn - 1

                colOffsetCol = colOffsetCol + colPitchCol

                Gl.glPushMatrix()
                ' In-between bolt on the first leg, colOffsetCol past h1col.
                Gl.glTranslatef(CSng(h1col + colOffsetCol), CSng(cleatHalfL - e2nos - rowOffsetCol), h_w)

                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                Gl.glTranslatef(0.0, 0.0, dv)
                Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                Gl.glColor3f(0.0, 0.0, 0.0)
                Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                Gl.glTranslatef(0.0, 0.0, r2)
                Gl.glColor3f(0.0, 0.0, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()

                If TwoSides Then
                    col_flange = col_web
                End If

                Gl.glTranslatef(CSng(h1col + colOffsetCol), CSng(cleatHalfL - e2nos - rowOffsetCol), -col_flange)
                Gl.glRotatef(180, 0.0, 1.0, 0.0)

                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                Gl.glTranslatef(0.0, 0.0, dv)
                Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                Gl.glColor3f(0.0, 0.0, 0.0)
                Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                Gl.glTranslatef(0.0, 0.0, r2)
                Gl.glColor3f(0.0, 0.0, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()
                ' Mirror of that in-between bolt on the second leg, using the same colOffsetCol.
                Gl.glTranslatef(CSng(-(2 * h_c + tw + h1col + colOffsetCol)), CSng(cleatHalfL - e2nos - rowOffsetCol), h_w)

                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                Gl.glTranslatef(0.0, 0.0, dv)
                Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                Gl.glColor3f(0.0, 0.0, 0.0)
                Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                Gl.glTranslatef(0.0, 0.0, r2)
                Gl.glColor3f(0.0, 0.0, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                Gl.glPopMatrix()

                Gl.glPushMatrix()

                If TwoSides Then
                    col_flange = col_web
                End If

                Gl.glTranslatef(CSng(-(2 * h_c + tw + h1col + colOffsetCol)), CSng(cleatHalfL - e2nos - rowOffsetCol), -col_flange)
                Gl.glRotatef(180, 0.0, 1.0, 0.0)

                Gl.glColor3f(0.1, 0.1, 0.1)
                Glu.gluCylinder(quad1, CDbl(headRadius), CDbl(headRadius), dv, 32, 32)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluCylinder(quad1, CDbl(shankRadius), CDbl(shankRadius), boltLength, 32, 32)
                Gl.glTranslatef(0.0, 0.0, dv)
                Glu.gluDisk(quad1, CDbl(shankRadius), CDbl(headRadius), 32, 32)
                Gl.glColor3f(0.0, 0.0, 0.0)
                Glu.gluCylinder(quad1, CDbl(nutRadius), CDbl(nutRadius), r2, 8, 6)
                Gl.glTranslatef(0.0, 0.0, r2)
                Gl.glColor3f(0.0, 0.0, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(nutRadius), 8, 6)
                Gl.glTranslatef(0.0, 0.0, boltLength - dv - r2)
                Gl.glColor3f(0.1, 0.1, 0.2)
                Glu.gluDisk(quad1, 0, CDbl(shankRadius), 32, 32)
                Gl.glPopMatrix()

            Next k

            ' Advances the row offset after the whole row on both legs is drawn.
            rowOffsetCol = rowOffsetCol + rowPitchCol

        Next k1

        ' Closes the column-leg frame.
        Gl.glPopMatrix()

        'LOAD
        Gl.glPushMatrix()

        ' loads is a module-level switch; when it is False, the push and pop around this block
        ' wrap nothing.
        If loads Then

            ' Moves 0.1 past the free end of the beam at z = g3.
            Gl.glTranslatef(0.0, 0.0, CSng(g3 + 0.1))

            Gl.glPushMatrix()

            ' Rotating 90 degrees about x turns the cylinder's +z into world −y, so the shaft runs
            ' from y = 0.25 down to y = −0.25.
            Gl.glTranslatef(0.0, 0.25, 0.0)
            Gl.glRotatef(90, 1.0, 0.0, 0.0)

            Gl.glColor3f(0.0, 1.0, 0.0)
            Glu.gluCylinder(quad1, 0.01, 0.01, 0.5, 32, 32)
            Gl.glTranslatef(0.0, 0.0, 0.5)
            ' A cone with base radius 0.03 and height 0.05 at the lower end puts the tip at y =
            ' −0.3, so the arrow points downward.
            Glu.gluCylinder(quad1, 0.03, 0.0, 0.05, 32, 32)

            Gl.glPopMatrix()

        End If
        Gl.glPopMatrix()

        ' Drops only the local reference to the data; the connection object itself is left as it
        ' was.
        bcd = Nothing

        ' Closes the list; it can be replayed only after this call.
        Gl.glEndList()
        ' The quadric is needed only while commands are being recorded. The list keeps the
        ' geometry the quadric produced, so deleting it here does not affect later calls of the
        ' list.
        Glu.gluDeleteQuadric(quad1)

    End Sub
End Module
