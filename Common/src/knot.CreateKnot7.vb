' Builds an OpenGL display list showing a bracing joint: a column stub, a beam stub, a gusset
' plate on the upper beam flange with the brace end and its bolts, and, when type1b is set, a
' mirrored plate, brace and bolts on the lower flange. Every size is read in millimetres from the
' BracingData of the shared connection object and divided by 1000, so the scene is built in
' metres. The column and the beam are each drawn inside their own push/pop block. The upper plate,
' its brace and its bolt grid then share one frame that is translated, tilted by the brace angle
' and finally turned for the bolts, and the lower group repeats those steps with y negated. One
' GLU quadric serves every cylinder and disk and is deleted only after glEndList has closed the
' list.
Imports System.Math
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Module knot


#Region "Kuef Connections"


    ''' <summary>
    ''' Records the whole joint into KnotDisplayList with GL_COMPILE, so nothing is drawn on screen
    ''' by this call; whatever executes that list later shows the result.
    ''' </summary>
    Public Sub CreateKnot7(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)
        ' connection has to be a BracingConnection: CType throws InvalidCastException for any
        ' other type, and because that happens before glNewList, no display list is left open.
        Dim Data As EvlaVo.BracingData = CType(connection, EvlaVo.BracingConnection).Data
        ' From here to glEndList every GL call, including the primitives the GLU quadric calls
        ' emit, is stored in the list. The quadric is therefore deleted only after the list is
        ' closed.
        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

        'parameters [m]

        Dim Ncols As Integer 'number of bolt rows
        ' Bolts per row, placed along the plate width lb0: two end bolts plus Ncols_c − 2 interior
        ' ones.
        Dim Ncols_c As Integer 'number of bolt columns
        Dim b0 As Single 'plate thickness
        Dim lb0 As Single 'plate width
        Dim alfarad As Double 'brace inclination in rad
        Dim tgalfa As Double 'tgalfa
        Dim cosalfa As Double 'cosalfa
        Dim sinalfa As Double 'sinalfa
        ' Stays in millimetres, unlike nearly every other local here; it is scaled to metres only
        ' inside the h2 formula.
        Dim h As Double 'diagonal internal width

        ' Extent of the gusset plate away from the beam flange (local y of the plate polygons), in
        ' metres.
        Dim h2 As Single

        Dim gf As Single 'flange thickness
        ' Column flange thickness; als2 below subtracts it to find the inner face of the column
        ' flanges.
        Dim gc As Single
        Dim hf As Single 'beam height
        Dim hc As Single 'column height
        ' ra1 and ra2 set how far the beam and the column stubs are extruded; they do not depend
        ' on Data.
        Dim ra1 As Single
        Dim ra2 As Single
        ' Washer thickness: each washer cylinder is rr long, and rr also appears in every step
        ' that moves from a nut to the clamped pack.
        Dim rr As Single 'washer thickness
        ' Bolt edge distances: e1 runs from the brace start to the first bolt of a row and e1tonos
        ' from the far end of lb0 back to the last one; e2 and e2tonos do the same for the first
        ' and the last row across the brace depth.
        Dim e1 As Single
        Dim e1tonos As Single
        Dim e2 As Single
        Dim e2tonos As Single
        ' Fixed overhang: each bolt shank starts rr1 before the near washer face and ends rr1 past
        ' the far washer face, and the nut and washer fill rr + tn of that overhang.
        Dim rr1 As Single
        'Variables diagonal
        Dim th As Single
        Dim tf As Single
        ' Brace flange width; RHS bolts use it as their clamp length and shank length.
        Dim bd As Single
        Dim tw As Single
        Dim twc As Single
        ' Washer outer diameter; r1 = rm / 2 is the outer radius of each washer ring.
        Dim rm As Single
        ' din and din2 both read Bolts.dn. din sizes the six-sided nut, while din2 sizes the shank
        ' and the washer hole.
        Dim din As Single
        Dim din2 As Single
        Dim tn As Single
        ' Integer angle in degrees used for the plate chamfer and for both glRotatef tilts, while
        ' h2 uses the unrounded alfarad.
        Dim angolo As Integer
        Dim tws As Single
        Dim wd As Single
        ' Length handed to the brace section routines; the load arrow also starts 0.05 beyond it.
        Dim l1 As Single
        Dim bp As Single
        ' Plate length along the beam axis (local z of the plate polygons), from Data.s2.
        Dim rrc As Single
        ' Brace clearance t in metres. Since wd repeats the choice made for h, wd + 2·rrc1 always
        ' equals h / 1000.
        Dim rrc1 As Single
        Dim bp0 As Single

#Region "Variable Definitions"

        ' Each pass of the outer bolt loops draws one row. With Ncols = 0 no bolts are drawn, and
        ' with Ncols = 1 passo1 stays 0, so there is a single row at skh − e2 (or skd − e2).
        Ncols = Data.Plate.Rows 'number of holes along gusset
        Ncols_c = Data.Plate.Columns
        b0 = CType(Data.Plate.thickness / 1000, Single) 'plate thickness
        rrc = CType(Data.s2 / 1000, Single)

        ' Data.Angle is in degrees. For example, 45 gives alfarad ≈ 0.7854, tgalfa = 1 and sinalfa
        ' = cosalfa ≈ 0.7071.
        alfarad = Data.Angle / 180 * PI
        tgalfa = Tan(alfarad)
        cosalfa = Cos(alfarad)
        sinalfa = Sin(alfarad)

        ' Round, channel and angle braces take their depth from d, and every other section takes
        ' it from h. wd below makes the same choice in metres.
        If Data.Brace.CHS Then
            h = Data.Brace.d
        ElseIf Data.Brace.U Or Data.Brace.U2 Or Data.Brace.L Or Data.Brace.L2 Then
            h = Data.Brace.d
        Else
            h = Data.Brace.h
        End If

        ' Adds the clearance t on both sides, so h is the brace depth plus its two gaps, still in
        ' millimetres.
        h = h + 2 * Data.t

        ' Worked example: Angle 45, s2 = 300 and h = 200 give h / (2·sin) ≈ 141.42, so tan·(300 −
        ' 141.42) ≈ 158.58; adding h·cos ≈ 141.42 gives 300 mm, and h2 = 0.300 m.
        h2 = CType((tgalfa * (Data.s2 - h / (2 * sinalfa)) + h * cosalfa) / 1000, Single)

        gf = CType(Data.Beam.tf / 1000, Single)
        gc = CType(Data.Column.tf / 1000, Single)
        hf = CType(Data.Beam.h / 1000, Single)
        hc = CType(Data.Column.h / 1000, Single)
        ra1 = 0.4
        ra2 = 0.8
        'tw = web thickness
        twc = CType(Data.Beam.tw / 1000, Single)
        ' tw holds the column web thickness (twc, just above, holds the beam web). ska halves tw
        ' for the column section and sko halves twc for the beam section.
        tw = CType(Data.Column.tw / 1000, Single)
        bp = CType(Data.Beam.b / 1000, Single)
        bp0 = CType(Data.Column.b / 1000, Single)
        e1 = CType(Data.Plate.e1 / 1000, Single)
        e1tonos = CType(Data.Plate.e1tonos / 1000, Single)
        e2 = CType(Data.Plate.e2 / 1000, Single)
        e2tonos = CType(Data.Plate.e2tonos / 1000, Single)
        ' Washer outer diameter Bolts.dw; its half, r1, is the outer radius of both washer
        ' cylinders and of the washer-face annulus.
        rm = CType(Data.Bolts.dw / 1000, Single) 'bolt
        rr = CType(Data.Bolts.tw / 1000, Single) 'washer thickness
        din = CType(Data.Bolts.dn / 1000, Single) 'nut
        rr1 = 0.04

        din2 = CType(Data.Bolts.dn / 1000, Single) 'bolt
        tn = CType(Data.Bolts.tn / 1000, Single) 'nut thickness
        ' Math.Round rounds half values to even, so 44.6 becomes 45 but 44.5 becomes 44. The plate
        ' chamfer and the tilt can then differ slightly from the exact angle that h2 uses.
        angolo = System.Math.Round(Data.Angle)
        tws = CType(Data.Brace.t / 1000, Single)
        ' Mirrors the depth choice made for h so that the bolt layout and the plate chamfer agree
        ' on the same depth.
        If Data.Brace.CHS Then
            wd = CType(Data.Brace.d / 1000, Single)
        ElseIf Data.Brace.U Or Data.Brace.U2 Or Data.Brace.L Or Data.Brace.L2 Then
            wd = CType(Data.Brace.d / 1000, Single)
        Else
            wd = CType(Data.Brace.h / 1000, Single)
        End If
        bd = CType(Data.Brace.b / 1000, Single)
        l1 = 0.3
        ' tf holds the brace's tw and th holds its tf. Usec and tubo receive them in that order,
        ' and the bolt rows use th for Channel and RHS, so changing this mapping moves both the
        ' sections and the bolts.
        tf = CType(Data.Brace.tw / 1000, Single)
        th = CType(Data.Brace.tf / 1000, Single)
        ' Clearance in metres; it widens the plate chamfer to wd + 2·rrc1.
        rrc1 = CType(Data.t / 1000, Single)

        'based on input data
        lb0 = CType(Data.Plate.width / 1000, Single)


        ' Diagonal means an angle section (L or L2) and Channel a U section. These four flags
        ' select every brace-dependent branch below; if none is set, no section routine runs,
        ' bolts get no placement offset and no shank, and passo1 stays 0.
        Dim Diagonal As Boolean = Data.Brace.L Or Data.Brace.L2 'Brace Type
        Dim Channel As Boolean = Data.Brace.U Or Data.Brace.U2 'Brace Type
        Dim RHS As Boolean = Data.Brace.RHS 'Brace Type
        Dim CHS As Boolean = Data.Brace.CHS 'Brace Type

        ' When true, a mirrored copy of the plate, brace and bolts is drawn at y = −hf/2 after the
        ' upper one.
        Dim Type1b As Boolean = Data.type1b 'Brace Type
        ' Doubled sections (L2, U2) call Lsec1 or Usec1 on the near side of the plate as well, and
        ' their bolts clamp two brace thicknesses plus the plate instead of one.
        Dim Type2 As Boolean = Data.Brace.L2 Or Data.Brace.U2 'Brace Type

