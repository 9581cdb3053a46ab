' Draws structural members as solids with legacy OpenGL immediate-mode calls through Tao.OpenGl.
' tubo builds a rectangular hollow section out of flat quadrilaterals, and Osec builds a circular
' hollow section from GLU cylinders and disks. Both run the member along the local z axis from 0
' to l and centre the cross-section on that axis, so the caller's current modelview matrix decides
' where the member ends up. Each routine sets its own grey shades with glColor3f, and the last
' shade it sets stays current when it returns. The structures hold single-precision coordinate and
' color triples and a record that pairs counts with arrays of such data.
Imports Tao.OpenGl

Partial Module knot

    ''' <summary>
    ''' Builds the box section as four mirrored quadrants: +x/+y, then -x/+y, -x/-y and +x/-y. Each
    ''' quadrant draws a flange as two horizontal faces (y = d and y = h/2) and a wall as two
    ''' vertical faces (x = z and x = z - tw), all running from z = 0 to z = l, plus end caps at
    ''' both ends. Faces along x = 0 and y = 0 are never drawn, so the quadrants join without
    ''' internal walls. For example, h=200, b=100, tf=10, tw=8 puts the flange at y 90..100 and the
    ''' wall at x 42..50.
    ''' </summary>
    Private Sub tubo(ByVal h As Single, ByVal b As Single, ByVal tf As Single, ByVal tw As Single, ByVal l As Single)

        ' Inner face height of the top flange; the flange occupies y from d up to h/2, so tf must
        ' be smaller than h/2 for it to have positive thickness.
        Dim d As Single = h / 2 - tf
        Dim z As Object
        ' Half the width, stored in an Object, so each expression using z such as z - tw is
        ' resolved at run time before the result reaches glVertex3f.
        z = b / 2

        'LEFT SIDE
        'CHANNELS SIDE
        Gl.glBegin(Gl.GL_POLYGON)
        ' Calling glColor3f between glBegin and glEnd is legal, and the color applies to the
        ' vertices that follow it.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, d, 0)
        Gl.glVertex3f(0, d, l)
        Gl.glVertex3f(z, d, l)
        Gl.glVertex3f(z, d, 0)
        Gl.glEnd()

        ' Outer flange face at y = h/2, parallel to the inner face just above and offset from it
        ' by tf.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(z, h / 2, l)
        Gl.glVertex3f(z, h / 2, 0)
        Gl.glEnd()
        '====================
        ' frente lado izquierdo
        Gl.glColor3f(0.8, 0.8, 0.8)
        ' Outer wall face at x = z, drawn in the lighter shade set just above; the same shade
        ' carries over to the inner wall face below because no new color is set there.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(z, 0, 0)
        Gl.glVertex3f(z, 0, l)
        Gl.glVertex3f(z, h / 2, l)
        Gl.glVertex3f(z, h / 2, 0)
        Gl.glEnd()
        '====================************************
        'ATRAS LADO IZQ
        Gl.glBegin(Gl.GL_POLYGON)
        ' Inner wall face, tw in from the outer face; it spans y 0..h/2, so it overlaps the flange
        ' region between d and h/2.
        Gl.glVertex3f(z - tw, 0, 0)
        Gl.glVertex3f(z - tw, 0, l)
        Gl.glVertex3f(z - tw, h / 2, l)
        Gl.glVertex3f(z - tw, h / 2, 0)
        Gl.glEnd()
        ' ARRIBA LADO IZQ***********************
        Gl.glColor3f(0.5, 0.5, 0.5)
        ' End cap of the wall at z = l, covering x from z - tw to z and y from 0 to d; the darker
        ' shade set above stays in effect for all four caps of this quadrant.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(z, 0, l)
        Gl.glVertex3f(z - tw, 0, l)
        Gl.glVertex3f(z - tw, d, l)
        Gl.glVertex3f(z, d, l)
        Gl.glEnd()

        ' Same wall cap at the start of the member, z = 0.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(z, 0, 0)
        Gl.glVertex3f(z - tw, 0, 0)
        Gl.glVertex3f(z - tw, d, 0)
        Gl.glVertex3f(z, d, 0)
        Gl.glEnd()
        '===========
        Gl.glBegin(Gl.GL_POLYGON)
        ' Flange end cap at z = l, closing the strip between y = d and y = h/2 across x 0..z.
        Gl.glVertex3f(0, d, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(z, h / 2, l)
        Gl.glVertex3f(z, d, l)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, d, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(z, h / 2, 0)
        Gl.glVertex3f(z, d, 0)
        Gl.glEnd()
        '===================================================================================================
        'RIGHT SIDE'CHANNELS SIDE
        Gl.glBegin(Gl.GL_POLYGON)
        ' Mirror of the first quadrant in x: every x coordinate is negated, and the y values stay
        ' the same.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, d, 0)
        Gl.glVertex3f(0, d, l)
        Gl.glVertex3f(-z, d, l)
        Gl.glVertex3f(-z, d, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(-z, h / 2, l)
        Gl.glVertex3f(-z, h / 2, 0)
        Gl.glEnd()
        '====================
        ' frente lado izquierdo
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-z, 0, 0)
        Gl.glVertex3f(-z, 0, l)
        Gl.glVertex3f(-z, h / 2, l)
        Gl.glVertex3f(-z, h / 2, 0)
        Gl.glEnd()
        '====================************************
        'ATRAS LADO IZQ
        Gl.glBegin(Gl.GL_POLYGON)
        ' Negating the whole difference keeps the inner wall tw inside the outer face at -z; with
        ' z = 50 and tw = 8 it lands at x = -42.
        Gl.glVertex3f(-(z - tw), 0, 0)
        Gl.glVertex3f(-(z - tw), 0, l)
        Gl.glVertex3f(-(z - tw), h / 2, l)
        Gl.glVertex3f(-(z - tw), h / 2, 0)
        Gl.glEnd()
        ' ARRIBA LADO IZQ***********************
        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-z, 0, l)
        Gl.glVertex3f(-(z - tw), 0, l)
        Gl.glVertex3f(-(z - tw), d, l)
        Gl.glVertex3f(-z, d, l)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, d, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(-z, h / 2, l)
        Gl.glVertex3f(-z, d, l)
        Gl.glEnd()
        '===========
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-z, 0, 0)
        Gl.glVertex3f(-(z - tw), 0, 0)
        Gl.glVertex3f(-(z - tw), d, 0)
        Gl.glVertex3f(-z, d, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, d, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(-z, h / 2, 0)
        Gl.glVertex3f(-z, d, 0)
        Gl.glEnd()
        '===========================================================================
        'BOTTOM SIDE'CHANNELS SIDE
        'CHANNELS SIDE
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.7, 0.7, 0.7)
        ' Lower-left quadrant: the previous quadrant with y negated, so the flange lies between
        ' -h/2 and -d.
        Gl.glVertex3f(0, -d, 0)
        Gl.glVertex3f(0, -d, l)
        Gl.glVertex3f(-z, -d, l)
        Gl.glVertex3f(-z, -d, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(-z, -h / 2, l)
        Gl.glVertex3f(-z, -h / 2, 0)
        Gl.glEnd()
        '====================
        ' frente lado izquierdo
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-z, 0, 0)
        Gl.glVertex3f(-z, 0, l)
        Gl.glVertex3f(-z, -h / 2, l)
        Gl.glVertex3f(-z, -h / 2, 0)
        Gl.glEnd()
        '====================************************
        'ATRAS LADO IZQ
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-(z - tw), 0, 0)
        Gl.glVertex3f(-(z - tw), 0, l)
        Gl.glVertex3f(-(z - tw), -h / 2, l)
        Gl.glVertex3f(-(z - tw), -h / 2, 0)
        Gl.glEnd()
        ' ARRIBA LADO IZQ***********************
        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-z, 0, l)
        Gl.glVertex3f(-(z - tw), 0, l)
        Gl.glVertex3f(-(z - tw), -d, l)
        Gl.glVertex3f(-z, -d, l)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -d, l)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(-z, -h / 2, l)
        Gl.glVertex3f(-z, -d, l)
        Gl.glEnd()


        '===========
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-z, 0, 0)
        Gl.glVertex3f(-(z - tw), 0, 0)
        Gl.glVertex3f(-(z - tw), -d, 0)
        Gl.glVertex3f(-z, -d, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -d, 0)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(-z, -h / 2, 0)
        Gl.glVertex3f(-z, -d, 0)
        Gl.glEnd()
        '==========================================================================================================================
        'BOTTOM SIDE'CHANNELS SIDE
        'CHANNELS SIDE
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.7, 0.7, 0.7)
        ' Lower-right quadrant: the first quadrant with y negated, which completes the four-way
        ' symmetry about both axes.
        Gl.glVertex3f(0, -d, 0)
        Gl.glVertex3f(0, -d, l)
        Gl.glVertex3f(z, -d, l)
        Gl.glVertex3f(z, -d, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(z, -h / 2, l)
        Gl.glVertex3f(z, -h / 2, 0)
        Gl.glEnd()
        '====================
        ' frente lado izquierdo
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(z, 0, 0)
        Gl.glVertex3f(z, 0, l)
        Gl.glVertex3f(z, -h / 2, l)
        Gl.glVertex3f(z, -h / 2, 0)
        Gl.glEnd()
        '====================************************
        'ATRAS LADO IZQ
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(z - tw, 0, 0)
        Gl.glVertex3f(z - tw, 0, l)
        Gl.glVertex3f(z - tw, -h / 2, l)
        Gl.glVertex3f(z - tw, -h / 2, 0)
        Gl.glEnd()
        ' ARRIBA LADO IZQ***********************
        Gl.glColor3f(0.5, 0.5, 0.5)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(z, 0, l)
        Gl.glVertex3f(z - tw, 0, l)
        Gl.glVertex3f(z - tw, -d, l)
        Gl.glVertex3f(z, -d, l)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -d, l)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(z, -h / 2, l)
        Gl.glVertex3f(z, -d, l)
        Gl.glEnd()


        '===========
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(z, 0, 0)
        Gl.glVertex3f(z - tw, 0, 0)
        Gl.glVertex3f(z - tw, -d, 0)
        Gl.glVertex3f(z, -d, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -d, 0)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(z, -h / 2, 0)
        Gl.glVertex3f(z, -d, 0)
        Gl.glEnd()
    End Sub
    ''' <summary>
    ''' Draws a tube with outer radius h and wall thickness t along z from 0 to l, using 32 slices
    ''' and 32 stacks for every surface. Two cylinders give the outer and inner skins, and two
    ''' annular disks cap the ends; t should be less than h so that the inner radius h - t stays
    ''' positive.
    ''' </summary>
    Private Sub Osec(ByVal h As Single, ByVal t As Single, ByVal l As Single, ByVal qobj As Glu.GLUquadric)

        Gl.glColor3f(0.7, 0.7, 0.7)
        ' Outer skin; gluCylinder always starts at z = 0 of the current matrix and extends toward
        ' +z by l.
        Glu.gluCylinder(qobj, h, h, l, 32, 32) ' x
        ' Inner skin, thinner by t, which makes the section hollow rather than solid.
        Glu.gluCylinder(qobj, (h - t), (h - t), l, 32, 32)
        Gl.glColor3f(0.8, 0.8, 0.8)
        ' gluDisk draws at z = 0, so the matrix is shifted to the far end to place the first cap
        ' there.
        Gl.glTranslatef(0, 0, l)
        Glu.gluDisk(qobj, h - t, h, 32, 32)
        ' Shifts back by the same amount, so the second cap sits at z = 0 and the caller's
        ' modelview matrix ends where it started.
        Gl.glTranslatef(0, 0, -l)
        Glu.gluDisk(qobj, h - t, h, 32, 32)

    End Sub

    ''' <summary>
    ''' One vertex position, with field order matching the x, y, z argument order of glVertex3f.
    ''' </summary>
    Public Structure glCoord
        Dim X As Single
        Dim Y As Single
        Dim Z As Single
    End Structure
    Public Structure glColor
        Dim R As Single
        Dim G As Single
        Dim B As Single
    End Structure
    ''' <summary>
    ''' Bundles counts with arrays of faces, vertices and colors. The counts are separate fields, so
    ''' whatever fills the arrays must keep them consistent with the array lengths.
    ''' </summary>
    Public Structure KnotObject
        Dim numFaces As Integer
        Dim numVerts As Integer
        Dim numSides As Long
        Dim faces() As Long
        Dim vertices() As glCoord
        Dim colors() As glColor
        Dim B As Single
    End Structure


End Module