#End Region

        ' A single quadric for every cylinder and disk in this list; filled style makes the bolts,
        ' nuts, washers and arrow solid.
        Dim quad As Glu.GLUquadric = Glu.gluNewQuadric()
        Glu.gluQuadricDrawStyle(quad, Glu.GLU_FILL)

        Dim lato1 As Single = rrc / 2
        Dim lato2 As Single = h2 / 2
        ' Inner face of a beam flange: the beam web spans y from 0 to als1 and each flange from
        ' als1 to hf/2.
        Dim als1 As Single = hf / 2 - gf
        ' Same split for the column: web from 0 to als2, flange from als2 to hc/2.
        Dim als2 As Single = hc / 2 - gc
        Dim sko As Single = twc / 2
        Dim ska As Single = tw / 2
        ' bdu and g are half flange widths of the beam and the column, so each quadrant below
        ' spans x from 0 to ±bdu or ±g.
        Dim bdu As Single = bp / 2
        Dim g As Single = bp0 / 2
        ' First-row reference across the brace depth: half depth minus the wall (tws) or flange
        ' (th) thickness. skd is used for Channel and RHS, skh for Diagonal and CHS.
        Dim skh As Single = wd / 2 - tws
        Dim skd As Single = wd / 2 - th
        ' Washer outer radius, also the outer edge of the washer-face annulus.
        Dim r1 As Single = rm / 2

        'column
        Gl.glPushMatrix()
        ' Rotating 90° about x maps local (x, y, z) to (x, −z, y). The section drawn in local x-y
        ' therefore lies in x-z, occupying z from −hc to 0, and the ra2 extrusion runs along −y.
        ' The +ra2/2 shift then centres the column stub on y = 0.
        Gl.glTranslatef(0, ra2 / 2, -hc / 2)
        Gl.glRotatef(90, 1, 0, 0)
        ' The column section is built as four mirrored quadrants, each of one flange half and one
        ' web half. This first one is +x, +y: it draws the flange inner face at als2 and the outer
        ' face at hc/2.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3F, 0.3F, 0.3F)
        Gl.glVertex3f(0, als2, 0)
        Gl.glVertex3f(0, als2, ra2)
        Gl.glVertex3f(g, als2, ra2)
        Gl.glVertex3f(g, als2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3F, 0.3F, 0.3F)
        Gl.glVertex3f(0, hc / 2, 0)
        Gl.glVertex3f(0, hc / 2, ra2)
        Gl.glVertex3f(g, hc / 2, ra2)
        Gl.glVertex3f(g, hc / 2, 0)
        Gl.glEnd()

        ' Web side face at x = ska; its mirror at −ska comes in the next quadrant, so together
        ' they give the full web thickness.
        Gl.glColor3f(0.4F, 0.4F, 0.4F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(ska, 0, 0)
        Gl.glVertex3f(ska, 0, ra2)
        Gl.glVertex3f(ska, als2, ra2)
        Gl.glVertex3f(ska, als2, 0)
        Gl.glEnd()

        ' End caps of the web half at z = ra2 and z = 0; the faces at x = 0 are shared with the
        ' mirrored quadrant and never drawn.
        Gl.glColor3f(0.5F, 0.5F, 0.5F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, 0, ra2)
        Gl.glVertex3f(ska, 0, ra2)
        Gl.glVertex3f(ska, als2, ra2)
        Gl.glVertex3f(0, als2, ra2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(ska, 0, 0)
        Gl.glVertex3f(ska, als2, 0)
        Gl.glVertex3f(0, als2, 0)
        Gl.glEnd()

        ' End caps of the flange half, again at both ends of the extrusion.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, als2, ra2)
        Gl.glVertex3f(0, hc / 2, ra2)
        Gl.glVertex3f(g, hc / 2, ra2)
        Gl.glVertex3f(g, als2, ra2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, als2, 0)
        Gl.glVertex3f(0, hc / 2, 0)
        Gl.glVertex3f(g, hc / 2, 0)
        Gl.glVertex3f(g, als2, 0)
        Gl.glEnd()

        ' Flange tip face at x = g. The lighter grey sets the edges apart, because no lighting or
        ' normals are set in this routine.
        Gl.glColor3f(0.55F, 0.55F, 0.55F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(g, als2, ra2)
        Gl.glVertex3f(g, hc / 2, ra2)
        Gl.glVertex3f(g, hc / 2, 0)
        Gl.glVertex3f(g, als2, 0)
        Gl.glEnd()

        ' Quadrant −x, +y: the same faces with x negated. The "-0" literals equal 0 and only keep
        ' the pattern visible.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3F, 0.3F, 0.3F)
        Gl.glVertex3f(-0, als2, 0)
        Gl.glVertex3f(-0, als2, ra2)
        Gl.glVertex3f(-g, als2, ra2)
        Gl.glVertex3f(-g, als2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3F, 0.3F, 0.3F)
        Gl.glVertex3f(-0, hc / 2, 0)
        Gl.glVertex3f(-0, hc / 2, ra2)
        Gl.glVertex3f(-g, hc / 2, ra2)
        Gl.glVertex3f(-g, hc / 2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.4F, 0.4F, 0.4F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-ska, 0, 0)
        Gl.glVertex3f(-ska, 0, ra2)
        Gl.glVertex3f(-ska, als2, ra2)
        Gl.glVertex3f(-ska, als2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.5F, 0.5F, 0.5F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, 0, ra2)
        Gl.glVertex3f(-ska, 0, ra2)
        Gl.glVertex3f(-ska, als2, ra2)
        Gl.glVertex3f(-0, als2, ra2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, 0, 0)
        Gl.glVertex3f(-ska, 0, 0)
        Gl.glVertex3f(-ska, als2, 0)
        Gl.glVertex3f(-0, als2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, als2, ra2)
        Gl.glVertex3f(-0, hc / 2, ra2)
        Gl.glVertex3f(-g, hc / 2, ra2)
        Gl.glVertex3f(-g, als2, ra2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, als2, 0)
        Gl.glVertex3f(-0, hc / 2, 0)
        Gl.glVertex3f(-g, hc / 2, 0)
        Gl.glVertex3f(-g, als2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55F, 0.55F, 0.55F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-g, als2, ra2)
        Gl.glVertex3f(-g, hc / 2, ra2)
        Gl.glVertex3f(-g, hc / 2, 0)
        Gl.glVertex3f(-g, als2, 0)
        Gl.glEnd()

        ' Quadrant −x, −y: both coordinates negated, which completes the lower-left part of the
        ' section.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3F, 0.3F, 0.3F)
        Gl.glVertex3f(-0, -als2, 0)
        Gl.glVertex3f(-0, -als2, ra2)
        Gl.glVertex3f(-g, -als2, ra2)
        Gl.glVertex3f(-g, -als2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3F, 0.3F, 0.3F)
        Gl.glVertex3f(-0, -hc / 2, 0)
        Gl.glVertex3f(-0, -hc / 2, ra2)
        Gl.glVertex3f(-g, -hc / 2, ra2)
        Gl.glVertex3f(-g, -hc / 2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.4F, 0.4F, 0.4F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-ska, -0, 0)
        Gl.glVertex3f(-ska, -0, ra2)
        Gl.glVertex3f(-ska, -als2, ra2)
        Gl.glVertex3f(-ska, -als2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.5F, 0.5F, 0.5F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -0, ra2)
        Gl.glVertex3f(-ska, -0, ra2)
        Gl.glVertex3f(-ska, -als2, ra2)
        Gl.glVertex3f(-0, -als2, ra2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -0, 0)
        Gl.glVertex3f(-ska, -0, 0)
        Gl.glVertex3f(-ska, -als2, 0)
        Gl.glVertex3f(-0, -als2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -als2, ra2)
        Gl.glVertex3f(-0, -hc / 2, ra2)
        Gl.glVertex3f(-g, -hc / 2, ra2)
        Gl.glVertex3f(-g, -als2, ra2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -als2, 0)
        Gl.glVertex3f(-0, -hc / 2, 0)
        Gl.glVertex3f(-g, -hc / 2, 0)
        Gl.glVertex3f(-g, -als2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55F, 0.55F, 0.55F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-g, -als2, ra2)
        Gl.glVertex3f(-g, -hc / 2, ra2)
        Gl.glVertex3f(-g, -hc / 2, 0)
        Gl.glVertex3f(-g, -als2, 0)
        Gl.glEnd()

        ' Quadrant +x, −y closes the section; the same order of faces is used for the beam below.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3F, 0.3F, 0.3F)
        Gl.glVertex3f(0, -als2, 0)
        Gl.glVertex3f(0, -als2, ra2)
        Gl.glVertex3f(g, -als2, ra2)
        Gl.glVertex3f(g, -als2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.3F, 0.3F, 0.3F)
        Gl.glVertex3f(0, -hc / 2, 0)
        Gl.glVertex3f(0, -hc / 2, ra2)
        Gl.glVertex3f(g, -hc / 2, ra2)
        Gl.glVertex3f(g, -hc / 2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.4F, 0.4F, 0.4F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(ska, -0, 0)
        Gl.glVertex3f(ska, -0, ra2)
        Gl.glVertex3f(ska, -als2, ra2)
        Gl.glVertex3f(ska, -als2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.5F, 0.5F, 0.5F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -0, ra2)
        Gl.glVertex3f(ska, -0, ra2)
        Gl.glVertex3f(ska, -als2, ra2)
        Gl.glVertex3f(0, -als2, ra2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -0, 0)
        Gl.glVertex3f(ska, -0, 0)
        Gl.glVertex3f(ska, -als2, 0)
        Gl.glVertex3f(0, -als2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -als2, ra2)
        Gl.glVertex3f(0, -hc / 2, ra2)
        Gl.glVertex3f(g, -hc / 2, ra2)
        Gl.glVertex3f(g, -als2, ra2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -als2, 0)
        Gl.glVertex3f(0, -hc / 2, 0)
        Gl.glVertex3f(g, -hc / 2, 0)
        Gl.glVertex3f(g, -als2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55F, 0.55F, 0.55F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(g, -als2, ra2)
        Gl.glVertex3f(g, -hc / 2, ra2)
        Gl.glVertex3f(g, -hc / 2, 0)
        Gl.glVertex3f(g, -als2, 0)
        Gl.glEnd()
        ' Restores the frame so the beam and the plates are placed from the unrotated origin.
        Gl.glPopMatrix()
        'beam

        Gl.glPushMatrix()
        ' The beam has no transform: its section lies in x-y centred on the origin and is extruded
        ' along +z from 0 to ra1. Its flange outer faces at y = ±hf/2 are where the gusset plates
        ' are placed below.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35F, 0.35F, 0.35F)
        Gl.glVertex3f(0, als1, 0)
        Gl.glVertex3f(0, als1, ra1)
        Gl.glVertex3f(bdu, als1, ra1)
        Gl.glVertex3f(bdu, als1, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35F, 0.35F, 0.35F)
        Gl.glVertex3f(0, hf / 2, 0)
        Gl.glVertex3f(0, hf / 2, ra1)
        Gl.glVertex3f(bdu, hf / 2, ra1)
        Gl.glVertex3f(bdu, hf / 2, 0)
        Gl.glEnd()

        ' Beam web side face at x = sko (half of the beam web thickness twc).
        Gl.glColor3f(0.45F, 0.45F, 0.45F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(sko, 0, 0)
        Gl.glVertex3f(sko, 0, ra1)
        Gl.glVertex3f(sko, als1, ra1)
        Gl.glVertex3f(sko, als1, 0)
        Gl.glEnd()

        ' Web end cap at z = ra1, then the flange end cap. This beam stub draws no caps at z = 0,
        ' unlike the column.
        Gl.glColor3f(0.55F, 0.55F, 0.55F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, 0, ra1)
        Gl.glVertex3f(sko, 0, ra1)
        Gl.glVertex3f(sko, als1, ra1)
        Gl.glVertex3f(0, als1, ra1)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, als1, ra1)
        Gl.glVertex3f(0, hf / 2, ra1)
        Gl.glVertex3f(bdu, hf / 2, ra1)
        Gl.glVertex3f(bdu, als1, ra1)
        Gl.glEnd()

        ' Flange tip at x = bdu, in the lightest shade of the beam.
        Gl.glColor3f(0.6F, 0.6F, 0.6F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(bdu, als1, ra1)
        Gl.glVertex3f(bdu, hf / 2, ra1)
        Gl.glVertex3f(bdu, hf / 2, 0)
        Gl.glVertex3f(bdu, als1, 0)
        Gl.glEnd()

        ' Quadrant −x, +y of the beam, mirroring the one above.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35F, 0.35F, 0.35F)
        Gl.glVertex3f(-0, als1, 0)
        Gl.glVertex3f(-0, als1, ra1)
        Gl.glVertex3f(-bdu, als1, ra1)
        Gl.glVertex3f(-bdu, als1, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35F, 0.35F, 0.35F)
        Gl.glVertex3f(-0, hf / 2, 0)
        Gl.glVertex3f(-0, hf / 2, ra1)
        Gl.glVertex3f(-bdu, hf / 2, ra1)
        Gl.glVertex3f(-bdu, hf / 2, 0)
        Gl.glEnd()


        Gl.glColor3f(0.45F, 0.45F, 0.45F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-sko, 0, 0)
        Gl.glVertex3f(-sko, 0, ra1)
        Gl.glVertex3f(-sko, als1, ra1)
        Gl.glVertex3f(-sko, als1, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55F, 0.55F, 0.55F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, 0, ra1)
        Gl.glVertex3f(-sko, 0, ra1)
        Gl.glVertex3f(-sko, als1, ra1)
        Gl.glVertex3f(-0, als1, ra1)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, als1, ra1)
        Gl.glVertex3f(-0, hf / 2, ra1)
        Gl.glVertex3f(-bdu, hf / 2, ra1)
        Gl.glVertex3f(-bdu, als1, ra1)
        Gl.glEnd()

        Gl.glColor3f(0.6F, 0.6F, 0.6F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-bdu, als1, ra1)
        Gl.glVertex3f(-bdu, hf / 2, ra1)
        Gl.glVertex3f(-bdu, hf / 2, 0)
        Gl.glVertex3f(-bdu, als1, 0)
        Gl.glEnd()

        ' Quadrant −x, −y; together with the next quadrant it builds the lower flange, where the
        ' mirrored plate sits when Type1b is set.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35F, 0.35F, 0.35F)
        Gl.glVertex3f(-0, -als1, 0)
        Gl.glVertex3f(-0, -als1, ra1)
        Gl.glVertex3f(-bdu, -als1, ra1)
        Gl.glVertex3f(-bdu, -als1, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35F, 0.35F, 0.35F)
        Gl.glVertex3f(-0, -hf / 2, 0)
        Gl.glVertex3f(-0, -hf / 2, ra1)
        Gl.glVertex3f(-bdu, -hf / 2, ra1)
        Gl.glVertex3f(-bdu, -hf / 2, 0)
        Gl.glEnd()


        Gl.glColor3f(0.45F, 0.45F, 0.45F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-sko, -0, 0)
        Gl.glVertex3f(-sko, -0, ra1)
        Gl.glVertex3f(-sko, -als1, ra1)
        Gl.glVertex3f(-sko, -als1, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55F, 0.55F, 0.55F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -0, ra1)
        Gl.glVertex3f(-sko, -0, ra1)
        Gl.glVertex3f(-sko, -als1, ra1)
        Gl.glVertex3f(-0, -als1, ra1)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0, -als1, ra1)
        Gl.glVertex3f(-0, -hf / 2, ra1)
        Gl.glVertex3f(-bdu, -hf / 2, ra1)
        Gl.glVertex3f(-bdu, -als1, ra1)
        Gl.glEnd()

        Gl.glColor3f(0.6F, 0.6F, 0.6F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-bdu, -als1, ra1)
        Gl.glVertex3f(-bdu, -hf / 2, ra1)
        Gl.glVertex3f(-bdu, -hf / 2, 0)
        Gl.glVertex3f(-bdu, -als1, 0)
        Gl.glEnd()

        ' Quadrant +x, −y completes the beam section.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35F, 0.35F, 0.35F)
        Gl.glVertex3f(0, -als1, 0)
        Gl.glVertex3f(0, -als1, ra1)
        Gl.glVertex3f(bdu, -als1, ra1)
        Gl.glVertex3f(bdu, -als1, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35F, 0.35F, 0.35F)
        Gl.glVertex3f(0, -hf / 2, 0)
        Gl.glVertex3f(0, -hf / 2, ra1)
        Gl.glVertex3f(bdu, -hf / 2, ra1)
        Gl.glVertex3f(bdu, -hf / 2, 0)
        Gl.glEnd()

        Gl.glColor3f(0.45F, 0.45F, 0.45F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(sko, -0, 0)
        Gl.glVertex3f(sko, -0, ra1)
        Gl.glVertex3f(sko, -als1, ra1)
        Gl.glVertex3f(sko, -als1, 0)
        Gl.glEnd()

        Gl.glColor3f(0.55F, 0.55F, 0.55F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -0, ra1)
        Gl.glVertex3f(sko, -0, ra1)
        Gl.glVertex3f(sko, -als1, ra1)
        Gl.glVertex3f(0, -als1, ra1)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -als1, ra1)
        Gl.glVertex3f(0, -hf / 2, ra1)
        Gl.glVertex3f(bdu, -hf / 2, ra1)
        Gl.glVertex3f(bdu, -als1, ra1)
        Gl.glEnd()

        Gl.glColor3f(0.6F, 0.6F, 0.6F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(bdu, -als1, ra1)
        Gl.glVertex3f(bdu, -hf / 2, ra1)
        Gl.glVertex3f(bdu, -hf / 2, 0)
        Gl.glVertex3f(bdu, -als1, 0)
        Gl.glEnd()

        ' Returns to the origin frame before the upper plate is placed.
        Gl.glPopMatrix()
        ''diagonal external plate 1
        Gl.glPushMatrix()

        ' Start of the brace along the tilted axis. With w = wd + 2·rrc1, it takes the squared
        ' distance of the chamfer corner (h2 − w·cos, rrc) from the plate origin, subtracts w²/4,
        ' takes the square root and subtracts lb0. Example: rrc = 0.3, h2 = 0.3, w = 0.2 at 45°
        ' gives √(0.09 + 0.02514 − 0.01) ≈ 0.3243, so lato3 ≈ 0.0243. A negative radicand makes
        ' Math.Sqrt return NaN.
        Dim lato3 As Single = Sqrt((rrc ^ 2) + (h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180))) ^ 2 - ((wd + 2 * (rrc1)) ^ 2) / 4) - lb0

        ' Centres the plate thickness on x = 0 (its faces lie at ±b0/2) and sets its base on the
        ' upper beam flange at y = hf/2.
        Gl.glTranslatef(b0 / 2, hf / 2, 0)
        ' Plate outline in the y-z plane: an h2 by rrc rectangle whose far corner is cut by a
        ' chamfer from (h2, rrc − w·sin) to (h2 − w·cos, rrc). That edge therefore has length
        ' exactly w, the brace depth plus both clearances.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3F, 0.4F)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, h2, 0)
        Gl.glVertex3f(0, h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
        Gl.glVertex3f(0, h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)), rrc)
        Gl.glVertex3f(0, 0, rrc)
        Gl.glEnd()


        ' The same outline on the other face, b0 away; the four edge faces that follow join the
        ' two faces.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3F, 0.4F)
        Gl.glVertex3f(-b0, 0, 0)
        Gl.glVertex3f(-b0, h2, 0)
        Gl.glVertex3f(-b0, h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
        Gl.glVertex3f(-b0, h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)), rrc)
        Gl.glVertex3f(-b0, 0, rrc)
        Gl.glEnd()

        ' Top edge at y = h2, running from the beam end up to the start of the chamfer.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.4F, 0.5F)
        Gl.glVertex3f(0, h2, 0)
        Gl.glVertex3f(0, h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
        Gl.glVertex3f(-b0, h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
        Gl.glVertex3f(-b0, h2, 0)
        Gl.glEnd()

        ' The chamfered edge, the face the brace end lines up with after the tilt below.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.5F, 0.6F)
        Gl.glVertex3f(0, h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
        Gl.glVertex3f(0, h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)), rrc)
        Gl.glVertex3f(-b0, h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)), rrc)
        Gl.glVertex3f(-b0, h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
        Gl.glEnd()

        ' Far edge at z = rrc. The edges at y = 0 and z = 0, against the beam and at the plate
        ' start, are not drawn.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.4F, 0.5F)
        Gl.glVertex3f(0, 0, rrc)
        Gl.glVertex3f(0, h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)), rrc)
        Gl.glVertex3f(-b0, h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)), rrc)
        Gl.glVertex3f(-b0, 0, rrc)
        Gl.glEnd()
        ' Tilts the frame about x by the brace angle, so local +z runs along the brace. Everything
        ' after this point (brace, arrow, bolts) shares this tilted frame until the outer pop.
        Gl.glRotatef(-angolo, 1, 0, 0)
        If Diagonal Then

            ' Angle and channel sections start at the plate face x = 0, lato3 along the brace; a
            ' Type2 section also gets a second copy on this side.
            Gl.glTranslatef(0, 0, lato3)

            If Type2 Then
                Lsec1(wd, bd, tws, l1)
            End If

            ' Moves across the plate thickness b0 to the other face for the section that every
            ' angle brace has.
            Gl.glTranslatef(-b0, 0, 0)
            Lsec2(wd, bd, tws, l1)

        ElseIf RHS Then
            ' Closed sections (RHS, CHS) are centred on the plate mid-thickness instead of on one
            ' face.
            Gl.glTranslatef(-b0 / 2, 0, lato3)
            tubo(wd, bd, th, tf, l1)
        ElseIf CHS Then
            Gl.glTranslatef(-b0 / 2, 0, lato3)
            Osec(wd / 2, tws, l1, quad)

        ElseIf Channel Then

            ' Same two-sided placement as for angles, with the channel routines and the th/tf
            ' thicknesses.
            Gl.glTranslatef(0, 0, lato3)

            If Type2 Then
                Usec1(wd, bd, th, tf, l1)
            End If

            Gl.glTranslatef(-b0, 0, 0)
            Usec2(wd, bd, th, tf, l1)

        End If

        ' Optional load marker, a green arrow along the brace axis: a shaft of radius 0.01 and
        ' length 0.2 starting 0.05 past l1, then a cone from radius 0.03 down to 0. Its own
        ' push/pop keeps the bolt frame unchanged.
        If loads Then
            Gl.glPushMatrix()
            Gl.glTranslatef(0, 0, l1 + 0.05)
            Gl.glColor3f(0, 1, 0)
            Glu.gluCylinder(quad, 0.01, 0.01, 0.2, 32, 32)
            Gl.glTranslatef(0, 0, 0.2)
            Glu.gluCylinder(quad, 0.03, 0, 0.05, 32, 32)
            Gl.glPopMatrix()
        End If

        'bolts

        Dim rdin As Single = din / 2
        ' rdin2 is the radius of the shank and of the washer hole; rdin, just above, is the radius
        ' of the nut.
        Dim rdin2 As Single = din2 / 2

        ' Rotating 90° about y makes local −x point along the brace (+z before the turn) and local
        ' +z point across the plate (+x before the turn). GLU cylinders, which grow along local z,
        ' then run through the plate and brace thicknesses, and −e1 steps along the brace.
        Gl.glRotatef(90, 0, 1, 0)
        Dim passo1 As Single
        ' Row spacing: the usable depth between e2 and e2tonos is split into Ncols − 1 gaps, so
        ' the last row always ends up e2tonos inside the far inner edge. Example for an angle: wd
        ' = 0.1, tws = 0.01, e2 = e2tonos = 0.03 and Ncols = 3 give passo1 = 0.015, with rows at y
        ' = 0.01, −0.005 and −0.02.
        If Ncols > 1 Then
            If Diagonal Then
                passo1 = (wd - tws - e2 - e2tonos) / (Ncols - 1)
            ElseIf Channel Or RHS Then
                passo1 = (wd - 2 * th - e2 - e2tonos) / (Ncols - 1)
            ElseIf CHS Then
                passo1 = (wd - 2 * tws - e2 - e2tonos) / (Ncols - 1)
            End If
        End If


        'da qui si creano i cilindri che rappresentano i buolni colonna superiore

        Dim passo2 As Single = 0

        ' j counts the interior bolts of a row and k counts the rows; both loops are reused for
        ' the lower plate.
        Dim j As Integer  'cicla sui bulloni
        Dim k As Integer 'cicla sulle piastre


        ' One pass per bolt row. Each row draws a bolt at e1 from the brace start and one at
        ' e1tonos short of lb0, plus Ncols_c − 2 more stepped from the first. An Ncols of 0 draws
        ' no bolts.
        For k = 1 To Ncols

            ' A welded connection leaves the loop on its first pass, so no bolts are drawn on this
            ' plate.
            If Data.WeldedConnection = True Then
                Exit For
            End If

            ' Each bolt is drawn in its own push/pop, so the translations along its shank do not
            ' add up from one bolt to the next.
            Gl.glPushMatrix()

            If Diagonal Then
                ' x places the bolt e1 along the brace, y places the row (moving down by passo2
                ' for each row), and z starts the shank rr1 before the outer face of the brace
                ' wall or flange. For the closed sections the shank starts rr1 before half the
                ' section width, so it passes through both walls.
                Gl.glTranslatef(-e1, skh - e2 - passo2, -rr1 - tws)
            ElseIf Channel Then
                Gl.glTranslatef(-e1, skd - e2 - passo2, -rr1 - tf)
            ElseIf RHS Then
                Gl.glTranslatef(-e1, skd - e2 - passo2, -bd / 2 - rr1)
            ElseIf CHS Then
                Gl.glTranslatef(-e1, skh - e2 - passo2, -wd / 2 - rr1)
            End If
            Gl.glColor3f(0.7F, 0.7F, 0.8F)
            ' Flat cap at the start of the shank.
            Glu.gluDisk(quad, 0, rdin2, 32, 32)

            Gl.glColor3f(0.6F, 0.6F, 0.7F)

            ' Shank length is the clamp length plus rr1 at each end: wd or bd for the closed
            ' sections, and the plate plus two brace thicknesses for angles and channels.
            If CHS Then
                Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(wd + 2 * rr1, Double), 32, 32)
            ElseIf RHS Then
                Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(bd + 2 * rr1, Double), 32, 32)
            ElseIf Channel Then
                Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tf * 2 + 2 * rr1 + b0, Double), 32, 32)
            ElseIf Diagonal Then
                Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tws * 2 + 2 * rr1 + b0, Double), 32, 32)
            End If


            ' Moves to the near nut. With rr = 0.004 and tn = 0.016, the nut spans z 0.02 to 0.036
            ' and the washer 0.036 to 0.04, so the washer ends exactly at rr1, where the clamp
            ' starts.
            Gl.glTranslatef(0, 0, rr1 - rr - tn)

            Gl.glColor3f(0.7F, 0.7F, 0.7F)

            ' Six slices make this cylinder look like a hexagonal nut; the shank and the washers
            ' use 32.
            Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)

            Gl.glColor3f(0.8F, 0.8F, 0.8F)
            Glu.gluDisk(quad, 0, rdin, 6, 6)


            ' Steps past the nut, so the washer cylinder below fills rr1 − rr to rr1.
            Gl.glTranslatef(0, 0, tn) 'gl, teorema traslazione

            Gl.glColor3f(0.5F, 0.5F, 0.5F)
            Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)
            Gl.glColor3f(0.6F, 0.6F, 0.7F)

            ' Washer face as a ring from the shank radius rdin2 out to r1, leaving the shank
            ' visible through it.
            Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)

            ' Jumps from the start of the near washer over its thickness rr plus the clamp length
            ' T, so the far washer starts at rr1 + T. T is wd, bd, or b0 plus one or two brace
            ' thicknesses depending on Type2.
            If CHS Then
                Gl.glTranslatef(0, 0, rr + wd)
            ElseIf RHS Then
                Gl.glTranslatef(0, 0, rr + bd)
            ElseIf Channel Then
                ' Single channels clamp one flange plus the plate while the shank length above
                ' still counts two flanges, so the closing cap at the end sits tf short of the
                ' shank end; angles behave the same way with tws.
                If Type2 Then
                    Gl.glTranslatef(0, 0, rr + 2 * tf + b0)
                Else
                    Gl.glTranslatef(0, 0, rr + tf + b0)

                End If
            ElseIf Diagonal Then

                If Type2 Then
                    Gl.glTranslatef(0, 0, rr + 2 * tws + b0)
                Else
                    Gl.glTranslatef(0, 0, rr + tws + b0)

                End If
            End If

            ' Far washer, then its ring face, the far nut and the nut cap; this mirrors the near
            ' side in reverse order.
            Gl.glColor3f(0.5F, 0.5F, 0.5F)
            Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)


            Gl.glTranslatef(0, 0, rr)

            Gl.glColor3f(0.6F, 0.6F, 0.7F)

            Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)
            Gl.glColor3f(0.7F, 0.7F, 0.7F)
            Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)
            Gl.glTranslatef(0, 0, tn)
            Gl.glColor3f(0.8F, 0.8F, 0.8F)
            Glu.gluDisk(quad, 0, rdin, 6, 6)


            ' From the nut end at rr1 + T + rr + tn, this step reaches 2·rr1 + T, the far end of
            ' the clamp plus rr1, where the closing shank cap is drawn.
            Gl.glTranslatef(0, 0, rr1 - rr - tn)

            Gl.glColor3f(0.7F, 0.7F, 0.8F)
            Glu.gluDisk(quad, 0, rdin2, 32, 32)
            Gl.glPopMatrix()


            ' Second end bolt of the same row, at the far end of the bolt field; apart from its x,
            ' everything is the same as the first bolt.
            Gl.glPushMatrix()
            If Diagonal Then
                Gl.glTranslatef(-lb0 + e1tonos, skh - e2 - passo2, -rr1 - tws)
            ElseIf Channel Then
                Gl.glTranslatef(-lb0 + e1tonos, skd - e2 - passo2, -rr1 - tf)
            ElseIf RHS Then
                Gl.glTranslatef(-lb0 + e1tonos, skd - e2 - passo2, -bd / 2 - rr1)
            ElseIf CHS Then
                Gl.glTranslatef(-lb0 + e1tonos, skh - e2 - passo2, -wd / 2 - rr1)
            End If
            Gl.glColor3f(0.7F, 0.7F, 0.8F)
            Glu.gluDisk(quad, 0, rdin2, 32, 32)

            Gl.glColor3f(0.6F, 0.6F, 0.7F)
            If CHS Then
                Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(wd + 2 * rr1, Double), 32, 32)
            ElseIf RHS Then
                Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(bd + 2 * rr1, Double), 32, 32)
            ElseIf Channel Then
                Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tf * 2 + 2 * rr1 + b0, Double), 32, 32)
            ElseIf Diagonal Then
                Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tws * 2 + 2 * rr1 + b0, Double), 32, 32)
            End If

            Gl.glTranslatef(0, 0, rr1 - rr - tn)

            Gl.glColor3f(0.7F, 0.7F, 0.7F)
            Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)

            Gl.glColor3f(0.8F, 0.8F, 0.8F)
            Glu.gluDisk(quad, 0, rdin, 6, 6)


            Gl.glTranslatef(0, 0, tn) 'gl, teorema traslazione

            Gl.glColor3f(0.5F, 0.5F, 0.5F)
            Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)
            Gl.glColor3f(0.6F, 0.6F, 0.7F)

            Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)

            If CHS Then
                Gl.glTranslatef(0, 0, rr + wd)
            ElseIf RHS Then
                Gl.glTranslatef(0, 0, rr + bd)
            ElseIf Channel Then

                If Type2 Then
                    Gl.glTranslatef(0, 0, rr + 2 * tf + b0)
                Else
                    Gl.glTranslatef(0, 0, rr + tf + b0)
                End If
            ElseIf Diagonal Then

                If Type2 Then
                    Gl.glTranslatef(0, 0, rr + 2 * tws + b0)
                Else
                    Gl.glTranslatef(0, 0, rr + tws + b0)

                End If
            End If

            Gl.glColor3f(0.5F, 0.5F, 0.5F)
            Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)


            Gl.glTranslatef(0, 0, rr)

            Gl.glColor3f(0.6F, 0.6F, 0.7F)

            Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)
            Gl.glColor3f(0.7F, 0.7F, 0.7F)
            Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)
            Gl.glTranslatef(0, 0, tn)
            Gl.glColor3f(0.8F, 0.8F, 0.8F)
            Glu.gluDisk(quad, 0, rdin, 6, 6)


            Gl.glTranslatef(0, 0, rr1 - rr - tn)

            Gl.glColor3f(0.7F, 0.7F, 0.8F)
            Glu.gluDisk(quad, 0, rdin2, 32, 32)

            Gl.glPopMatrix()

            ' Spacing along a row between the two end bolts. Example: lb0 = 0.3, e1 = e1tonos =
            ' 0.05 and Ncols_c = 4 give ≈ 0.0667, so the bolts fall at x = −0.05, −0.1167, −0.1833
            ' and −0.25. With Ncols_c of 1 or 2 the spacing stays 0 or goes unused.
            Dim ltotscal As Single = 0
            If Ncols_c > 1 Then
                ltotscal = (lb0 - e1 - e1tonos) / (Ncols_c - 1)
            End If


            Dim lp2tot As Single = 0

            ' Interior bolts only: for Ncols_c ≤ 2 the range is empty, and the row keeps just its
            ' two end bolts.
            For j = 1 To Ncols_c - 2 'cicla sui bulloni
                If Data.WeldedConnection = True Then
                    Exit For
                End If

                ' Accumulated before drawing, so the first interior bolt sits one spacing past e1
                ' instead of on top of the first end bolt.
                lp2tot += ltotscal

                Gl.glPushMatrix()
                If Diagonal Then
                    Gl.glTranslatef(-e1 - lp2tot, skh - e2 - passo2, -rr1 - tws)
                ElseIf Channel Then
                    Gl.glTranslatef(-e1 - lp2tot, skd - e2 - passo2, -rr1 - tf)
                ElseIf RHS Then
                    Gl.glTranslatef(-e1 - lp2tot, skd - e2 - passo2, -bd / 2 - rr1)
                ElseIf CHS Then
                    Gl.glTranslatef(-e1 - lp2tot, skh - e2 - passo2, -rr1 - wd / 2)
                End If
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quad, 0, rdin2, 32, 32)

                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                If CHS Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(wd + 2 * rr1, Double), 32, 32)
                ElseIf RHS Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(bd + 2 * rr1, Double), 32, 32)
                ElseIf Channel Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tf * 2 + 2 * rr1 + b0, Double), 32, 32)
                ElseIf Diagonal Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tws * 2 + 2 * rr1 + b0, Double), 32, 32)
                End If

                Gl.glTranslatef(0, 0, rr1 - rr - tn)

                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)

                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quad, 0, rdin, 6, 6)


                Gl.glTranslatef(0, 0, tn) 'gl, teorema traslazione

                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)

                Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)

                If CHS Then
                    Gl.glTranslatef(0, 0, rr + wd)
                ElseIf RHS Then
                    Gl.glTranslatef(0, 0, rr + bd)
                ElseIf Channel Then

                    If Type2 Then
                        Gl.glTranslatef(0, 0, rr + 2 * tf + b0)
                    Else
                        Gl.glTranslatef(0, 0, rr + tf + b0)
                    End If
                ElseIf Diagonal Then

                    If Type2 Then
                        Gl.glTranslatef(0, 0, rr + 2 * tws + b0)
                    Else
                        Gl.glTranslatef(0, 0, rr + tws + b0)
                    End If
                End If

                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)


                Gl.glTranslatef(0, 0, rr)

                Gl.glColor3f(0.6F, 0.6F, 0.7F)

                Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)
                Gl.glTranslatef(0, 0, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quad, 0, rdin, 6, 6)


                Gl.glTranslatef(0, 0, rr1 - rr - tn)

                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quad, 0, rdin2, 32, 32)

                Gl.glPopMatrix()
            Next

            ' Moves the next row down by one spacing; passo2 keeps the total after the loop, which
            ' is why the lower plate resets it.
            passo2 = passo2 + passo1
        Next


        'inferiore destro cilindro
        Gl.glPopMatrix()

        ' Mirrored plate, brace and bolts on the lower beam flange; the steps match the upper
        ' group with y negated and the tilt reversed.
        If Type1b Then 'BOLLONI TIPO 1


            Gl.glPushMatrix()
            ' Base of the mirrored plate on the lower flange face at y = −hf/2; the plate
            ' thickness stays centred on x = 0.
            Gl.glTranslatef(b0 / 2, -hf / 2, 0)

            ' Same pentagon as the upper plate with every y negated, so the chamfer points down.
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3F, 0.4F)
            Gl.glVertex3f(0, 0, 0)
            Gl.glVertex3f(0, -h2, 0)
            Gl.glVertex3f(0, -h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
            Gl.glVertex3f(0, -(h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180))), rrc)
            Gl.glVertex3f(0, 0, rrc)
            Gl.glEnd()


            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.3F, 0.4F)
            Gl.glVertex3f(-b0, 0, 0)
            Gl.glVertex3f(-b0, -h2, 0)
            Gl.glVertex3f(-b0, -h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
            Gl.glVertex3f(-b0, (-(h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)))), rrc)
            Gl.glVertex3f(-b0, 0, rrc)
            Gl.glEnd()


            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.4F, 0.5F)
            Gl.glVertex3f(0, -h2, 0)
            Gl.glVertex3f(0, -h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
            Gl.glVertex3f(-b0, -h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
            Gl.glVertex3f(-b0, -h2, 0)
            Gl.glEnd()

            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.5F, 0.6F)
            Gl.glVertex3f(0, -h2, rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180)))
            Gl.glVertex3f(0, (-(h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)))), rrc)
            Gl.glVertex3f(-b0, (-(h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)))), rrc)
            Gl.glVertex3f(-b0, -h2, (rrc - (wd + 2 * (rrc1)) * Sin(((angolo * PI) / 180))))
            Gl.glEnd()



            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(0, 0.4F, 0.5F)
            Gl.glVertex3f(0, 0, rrc)
            Gl.glVertex3f(0, (-(h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)))), rrc)
            Gl.glVertex3f(-b0, (-(h2 - (wd + 2 * (rrc1)) * Cos(((angolo * PI) / 180)))), rrc)
            Gl.glVertex3f(-b0, 0, rrc)
            Gl.glEnd()
            ' Positive angle, the opposite of the upper −angolo, so this brace tilts downward
            ' symmetrically.
            Gl.glRotatef(angolo, 1, 0, 0)
            If Diagonal Then

                Gl.glTranslatef(0, 0, lato3)

                If Type2 Then
                    Lsec1(wd, bd, tws, l1)
                End If

                Gl.glTranslatef(-b0, 0, 0)
                Lsec2(wd, bd, tws, l1)

            ElseIf RHS Then
                Gl.glTranslatef(-b0 / 2, 0, lato3)
                tubo(wd, bd, th, tf, l1)
            ElseIf CHS Then
                Gl.glTranslatef(-b0 / 2, 0, lato3)
                Osec(wd / 2, tws, l1, quad)

            ElseIf Channel Then

                Gl.glTranslatef(0, 0, lato3)

                If Type2 Then
                    Usec1(wd, bd, th, tf, l1)
                End If

                Gl.glTranslatef(-b0, 0, 0)
                Usec2(wd, bd, th, tf, l1)

            End If

            If loads Then
                Gl.glPushMatrix()
                Gl.glTranslatef(0, 0, l1 + 0.05)
                Gl.glColor3f(0, 1, 0)
                Glu.gluCylinder(quad, 0.01, 0.01, 0.2, 32, 32)
                Gl.glTranslatef(0, 0, 0.2)
                Glu.gluCylinder(quad, 0.03, 0, 0.05, 32, 32)
                Gl.glPopMatrix()
            End If

            ' Same 90° turn about y as above, so the bolt shanks run across the plate again.
            Gl.glRotatef(90, 0, 1, 0)

            ' Recomputed with the same formula and inputs, so passo1 has the same value as for the
            ' upper plate.
            If Ncols > 1 Then
                If Diagonal Then
                    passo1 = (wd - tws - e2 - e2tonos) / (Ncols - 1)
                ElseIf Channel Or RHS Then
                    passo1 = (wd - 2 * th - e2 - e2tonos) / (Ncols - 1)
                ElseIf CHS Then
                    passo1 = (wd - 2 * tws - e2 - e2tonos) / (Ncols - 1)
                End If


            End If

            ' Without this reset the lower rows would start Ncols·passo1 down, where the upper
            ' loop left passo2.
            passo2 = 0

            ' Same row loop as above; it also ends at once for welded connections.
            For k = 1 To Ncols  'loop sulle piastre
                If Data.WeldedConnection = True Then
                    Exit For
                End If

                Gl.glPushMatrix()
                If Diagonal Then
                    ' Each row offset is negated as a whole, which mirrors the upper bolt grid
                    ' about y = 0; the brace-direction x and the shank-start z are unchanged.
                    Gl.glTranslatef(-e1, -(skh - e2 - passo2), -rr1 - tws)
                ElseIf Channel Then
                    Gl.glTranslatef(-e1, -(skd - e2 - passo2), -rr1 - tf)
                ElseIf RHS Then
                    Gl.glTranslatef(-e1, -(skd - e2 - passo2), -bd / 2 - rr1)
                ElseIf CHS Then
                    Gl.glTranslatef(-e1, -(skh - e2 - passo2), -wd / 2 - rr1)
                End If
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quad, 0, rdin2, 32, 32)

                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                If CHS Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(wd + 2 * rr1, Double), 32, 32)
                ElseIf RHS Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(bd + 2 * rr1, Double), 32, 32)
                ElseIf Channel Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tf * 2 + 2 * rr1 + b0, Double), 32, 32)
                ElseIf Diagonal Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tws * 2 + 2 * rr1 + b0, Double), 32, 32)
                End If

                Gl.glTranslatef(0, 0, rr1 - rr - tn)

                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)

                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quad, 0, rdin, 6, 6)


                Gl.glTranslatef(0, 0, tn) 'gl, teorema traslazione

                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)

                Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)

                If CHS Then
                    Gl.glTranslatef(0, 0, rr + wd)
                ElseIf RHS Then
                    Gl.glTranslatef(0, 0, rr + bd)
                ElseIf Channel Then

                    If Type2 Then
                        Gl.glTranslatef(0, 0, rr + 2 * tf + b0)
                    Else
                        Gl.glTranslatef(0, 0, rr + tf + b0)
                    End If
                ElseIf Diagonal Then

                    If Type2 Then
                        Gl.glTranslatef(0, 0, rr + 2 * tws + b0)
                    Else
                        Gl.glTranslatef(0, 0, rr + tws + b0)
                    End If
                End If

                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)


                Gl.glTranslatef(0, 0, rr)

                Gl.glColor3f(0.6F, 0.6F, 0.7F)

                Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)
                Gl.glTranslatef(0, 0, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quad, 0, rdin, 6, 6)


                Gl.glTranslatef(0, 0, rr1 - rr - tn)

                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quad, 0, rdin2, 32, 32)
                Gl.glPopMatrix()

                ' Far end bolt of the mirrored row.
                Gl.glPushMatrix()
                If Diagonal Then
                    Gl.glTranslatef(-lb0 + e1tonos, -(skh - e2 - passo2), -rr1 - tws)
                ElseIf Channel Then
                    Gl.glTranslatef(-lb0 + e1tonos, -(skd - e2 - passo2), -rr1 - tf)
                ElseIf RHS Then
                    Gl.glTranslatef(-lb0 + e1tonos, -(skd - e2 - passo2), -bd / 2 - rr1)
                ElseIf CHS Then
                    Gl.glTranslatef(-lb0 + e1tonos, -(skh - e2 - passo2), -wd / 2 - rr1)
                End If
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quad, 0, rdin2, 32, 32)

                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                If CHS Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(wd + 2 * rr1, Double), 32, 32)
                ElseIf RHS Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(bd + 2 * rr1, Double), 32, 32)
                ElseIf Channel Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tf * 2 + 2 * rr1 + b0, Double), 32, 32)
                ElseIf Diagonal Then
                    Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tws * 2 + 2 * rr1 + b0, Double), 32, 32)
                End If


                Gl.glTranslatef(0, 0, rr1 - rr - tn)

                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)

                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quad, 0, rdin, 6, 6)


                Gl.glTranslatef(0, 0, tn) 'gl, teorema traslazione

                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)

                Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)

                If CHS Then
                    Gl.glTranslatef(0, 0, rr + wd)
                ElseIf RHS Then
                    Gl.glTranslatef(0, 0, rr + bd)
                ElseIf Channel Then

                    If Type2 Then
                        Gl.glTranslatef(0, 0, rr + 2 * tf + b0)
                    Else
                        Gl.glTranslatef(0, 0, rr + tf + b0)
                    End If
                ElseIf Diagonal Then

                    If Type2 Then
                        Gl.glTranslatef(0, 0, rr + 2 * tws + b0)
                    Else
                        Gl.glTranslatef(0, 0, rr + tws + b0)
                    End If
                End If

                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)


                Gl.glTranslatef(0, 0, rr)

                Gl.glColor3f(0.6F, 0.6F, 0.7F)

                Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)
                Gl.glTranslatef(0, 0, tn)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quad, 0, rdin, 6, 6)


                Gl.glTranslatef(0, 0, rr1 - rr - tn)

                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quad, 0, rdin2, 32, 32)
                Gl.glPopMatrix()


                ' Same spacing as ltotscal, recomputed for each row of the lower plate.
                Dim ltotscal1 As Single = 0
                If Ncols_c > 1 Then
                    ltotscal1 = (lb0 - e1 - e1tonos) / (Ncols_c - 1)
                End If

                Dim lp2tot1 As Single = 0

                For j = 1 To Ncols_c - 2 'cicla sui bulloni
                    If Data.WeldedConnection = True Then
                        Exit For
                    End If

                    lp2tot1 += ltotscal1
                    Gl.glPushMatrix()
                    If Diagonal Then
                        Gl.glTranslatef(-e1 - lp2tot1, -(skh - e2 - passo2), -rr1 - tws)
                    ElseIf Channel Then
                        Gl.glTranslatef(-e1 - lp2tot1, -(skd - e2 - passo2), -rr1 - tf)
                    ElseIf RHS Then
                        Gl.glTranslatef(-e1 - lp2tot1, -(skd - e2 - passo2), -bd / 2 - rr1)
                    ElseIf CHS Then
                        Gl.glTranslatef(-e1 - lp2tot1, -(skh - e2 - passo2), -rr1 - wd / 2)
                    End If
                    Gl.glColor3f(0.7F, 0.7F, 0.8F)
                    Glu.gluDisk(quad, 0, rdin2, 32, 32)

                    Gl.glColor3f(0.6F, 0.6F, 0.7F)
                    If CHS Then
                        Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(wd + 2 * rr1, Double), 32, 32)
                    ElseIf RHS Then
                        Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(bd + 2 * rr1, Double), 32, 32)
                    ElseIf Channel Then
                        Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tf * 2 + 2 * rr1 + b0, Double), 32, 32)
                    ElseIf Diagonal Then
                        Glu.gluCylinder(quad, CType(rdin2, Double), CType(rdin2, Double), CType(tws * 2 + 2 * rr1 + b0, Double), 32, 32)
                    End If

                    Gl.glTranslatef(0, 0, rr1 - rr - tn)

                    Gl.glColor3f(0.7F, 0.7F, 0.7F)
                    Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)

                    Gl.glColor3f(0.8F, 0.8F, 0.8F)
                    Glu.gluDisk(quad, 0, rdin, 6, 6)


                    Gl.glTranslatef(0, 0, tn) 'gl, teorema traslazione

                    Gl.glColor3f(0.5F, 0.5F, 0.5F)
                    Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)
                    Gl.glColor3f(0.6F, 0.6F, 0.7F)

                    Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)

                    If CHS Then
                        Gl.glTranslatef(0, 0, rr + wd)
                    ElseIf RHS Then
                        Gl.glTranslatef(0, 0, rr + bd)
                    ElseIf Channel Then

                        If Type2 Then
                            Gl.glTranslatef(0, 0, rr + 2 * tf + b0)
                        Else
                            Gl.glTranslatef(0, 0, rr + tf + b0)
                        End If
                    ElseIf Diagonal Then

                        If Type2 Then
                            Gl.glTranslatef(0, 0, rr + 2 * tws + b0)
                        Else
                            Gl.glTranslatef(0, 0, rr + tws + b0)
                        End If
                    End If

                    Gl.glColor3f(0.5F, 0.5F, 0.5F)
                    Glu.gluCylinder(quad, CType(r1, Double), CType(r1, Double), CType(rr, Double), 32, 32)


                    Gl.glTranslatef(0, 0, rr)

                    Gl.glColor3f(0.6F, 0.6F, 0.7F)

                    Glu.gluDisk(quad, CType(rdin2, Double), CType(r1, Double), 32, 32)
                    Gl.glColor3f(0.7F, 0.7F, 0.7F)
                    Glu.gluCylinder(quad, CType(rdin, Double), CType(rdin, Double), CType(tn, Double), 6, 6)
                    Gl.glTranslatef(0, 0, tn)
                    Gl.glColor3f(0.8F, 0.8F, 0.8F)
                    Glu.gluDisk(quad, 0, rdin, 6, 6)


                    Gl.glTranslatef(0, 0, rr1 - rr - tn)

                    Gl.glColor3f(0.7F, 0.7F, 0.8F)
                    Glu.gluDisk(quad, 0, rdin2, 32, 32)


                    Gl.glPopMatrix()

                Next


                ' Advances to the next mirrored row, one spacing further from the beam.
                passo2 = passo2 + passo1


            Next
            ' Closes the lower plate frame opened at the start of this block.
            Gl.glPopMatrix()


        End If

        ' Closes the display list; every push inside it is matched by a pop, so the matrix stack
        ' is back where it was before the list started.
        Gl.glEndList()
        ' The list already holds the primitives this quadric emitted, so deleting it now leaves
        ' the recorded geometry unchanged.
        Glu.gluDeleteQuadric(quad)
        Data = Nothing

    End Sub


#End Region

End Module
