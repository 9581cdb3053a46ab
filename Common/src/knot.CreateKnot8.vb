' Records into the display list KnotDisplayList an OpenGL model of a bracing joint: a short I-beam
' piece, two gusset plates beneath it, a brace on each plate leaning the opposite way at the
' connection angle, and the bolts fastening each brace to its plate. Sizes come from the
' BracingData of the module-level connection, divided by 1000, beside fixed lengths written
' directly in drawing units. The second side repeats the first mirrored about z = 0, so a change
' to one side needs the matching change in the other. One GLU quadric serves every cylinder and
' disk and is deleted after the list closes.
Imports Tao.OpenGl
Imports Tao.Platform.Windows
Imports DXFExport
Imports EvlaVo

Partial Module knot

    ''' <summary>
    ''' Compiles the joint with GL_COMPILE, so nothing is drawn now. The stored commands, matrix
    ''' pushes and pops included, run later against whatever modelview is current when the caller
    ''' executes KnotDisplayList, and compiling again replaces what that list held. The beam runs
    ''' along z with y up, and both gusset plates lie in the y-z plane around x = 0, one on each
    ''' side of z = 0. The brace sections come from Lsec1, Lsec2, Usec1, Usec2, tubo and Osec, each
    ''' called in the frame set up just before it.
    ''' </summary>
    Public Sub CreateKnot8(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)

        ' CType raises InvalidCastException if connection holds some other type, and a Nothing
        ' connection fails on .Data. Either way this happens before glNewList, so no half-compiled
        ' list is left open. Every size below is read through this one local.
        Dim ConnData As BracingData = CType(connection, BracingConnection).Data

        '--------------------------
        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)
        '--------------------------

        Dim radangle, tanangle, cosangle, sinangle As Double
        ' Both stay in ConnData's input units: brace_D is the brace depth plus t on each side, and
        ' beam_tangent is built from it before being divided by 1000 into beam_tangent1.
        Dim brace_D, beam_tangent As Double
        ' c is ConnData.t scaled, so brace_height + 2c in the plate outline and in LinearOffset is
        ' the scaled counterpart of brace_D.
        Dim bolt_projection, c As Single

        Dim column_flange_thickness, beam_flange_thickness, brace_flange_thickness As Single
        Dim beam_height, column_height As Single
        ' beam_tangent1 is the gusset's extent along z from z = 0 and beam_tangent2 its depth
        ' below the beam; column_tangent1 is the fixed 0.4 length of the beam piece, centred on z
        ' = 0.
        Dim beam_tangent1, column_tangent1, column_tangent2, beam_tangent2 As Single
        Dim column_web_thickness, beam_web_thickness, brace_web_thickness As Single
        Dim beam_width, column_width As Single
        ' e1 and e1tonos place the first and last bolt of a row along the brace, measured in from
        ' the two ends of Plate_width; e2 and e2tonos place the first and last row across the
        ' brace depth.
        Dim plate_to_column_edge_distance, plate_to_beam_edge_distance, plate_to_column_edge_distance_notched, plate_to_beam_edge_distance_notched As Single
        Dim bolt_diameter, nut_thickness As Single
        ' Each bolt is drawn as two shank pieces, one under each nut, and each piece has this
        ' length.
        Dim bolt_length As Single
        Dim bolt_rows, bolt_columns As Integer
        ' Both come from Bolts.dn, so the washer and sleeve radius R4x equals the nut radius, and
        ' the ring drawn at each nut face spans from the shank radius P2 to that same radius.
        Dim nut_diameter, column_nut_diameter As Single
        ' brace_height is the depth over which rows are spread: d for CHS, channel and angle
        ' sections, and h for any other. brace_depth is Brace.t, used as the CHS wall and the
        ' angle leg thickness.
        Dim brace_height, brace_width, brace_depth As Single
        ' Fixed drawn length of each brace stub. On the first side it is also part of the brace
        ' shift and is taken back out in every bolt position there.
        Dim brace_length As Single
        Dim plate_thickness As Single
        ' Plate_width is the bolted length along the brace: bolts run from e1 after its near end
        ' to e1tonos before its far end.
        Dim LinearOffset, Plate_width As Single
        ' An Integer, so a fractional Angle is rounded on assignment. Rotations and plate corners
        ' use this value, while beam_tangent uses ConnData.Angle as given.
        Dim brace_angle As Integer
        ' The section is chosen by the order Lips, Rhs, Chs, Ulips in every If chain below, so
        ' when more than one flag is true the earlier one wins. With none set, no brace is drawn
        ' and the bolts get no position, sleeve or gap shift.
        Dim Ulips, Rhs, Chs As Boolean
        Dim Lips As Boolean
        ' True for the doubled angle (L2) or channel (U2). It adds the Lsec1 or Usec1 call and
        ' widens the bolt gap to two section thicknesses.
        Dim Lips2 As Boolean
        Dim GussetLess As Boolean

        ' Declared without As, so these are Object and their arithmetic is late-bound; values are
        ' converted when passed to Single parameters.
        Dim K, I1, R1, R2, R3, Q2, P2, R4x, half_web
        Dim nut_radius

        Dim i, col As Integer
        ' yoffset restarts at 0 for each side and grows by yspacing per row; xoffset and xoffset2
        ' restart at 0 for each row.
        Dim yspacing, yoffset
        Dim xspacing, xoffset, xspacing2, xoffset2

        '********************************************************************************************************************************
        'Connection
        '********************************************************************************************************************************

        bolt_rows = ConnData.Plate.Rows
        ' Each row always draws a first and a last bolt, plus Columns − 2 between them, so 0, 1 or
        ' 2 columns all show two bolts per row.
        bolt_columns = ConnData.Plate.Columns
        ' Every ConnData length is divided by 1000 into the drawing's units, the same units as
        ' fixed values such as 0.4, 0.3 and 0.04.
        plate_thickness = ConnData.Plate.thickness / 1000.0
        radangle = ConnData.Angle / 180.0 * Math.PI
        tanangle = Math.Tan(radangle)
        cosangle = Math.Cos(radangle)
        sinangle = Math.Sin(radangle)

        'adjust for square and circular section
        If ConnData.Brace.CHS Then
            ' CHS, channel and angle sections take their depth from d and every other section from
            ' h; brace_height makes the same choice after scaling.
            brace_D = ConnData.Brace.d
        ElseIf ConnData.Brace.U Or ConnData.Brace.U2 Or ConnData.Brace.L Or ConnData.Brace.L2 Then
            brace_D = ConnData.Brace.d

        Else
            brace_D = ConnData.Brace.h

        End If
        ' t is added on each side in input units; after scaling, the same depth reappears as
        ' brace_height + 2c.
        brace_D = brace_D + 2 * ConnData.t

        ' With a = Angle, β = 90 − a and D = brace_D, this is D·cos β + tan β·(s2 − D/(2 sin β)).
        ' For a = 45, D = 220 and s2 = 400, D·cos β and D/(2 sin β) are both 155.56, giving 155.56
        ' + 1·244.44 = 400, so at 45° the plate is as wide along z as it is deep. At a = 90, sin β
        ' is 0, the division gives infinity and tan 0 times it gives NaN, which then reaches the
        ' plate corners.
        beam_tangent = brace_D * Math.Cos((90 - ConnData.Angle) * Math.PI / 180.0) + Math.Tan((90 - ConnData.Angle) * Math.PI / 180.0) * (ConnData.s2 - brace_D / (2 * Math.Sin((90 - ConnData.Angle) * Math.PI / 180.0)))
        beam_tangent1 = beam_tangent / 1000.0
        beam_tangent2 = ConnData.s2 / 1000.0
        beam_flange_thickness = ConnData.Beam.tf / 1000.0
        column_flange_thickness = ConnData.Column.tf / 1000.0
        beam_height = ConnData.Beam.h / 1000.0
        column_height = ConnData.Column.h / 1000.0
        ' Through every column_tangent1 / 2 below, the beam piece spans z from −0.2 to +0.2.
        column_tangent1 = 0.4
        column_tangent2 = 0.8

        beam_web_thickness = ConnData.Beam.tw / 1000.0
        column_web_thickness = ConnData.Column.tw / 1000.0
        beam_width = ConnData.Beam.b / 1000.0
        column_width = ConnData.Column.b / 1000.0
        plate_to_column_edge_distance = ConnData.Plate.e1 / 1000.0
        plate_to_column_edge_distance_notched = ConnData.Plate.e1tonos / 1000.0
        plate_to_beam_edge_distance = ConnData.Plate.e2 / 1000.0
        plate_to_beam_edge_distance_notched = ConnData.Plate.e2tonos / 1000.0
        bolt_diameter = ConnData.Bolts.dw / 1000.0
        bolt_length = ConnData.Bolts.tw / 1000.0
        nut_diameter = ConnData.Bolts.dn / 1000.0
        ' Clearance added on each side beyond the clamped material; both the first-washer offset
        ' and the sleeve length include it.
        bolt_projection = 0.04
        column_nut_diameter = ConnData.Bolts.dn / 1000.0
        nut_thickness = ConnData.Bolts.tn / 1000.0
        brace_angle = ConnData.Angle
        brace_depth = ConnData.Brace.t / 1000.0

        If ConnData.Brace.CHS Then
            brace_height = ConnData.Brace.d / 1000.0
        ElseIf ConnData.Brace.U Or ConnData.Brace.U2 Or ConnData.Brace.L Or ConnData.Brace.L2 Then
            brace_height = ConnData.Brace.d / 1000.0
        Else
            brace_height = ConnData.Brace.h / 1000.0
        End If

        ' For RHS the bolt passes across the tube, so b sets its sleeve and gap, while CHS uses
        ' the diameter d through brace_height.
        brace_width = ConnData.Brace.b / 1000.0
        brace_length = 0.3
        brace_web_thickness = ConnData.Brace.tw / 1000.0
        brace_flange_thickness = ConnData.Brace.tf / 1000.0
        c = ConnData.t / 1000
        Plate_width = ConnData.Plate.width / 1000
        Lips = ConnData.Brace.L Or ConnData.Brace.L2
        Ulips = ConnData.Brace.U Or ConnData.Brace.U2
        Rhs = ConnData.Brace.RHS
        Chs = ConnData.Brace.CHS
        GussetLess = ConnData.Type1b
        Lips2 = ConnData.Brace.L2 Or ConnData.Brace.U2

        ' One quadric for every GLU call below, drawn filled. It has to live until the last bolt
        ' is drawn, and it is deleted after glEndList.
        Dim q As Glu.GLUquadric
        q = Glu.gluNewQuadric()
        Glu.gluQuadricDrawStyle(q, Glu.GLU_FILL)

        '********************************************************************************************************************

        K = beam_tangent1 / 2
        I1 = beam_tangent2 / 2
        ' R1 is the flange inner face measured from the beam centre: each flange spans R1 to
        ' beam_height/2 and the web spans 0 to R1 on each side. R2 is the half width and half_web
        ' is half the web thickness.
        R1 = beam_height / 2 - beam_flange_thickness
        half_web = beam_web_thickness / 2
        R2 = beam_width / 2
        P2 = bolt_diameter / 2
        ' R3 and Q2 put the inner face of the brace wall (by t) or flange (by tf) at y = −R3 or
        ' −Q2 in the bolt frame; the first bolt row sits e2 above that face.
        R3 = brace_height / 2 - brace_depth
        Q2 = brace_height / 2 - brace_flange_thickness

        'Beam
        '------------------------------

        Gl.glPushMatrix()

        'top right
        Gl.glBegin(Gl.GL_POLYGON)
        ' Each quadrant is an open shell of eight quads: the flange inner face at R1, the flange
        ' outer face at beam_height/2, the web face at half_web, the web and flange end caps at z
        ' = ±0.2, and the flange edge at R2. Faces turned the same way share a grey. A polygon
        ' with no glColor3f of its own takes the last colour set, so moving a block changes its
        ' shade.
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0, R1, -column_tangent1 / 2)
        Gl.glVertex3f(0, R1, column_tangent1 / 2)
        Gl.glVertex3f(R2, R1, column_tangent1 / 2)
        Gl.glVertex3f(R2, R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0, beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(0, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, beam_height / 2, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(half_web, 0, -column_tangent1 / 2)
        Gl.glVertex3f(half_web, 0, column_tangent1 / 2)
        Gl.glVertex3f(half_web, R1, column_tangent1 / 2)
        Gl.glVertex3f(half_web, R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, 0, column_tangent1 / 2)
        Gl.glVertex3f(half_web, 0, column_tangent1 / 2)
        Gl.glVertex3f(half_web, R1, column_tangent1 / 2)
        Gl.glVertex3f(0, R1, column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, 0, -column_tangent1 / 2)
        Gl.glVertex3f(half_web, 0, -column_tangent1 / 2)
        Gl.glVertex3f(half_web, R1, -column_tangent1 / 2)
        Gl.glVertex3f(0, R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, R1, column_tangent1 / 2)
        Gl.glVertex3f(0, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, R1, column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, R1, -column_tangent1 / 2)
        Gl.glVertex3f(0, beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(R2, beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(R2, R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(R2, R1, column_tangent1 / 2)
        Gl.glVertex3f(R2, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(R2, R1, -column_tangent1 / 2)
        Gl.glEnd()

        'top left
        Gl.glBegin(Gl.GL_POLYGON)
        ' The top-left, bottom-left and bottom-right blocks repeat the same eight faces with x, y
        ' or both negated; −0.0 equals 0.
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0.0, R1, -column_tangent1 / 2)
        Gl.glVertex3f(-0.0, R1, column_tangent1 / 2)
        Gl.glVertex3f(-R2, R1, column_tangent1 / 2)
        Gl.glVertex3f(-R2, R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0.0, beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(-0.0, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, beam_height / 2, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-half_web, 0, -column_tangent1 / 2)
        Gl.glVertex3f(-half_web, 0, column_tangent1 / 2)
        Gl.glVertex3f(-half_web, R1, column_tangent1 / 2)
        Gl.glVertex3f(-half_web, R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, 0, column_tangent1 / 2)
        Gl.glVertex3f(-half_web, 0, column_tangent1 / 2)
        Gl.glVertex3f(-half_web, R1, column_tangent1 / 2)
        Gl.glVertex3f(-0.0, R1, column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, 0, -column_tangent1 / 2)
        Gl.glVertex3f(-half_web, 0, -column_tangent1 / 2)
        Gl.glVertex3f(-half_web, R1, -column_tangent1 / 2)
        Gl.glVertex3f(-0.0, R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, R1, column_tangent1 / 2)
        Gl.glVertex3f(-0.0, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, R1, column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, R1, -column_tangent1 / 2)
        Gl.glVertex3f(-0.0, beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(-R2, beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(-R2, R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-R2, R1, column_tangent1 / 2)
        Gl.glVertex3f(-R2, beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(-R2, R1, -column_tangent1 / 2)
        Gl.glEnd()

        'bottom left
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0.0, -R1, -column_tangent1 / 2)
        Gl.glVertex3f(-0.0, -R1, column_tangent1 / 2)
        Gl.glVertex3f(-R2, -R1, column_tangent1 / 2)
        Gl.glVertex3f(-R2, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(-0.0, -beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(-0.0, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, -beam_height / 2, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-half_web, -0.0, -column_tangent1 / 2)
        Gl.glVertex3f(-half_web, -0.0, column_tangent1 / 2)
        Gl.glVertex3f(-half_web, -R1, column_tangent1 / 2)
        Gl.glVertex3f(-half_web, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, -0.0, column_tangent1 / 2)
        Gl.glVertex3f(-half_web, -0.0, column_tangent1 / 2)
        Gl.glVertex3f(-half_web, -R1, column_tangent1 / 2)
        Gl.glVertex3f(-0.0, -R1, column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, -0.0, -column_tangent1 / 2)
        Gl.glVertex3f(-half_web, -0.0, -column_tangent1 / 2)
        Gl.glVertex3f(-half_web, -R1, -column_tangent1 / 2)
        Gl.glVertex3f(-0.0, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, -R1, column_tangent1 / 2)
        Gl.glVertex3f(-0.0, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, -R1, column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-0.0, -R1, -column_tangent1 / 2)
        Gl.glVertex3f(-0.0, -beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(-R2, -beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(-R2, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(-R2, -R1, column_tangent1 / 2)
        Gl.glVertex3f(-R2, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(-R2, -beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(-R2, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        'bottom right
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0, -R1, -column_tangent1 / 2)
        Gl.glVertex3f(0, -R1, column_tangent1 / 2)
        Gl.glVertex3f(R2, -R1, column_tangent1 / 2)
        Gl.glVertex3f(R2, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0.35, 0.35, 0.35)
        Gl.glVertex3f(0, -beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(0, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, -beam_height / 2, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.45, 0.45, 0.45)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(half_web, -0.0, -column_tangent1 / 2)
        Gl.glVertex3f(half_web, -0.0, column_tangent1 / 2)
        Gl.glVertex3f(half_web, -R1, column_tangent1 / 2)
        Gl.glVertex3f(half_web, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -0.0, column_tangent1 / 2)
        Gl.glVertex3f(half_web, -0.0, column_tangent1 / 2)
        Gl.glVertex3f(half_web, -R1, column_tangent1 / 2)
        Gl.glVertex3f(0, -R1, column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.55, 0.55, 0.55)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -0.0, -column_tangent1 / 2)
        Gl.glVertex3f(half_web, -0.0, -column_tangent1 / 2)
        Gl.glVertex3f(half_web, -R1, -column_tangent1 / 2)
        Gl.glVertex3f(0, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -R1, column_tangent1 / 2)
        Gl.glVertex3f(0, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, -R1, column_tangent1 / 2)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(0, -R1, -column_tangent1 / 2)
        Gl.glVertex3f(0, -beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(R2, -beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(R2, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(R2, -R1, column_tangent1 / 2)
        Gl.glVertex3f(R2, -beam_height / 2, column_tangent1 / 2)
        Gl.glVertex3f(R2, -beam_height / 2, -column_tangent1 / 2)
        Gl.glVertex3f(R2, -R1, -column_tangent1 / 2)
        Gl.glEnd()

        Gl.glPopMatrix()

        '******************************************************************************************************
        'Gusset plate and brace, first side

        Gl.glPushMatrix()

        ' Shift along the brace axis, applied to both braces and, through them, to every bolt. The
        ' formula is √(T1² + (T2 − H·cos a)² − H²/4) − Plate_width, with T1 = beam_tangent1, T2 =
        ' beam_tangent2, H = brace_height + 2c and a = brace_angle. For example, T1 0.4, T2 0.4, H
        ' 0.22, a 45 and plate width 0.2 give √(0.16 + 0.0597 − 0.0121) − 0.2 ≈ 0.256. If the
        ' argument of the root goes negative, the result is NaN, and so is every position built on
        ' it.
        LinearOffset = Math.Sqrt(beam_tangent1 ^ 2 + (beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)) ^ 2 - (brace_height + 2 * c) ^ 2 / 4) - Plate_width

        ' Drops to the beam's lower face and offsets by half the plate thickness. This plate's
        ' faces at x = 0 and −plate_thickness therefore sit at ±plate_thickness/2 about the web's
        ' centre plane.
        Gl.glTranslatef(plate_thickness / 2, -beam_height / 2, 0)

        ' Plate outline in the y-z plane: it runs down beam_tangent2 (T2) from the beam and out to
        ' z = −beam_tangent1 (T1), with the far bottom corner cut. The cut runs from (y −T2, z
        ' −(T1 − H·sin a)) to (y −(T2 − H·cos a), z −T1). That is a segment of length H along (cos
        ' a, −sin a), square to the brace axis set by the rotation below. With T1 = T2 = 0.4, H =
        ' 0.22 and a = 45, both cut corners are 0.244 from the origin along their own axis.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, -beam_tangent2, 0)
        Gl.glVertex3f(0, -beam_tangent2, -(beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0)))
        Gl.glVertex3f(0, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), -beam_tangent1)
        Gl.glVertex3f(0, 0, -beam_tangent1)
        Gl.glEnd()

        ' Same outline on the far face at x = −plate_thickness. The three strips after it close
        ' the bottom, the cut edge and the far edge; the top against the beam and the z = 0 edge,
        ' where the second plate begins, are left open.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(-plate_thickness, 0, 0)
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, 0)
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, -(beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0)))
        Gl.glVertex3f(-plate_thickness, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), -beam_tangent1)
        Gl.glVertex3f(-plate_thickness, 0, -beam_tangent1)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.4, 0.5)
        Gl.glVertex3f(0, -beam_tangent2, 0)
        Gl.glVertex3f(0, -beam_tangent2, -(beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0)))
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, -(beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0)))
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.5, 0.6)
        Gl.glVertex3f(0, -beam_tangent2, -(beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0)))
        Gl.glVertex3f(0, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), -beam_tangent1)
        Gl.glVertex3f(-plate_thickness, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), -beam_tangent1)
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, -(beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0)))
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.4, 0.5)
        Gl.glVertex3f(0, 0, -beam_tangent1)
        Gl.glVertex3f(0, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), -beam_tangent1)
        Gl.glVertex3f(-plate_thickness, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), -beam_tangent1)
        Gl.glVertex3f(-plate_thickness, 0, -beam_tangent1)
        Gl.glEnd()

        ' The first side leans by −brace_angle about x and the second side by +brace_angle, mirroring
        ' the braces about z = 0.
        Gl.glRotatef(-brace_angle, 1, 0, 0)

        ' The frame origin is this plate's +x face. For angles and channels, a doubled section
        ' gets its Lsec1 or Usec1 call there; the −plate_thickness shift then moves the origin to
        ' the −x face for Lsec2 or Usec2. RHS and CHS shift by half the plate instead, so tubo and
        ' Osec are called from the plate's mid-plane. Each branch also moves −brace_length −
        ' LinearOffset along z.
        If Lips Then
            Gl.glTranslatef(0, 0, -brace_length - LinearOffset)
            If Lips2 Then
                Lsec1(brace_height, brace_width, brace_depth, brace_length)
            End If
            Gl.glTranslatef(-plate_thickness, 0, 0)
            Lsec2(brace_height, brace_width, brace_depth, brace_length)
        ElseIf Rhs Then
            Gl.glTranslatef(-plate_thickness / 2, 0, -brace_length - LinearOffset)
            tubo(brace_height, brace_width, brace_flange_thickness, brace_web_thickness, brace_length)
        ElseIf Chs Then
            Gl.glTranslatef(-plate_thickness / 2, 0, -brace_length - LinearOffset)
            Osec(brace_height / 2, brace_depth, brace_length, q)
        ElseIf Ulips Then
            Gl.glTranslatef(0, 0, -brace_length - LinearOffset)
            If Lips2 Then
                Usec1(brace_height, brace_width, brace_flange_thickness, brace_web_thickness, brace_length)
            End If
            Gl.glTranslatef(-plate_thickness, 0, 0)
            Usec2(brace_height, brace_width, brace_flange_thickness, brace_web_thickness, brace_length)
        End If

        'load arrow
        If loads Then
            ' Drawn only when the module-level loads flag is set, inside its own push and pop so
            ' the bolt frame is not moved. The shaft fills z −0.25 to −0.05, and the cone widens
            ' from a tip at −0.30 to radius 0.03 at −0.25, so the arrow points along −z, the way
            ' this brace runs.
            Gl.glPushMatrix()
            Gl.glTranslatef(0, 0, -0.25)
            Gl.glColor3f(0, 1, 0)
            Glu.gluCylinder(q, 0.01, 0.01, 0.2, 32, 32)
            Gl.glTranslatef(0, 0, -0.05)
            Glu.gluCylinder(q, 0, 0.03, 0.05, 32, 32)
            Gl.glPopMatrix()
        End If

        nut_radius = nut_diameter / 2
        R4x = column_nut_diameter / 2

        ' Quarter turn about y. The new z axis is the old x, normal to the plate, so each
        ' gluCylinder below runs through the plate. The new x axis is the old −z, out along this
        ' brace. y is unchanged, so rows step across the brace depth.
        Gl.glRotatef(90, 0, 1, 0)

        ' Rows are spread so that the first sits e2 above the inner face and the last sits e2tonos
        ' inside the far limit: h/2 for angles, h/2 − tf for channels and RHS, and h/2 − t for
        ' CHS. For an angle with h 0.2, t 0.01, e2 = e2tonos = 0.04 and 3 rows, the step is (0.2 −
        ' 0.01 − 0.08)/2 = 0.055, giving rows at y −0.05, 0.005 and 0.06. With one row the step is
        ' not computed and only the first row is drawn.
        If bolt_rows > 1 Then
            If Lips Then
                yspacing = (brace_height - brace_depth - plate_to_beam_edge_distance - plate_to_beam_edge_distance_notched) / (bolt_rows - 1)
            ElseIf Ulips Or Rhs Then
                yspacing = (brace_height - 2 * brace_flange_thickness - plate_to_beam_edge_distance - plate_to_beam_edge_distance_notched) / (bolt_rows - 1)
            ElseIf Chs Then
                yspacing = (brace_height - 2 * brace_depth - plate_to_beam_edge_distance - plate_to_beam_edge_distance_notched) / (bolt_rows - 1)
            End If
        End If

        yoffset = 0

        For i = 1 To bolt_rows

            ' A welded connection leaves before the first bolt, so no bolt, nut, washer or sleeve
            ' is drawn; the same test opens the second side's loop.
            If ConnData.WeldedConnection Then Exit For

            'first bolt of the row
            Gl.glPushMatrix()

            ' The z shift puts the first washer bolt_projection beyond the clamped material. For
            ' angles that is t past the leg and for channels tw past the web, both measured from
            ' the plate's −x face. For RHS (width) and CHS (diameter) it is half the tube size
            ' from the mid-plane.
            If Lips Then
                ' The −brace_length cancels the extra −brace_length in this side's brace
                ' translation. After the 90° turn this bolt therefore sits at −(LinearOffset + e1)
                ' along the brace axis, mirroring +(LinearOffset + e1) on the second side.
                Gl.glTranslatef(-brace_length + plate_to_column_edge_distance, -(R3 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_depth)
            ElseIf Ulips Then
                Gl.glTranslatef(-brace_length + plate_to_column_edge_distance, -(Q2 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_web_thickness)
            ElseIf Rhs Then
                Gl.glTranslatef(-brace_length + plate_to_column_edge_distance, -(Q2 - plate_to_beam_edge_distance - yoffset), -brace_width / 2 - bolt_projection)
            ElseIf Chs Then
                Gl.glTranslatef(-brace_length + plate_to_column_edge_distance, -(R3 - plate_to_beam_edge_distance - yoffset), -brace_height / 2 - bolt_projection)
            End If

            Gl.glColor3f(0.7, 0.7, 0.8) 'washer
            ' A washer disk marks the start of the assembly. A sleeve of washer radius then covers
            ' the clamped thickness plus bolt_projection on each side. That thickness is the full tube
            ' depth for CHS and RHS, and both section thicknesses plus the plate for channels and
            ' angles.
            Glu.gluDisk(q, 0, R4x, 32, 32)

            Gl.glColor3f(0.6, 0.6, 0.7)
            ' The sleeve is centred on the plate. For angles and channels it starts bp + t outside
            ' the −x face and, being 2t + 2bp + plate_thickness long, ends bp + t outside the +x
            ' face, whether the section is single or doubled. For CHS and RHS it runs from
            ' −(size/2 + bp) to +(size/2 + bp) about the mid-plane.
            If Chs Then
                Glu.gluCylinder(q, R4x, R4x, brace_height + 2 * bolt_projection, 32, 32)
            ElseIf Rhs Then
                Glu.gluCylinder(q, R4x, R4x, brace_width + 2 * bolt_projection, 32, 32)
            ElseIf Ulips Then
                Glu.gluCylinder(q, R4x, R4x, brace_web_thickness * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
            ElseIf Lips Then
                Glu.gluCylinder(q, R4x, R4x, brace_depth * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
            End If

            ' From the first washer, the moves below are bolt_projection − L − tn, +tn, +L + gap, +L,
            ' +tn and bolt_projection − L − tn, for a net of gap + 2·bolt_projection. Here L is bolt_length,
            ' tn is the nut height and gap is the per-section advance further down. The closing
            ' washer lands at the far end of the sleeve when that net equals the sleeve length;
            ' for a 0.2 m CHS both are 0.2 + 0.08 = 0.28 m.
            Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)

            ' Six slices make the nut hexagonal. Measured from the first washer, it sits from bp −
            ' L − tn to bp − L, with its outer cap drawn at its start.
            Gl.glColor3f(0.7, 0.7, 0.7) 'nut
            Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
            Gl.glColor3f(0.8, 0.8, 0.8)
            Glu.gluDisk(q, 0, nut_radius, 6, 6)
            Gl.glTranslatef(0, 0, nut_thickness)

            Gl.glColor3f(0.5, 0.5, 0.5) 'bolt
            ' First shank piece, from bp − L to bp, so it ends inside the sleeve. The ring at its
            ' base spans from P2 to R4x, covering the nut's inner face.
            Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

            Gl.glColor3f(0.6, 0.6, 0.7)
            Glu.gluDisk(q, R4x, P2, 32, 32)

            ' Skips the clamped gap without drawing shank. The gap is the tube size for CHS and
            ' RHS; for angles and channels it is the plate plus one section thickness, or two when
            ' doubled. The second piece then starts bp + gap from the first washer.
            If Chs Then
                Gl.glTranslatef(0, 0, bolt_length + brace_height)
            ElseIf Rhs Then
                Gl.glTranslatef(0, 0, bolt_length + brace_width)
            ElseIf Ulips Then
                If Lips2 Then
                    Gl.glTranslatef(0, 0, bolt_length + 2 * brace_web_thickness + plate_thickness)
                Else
                    Gl.glTranslatef(0, 0, bolt_length + brace_web_thickness + plate_thickness)
                End If
            ElseIf Lips Then
                If Lips2 Then
                    Gl.glTranslatef(0, 0, bolt_length + 2 * brace_depth + plate_thickness)
                Else
                    Gl.glTranslatef(0, 0, bolt_length + brace_depth + plate_thickness)
                End If
            End If

            ' The second shank piece, ring and nut repeat the first in reverse, so this nut's
            ' outer cap is the last disk, at bp + gap + L + tn.
            Gl.glColor3f(0.5, 0.5, 0.5)
            Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

            Gl.glTranslatef(0, 0, bolt_length)
            Gl.glColor3f(0.6, 0.6, 0.7)
            Glu.gluDisk(q, R4x, P2, 32, 32)

            Gl.glColor3f(0.7, 0.7, 0.7) 'nut
            Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
            Gl.glTranslatef(0, 0, nut_thickness)
            Gl.glColor3f(0.8, 0.8, 0.8)
            Glu.gluDisk(q, 0, nut_radius, 6, 6)

            Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)
            Gl.glColor3f(0.7, 0.7, 0.8)
            Glu.gluDisk(q, 0, R4x, 32, 32)

            ' Restores the row frame, so the next bolt is placed from the same origin rather than
            ' from the end of this chain.
            Gl.glPopMatrix()

            'last bolt of the row
            Gl.glPushMatrix()

            ' Same assembly, placed Plate_width − e1tonos along the bolted length instead of e1.
            ' With Plate_width 0.2 and e1tonos 0.04 it sits 0.16 along, 0.12 past a first bolt at
            ' e1 0.04. It is drawn whatever bolt_columns is.
            If Lips Then
                Gl.glTranslatef(-brace_length + Plate_width - plate_to_column_edge_distance_notched, -(R3 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_depth)
            ElseIf Ulips Then
                Gl.glTranslatef(-brace_length + Plate_width - plate_to_column_edge_distance_notched, -(Q2 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_web_thickness)
            ElseIf Rhs Then
                Gl.glTranslatef(-brace_length + Plate_width - plate_to_column_edge_distance_notched, -(Q2 - plate_to_beam_edge_distance - yoffset), -brace_width / 2 - bolt_projection)
            ElseIf Chs Then
                Gl.glTranslatef(-brace_length + Plate_width - plate_to_column_edge_distance_notched, -(R3 - plate_to_beam_edge_distance - yoffset), -brace_height / 2 - bolt_projection)
            End If

            Gl.glColor3f(0.7, 0.7, 0.8) 'washer
            Glu.gluDisk(q, 0, R4x, 32, 32)

            Gl.glColor3f(0.6, 0.6, 0.7)
            If Chs Then
                Glu.gluCylinder(q, R4x, R4x, brace_height + 2 * bolt_projection, 32, 32)
            ElseIf Rhs Then
                Glu.gluCylinder(q, R4x, R4x, brace_width + 2 * bolt_projection, 32, 32)
            ElseIf Ulips Then
                Glu.gluCylinder(q, R4x, R4x, brace_web_thickness * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
            ElseIf Lips Then
                Glu.gluCylinder(q, R4x, R4x, brace_depth * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
            End If

            Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)

            Gl.glColor3f(0.7, 0.7, 0.7) 'nut
            Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
            Gl.glColor3f(0.8, 0.8, 0.8)
            Glu.gluDisk(q, 0, nut_radius, 6, 6)
            Gl.glTranslatef(0, 0, nut_thickness)

            Gl.glColor3f(0.5, 0.5, 0.5) 'bolt
            Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

            Gl.glColor3f(0.6, 0.6, 0.7)
            Glu.gluDisk(q, R4x, P2, 32, 32)

            If Chs Then
                Gl.glTranslatef(0, 0, bolt_length + brace_height)
            ElseIf Rhs Then
                Gl.glTranslatef(0, 0, bolt_length + brace_width)
            ElseIf Ulips Then
                If Lips2 Then
                    Gl.glTranslatef(0, 0, bolt_length + 2 * brace_web_thickness + plate_thickness)
                Else
                    Gl.glTranslatef(0, 0, bolt_length + brace_web_thickness + plate_thickness)
                End If
            ElseIf Lips Then
                If Lips2 Then
                    Gl.glTranslatef(0, 0, bolt_length + 2 * brace_depth + plate_thickness)
                Else
                    Gl.glTranslatef(0, 0, bolt_length + brace_depth + plate_thickness)
                End If
            End If

            Gl.glColor3f(0.5, 0.5, 0.5)
            Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

            Gl.glTranslatef(0, 0, bolt_length)
            Gl.glColor3f(0.6, 0.6, 0.7)
            Glu.gluDisk(q, R4x, P2, 32, 32)

            Gl.glColor3f(0.7, 0.7, 0.7) 'nut
            Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
            Gl.glTranslatef(0, 0, nut_thickness)
            Gl.glColor3f(0.8, 0.8, 0.8)
            Glu.gluDisk(q, 0, nut_radius, 6, 6)

            Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)
            Gl.glColor3f(0.7, 0.7, 0.8)
            Glu.gluDisk(q, 0, R4x, 32, 32)

            Gl.glPopMatrix()

            'bolts between
            xspacing = 0
            ' The step divides the span from e1 to Plate_width − e1tonos into Columns − 1 equal
            ' parts. Plate_width 0.2, e1 = e1tonos = 0.04 and 3 columns give 0.06, putting the one
            ' middle bolt at 0.1. With fewer than 2 columns the step stays 0.
            If bolt_columns > 1 Then
                xspacing = (Plate_width - plate_to_column_edge_distance - plate_to_column_edge_distance_notched) / (bolt_columns - 1)
            End If

            xoffset = 0

            ' Runs Columns − 2 times, so not at all below 3 columns. xoffset is advanced before
            ' use, so the k-th middle bolt sits at e1 + k·xspacing and the last one falls one step
            ' short of the last bolt already drawn.
            For col = 1 To bolt_columns - 2

                If ConnData.WeldedConnection Then Exit For

                xoffset = xoffset + xspacing

                Gl.glPushMatrix()

                If Lips Then
                    Gl.glTranslatef(-brace_length + plate_to_column_edge_distance + xoffset, -(R3 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_depth)
                ElseIf Ulips Then
                    Gl.glTranslatef(-brace_length + plate_to_column_edge_distance + xoffset, -(Q2 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_web_thickness)
                ElseIf Rhs Then
                    Gl.glTranslatef(-brace_length + plate_to_column_edge_distance + xoffset, -(Q2 - plate_to_beam_edge_distance - yoffset), -brace_width / 2 - bolt_projection)
                ElseIf Chs Then
                    Gl.glTranslatef(-brace_length + plate_to_column_edge_distance + xoffset, -(R3 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_height / 2)
                End If

                Gl.glColor3f(0.7, 0.7, 0.8) 'washer
                Glu.gluDisk(q, 0, R4x, 32, 32)

                Gl.glColor3f(0.6, 0.6, 0.7)
                If Chs Then
                    Glu.gluCylinder(q, R4x, R4x, brace_height + 2 * bolt_projection, 32, 32)
                ElseIf Rhs Then
                    Glu.gluCylinder(q, R4x, R4x, brace_width + 2 * bolt_projection, 32, 32)
                ElseIf Ulips Then
                    Glu.gluCylinder(q, R4x, R4x, brace_web_thickness * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
                ElseIf Lips Then
                    Glu.gluCylinder(q, R4x, R4x, brace_depth * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
                End If

                Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)

                Gl.glColor3f(0.7, 0.7, 0.7) 'nut
                Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(q, 0, nut_radius, 6, 6)
                Gl.glTranslatef(0, 0, nut_thickness)

                Gl.glColor3f(0.5, 0.5, 0.5) 'bolt
                Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

                Gl.glColor3f(0.6, 0.6, 0.7)
                Glu.gluDisk(q, R4x, P2, 32, 32)

                If Chs Then
                    Gl.glTranslatef(0, 0, bolt_length + brace_height)
                ElseIf Rhs Then
                    Gl.glTranslatef(0, 0, bolt_length + brace_width)
                ElseIf Ulips Then
                    If Lips2 Then
                        Gl.glTranslatef(0, 0, bolt_length + 2 * brace_web_thickness + plate_thickness)
                    Else
                        Gl.glTranslatef(0, 0, bolt_length + brace_web_thickness + plate_thickness)
                    End If
                ElseIf Lips Then
                    If Lips2 Then
                        Gl.glTranslatef(0, 0, bolt_length + 2 * brace_depth + plate_thickness)
                    Else
                        Gl.glTranslatef(0, 0, bolt_length + brace_depth + plate_thickness)
                    End If
                End If

                Gl.glColor3f(0.5, 0.5, 0.5)
                Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

                Gl.glTranslatef(0, 0, bolt_length)
                Gl.glColor3f(0.6, 0.6, 0.7)
                Glu.gluDisk(q, R4x, P2, 32, 32)

                Gl.glColor3f(0.7, 0.7, 0.7) 'nut
                Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
                Gl.glTranslatef(0, 0, nut_thickness)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(q, 0, nut_radius, 6, 6)

                Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)
                Gl.glColor3f(0.7, 0.7, 0.8)
                Glu.gluDisk(q, 0, R4x, 32, 32)

                Gl.glPopMatrix()

            Next

            ' Moves to the next row once all bolts of this one are drawn. The value left after the
            ' last row is not read, because the second side resets it.
            yoffset = yoffset + yspacing

        Next

        ' Drops the first side's rotations and shifts, so the second side starts from the same
        ' frame as the first.
        Gl.glPopMatrix()

        '******************************************************************************************************
        'Gusset plate and brace, second side

        Gl.glPushMatrix()

        ' Same start as the first side; the plate below takes positive z where the first took
        ' negative.
        Gl.glTranslatef(plate_thickness / 2, -beam_height / 2, 0)

        ' Mirror of the first outline about z = 0. It spans z 0 to +beam_tangent1, and its cut
        ' corner, again square to its brace, sits at the far bottom.
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(0, 0, 0)
        Gl.glVertex3f(0, -beam_tangent2, 0)
        Gl.glVertex3f(0, -beam_tangent2, beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0))
        Gl.glVertex3f(0, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), beam_tangent1)
        Gl.glVertex3f(0, 0, beam_tangent1)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.3, 0.4)
        Gl.glVertex3f(-plate_thickness, 0, 0)
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, 0)
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0))
        Gl.glVertex3f(-plate_thickness, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), beam_tangent1)
        Gl.glVertex3f(-plate_thickness, 0, beam_tangent1)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.4, 0.5)
        Gl.glVertex3f(0, -beam_tangent2, 0)
        Gl.glVertex3f(0, -beam_tangent2, beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0))
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0))
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, 0)
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.5, 0.6)
        Gl.glVertex3f(0, -beam_tangent2, beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0))
        Gl.glVertex3f(0, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), beam_tangent1)
        Gl.glVertex3f(-plate_thickness, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), beam_tangent1)
        Gl.glVertex3f(-plate_thickness, -beam_tangent2, beam_tangent1 - (brace_height + 2 * c) * Math.Sin(brace_angle * Math.PI / 180.0))
        Gl.glEnd()

        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glColor3f(0, 0.4, 0.5)
        Gl.glVertex3f(0, 0, beam_tangent1)
        Gl.glVertex3f(0, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), beam_tangent1)
        Gl.glVertex3f(-plate_thickness, -(beam_tangent2 - (brace_height + 2 * c) * Math.Cos(brace_angle * Math.PI / 180.0)), beam_tangent1)
        Gl.glVertex3f(-plate_thickness, 0, beam_tangent1)
        Gl.glEnd()

        Gl.glRotatef(brace_angle, 1, 0, 0)

        ' This brace moves by +LinearOffset alone, mirroring −brace_length − LinearOffset on the
        ' first side; the face origins per section are the same as there.
        If Lips Then
            Gl.glTranslatef(0, 0, LinearOffset)
            If Lips2 Then
                Lsec1(brace_height, brace_width, brace_depth, brace_length)
            End If
            Gl.glTranslatef(-plate_thickness, 0, 0)
            Lsec2(brace_height, brace_width, brace_depth, brace_length)
        ElseIf Rhs Then
            Gl.glTranslatef(-plate_thickness / 2, 0, LinearOffset)
            tubo(brace_height, brace_width, brace_flange_thickness, brace_web_thickness, brace_length)
        ElseIf Chs Then
            Gl.glTranslatef(-plate_thickness / 2, 0, LinearOffset)
            Osec(brace_height / 2, brace_depth, brace_length, q)
        ElseIf Ulips Then
            Gl.glTranslatef(0, 0, LinearOffset)
            If Lips2 Then
                Usec1(brace_height, brace_width, brace_flange_thickness, brace_web_thickness, brace_length)
            End If
            Gl.glTranslatef(-plate_thickness, 0, 0)
            Usec2(brace_height, brace_width, brace_flange_thickness, brace_web_thickness, brace_length)
        End If

        'load arrow
        If loads Then
            Gl.glPushMatrix()
            ' Mirror of the first arrow. The shaft runs from brace_length + 0.05 over 0.2, then
            ' the cone narrows from 0.03 to a tip 0.05 further out.
            Gl.glTranslatef(0, 0, brace_length + 0.05)
            Gl.glColor3f(0, 1, 0)
            Glu.gluCylinder(q, 0.01, 0.01, 0.2, 32, 32)
            Gl.glTranslatef(0, 0, 0.2)
            Glu.gluCylinder(q, 0.03, 0, 0.05, 32, 32)
            Gl.glPopMatrix()
        End If

        ' Same quarter turn as the first side, but this brace runs along +z, which the new x axis
        ' now points against. Bolt x values are therefore negative to move out along it.
        Gl.glRotatef(90, 0, 1, 0)

        ' Same row formulas as the first side, so rows on the two braces line up at the same
        ' depths.
        If bolt_rows > 1 Then
            If Lips Then
                yspacing = (brace_height - brace_depth - plate_to_beam_edge_distance - plate_to_beam_edge_distance_notched) / (bolt_rows - 1)
            ElseIf Ulips Or Rhs Then
                yspacing = (brace_height - 2 * brace_flange_thickness - plate_to_beam_edge_distance - plate_to_beam_edge_distance_notched) / (bolt_rows - 1)
            ElseIf Chs Then
                yspacing = (brace_height - 2 * brace_depth - plate_to_beam_edge_distance - plate_to_beam_edge_distance_notched) / (bolt_rows - 1)
            End If
        End If

        yoffset = 0

        For i = 1 To bolt_rows

            If ConnData.WeldedConnection Then Exit For

            'first bolt of the row
            Gl.glPushMatrix()

            If Lips Then
                ' There is no brace_length term here because this side's brace was shifted by
                ' LinearOffset alone; the position mirrors the first side's first bolt.
                Gl.glTranslatef(-plate_to_column_edge_distance, -(R3 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_depth)
            ElseIf Ulips Then
                Gl.glTranslatef(-plate_to_column_edge_distance, -(Q2 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_web_thickness)
            ElseIf Rhs Then
                Gl.glTranslatef(-plate_to_column_edge_distance, -(Q2 - plate_to_beam_edge_distance - yoffset), -brace_width / 2 - bolt_projection)
            ElseIf Chs Then
                Gl.glTranslatef(-plate_to_column_edge_distance, -(R3 - plate_to_beam_edge_distance - yoffset), -brace_height / 2 - bolt_projection)
            End If

            Gl.glColor3f(0.7, 0.7, 0.8) 'washer
            Glu.gluDisk(q, 0, R4x, 32, 32)

            Gl.glColor3f(0.6, 0.6, 0.7)
            If Chs Then
                Glu.gluCylinder(q, R4x, R4x, brace_height + 2 * bolt_projection, 32, 32)
            ElseIf Rhs Then
                Glu.gluCylinder(q, R4x, R4x, brace_width + 2 * bolt_projection, 32, 32)
            ElseIf Ulips Then
                Glu.gluCylinder(q, R4x, R4x, brace_web_thickness * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
            ElseIf Lips Then
                Glu.gluCylinder(q, R4x, R4x, brace_depth * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
            End If

            Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)

            Gl.glColor3f(0.7, 0.7, 0.7) 'nut
            Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
            Gl.glColor3f(0.8, 0.8, 0.8)
            Glu.gluDisk(q, 0, nut_radius, 6, 6)
            Gl.glTranslatef(0, 0, nut_thickness)

            Gl.glColor3f(0.5, 0.5, 0.5) 'bolt
            Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

            Gl.glColor3f(0.6, 0.6, 0.7)
            Glu.gluDisk(q, R4x, P2, 32, 32)

            If Chs Then
                Gl.glTranslatef(0, 0, bolt_length + brace_height)
            ElseIf Rhs Then
                Gl.glTranslatef(0, 0, bolt_length + brace_width)
            ElseIf Ulips Then
                If Lips2 Then
                    Gl.glTranslatef(0, 0, bolt_length + 2 * brace_web_thickness + plate_thickness)
                Else
                    Gl.glTranslatef(0, 0, bolt_length + brace_web_thickness + plate_thickness)
                End If
            ElseIf Lips Then
                If Lips2 Then
                    Gl.glTranslatef(0, 0, bolt_length + 2 * brace_depth + plate_thickness)
                Else
                    Gl.glTranslatef(0, 0, bolt_length + brace_depth + plate_thickness)
                End If
            End If

            Gl.glColor3f(0.5, 0.5, 0.5)
            Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

            Gl.glTranslatef(0, 0, bolt_length)
            Gl.glColor3f(0.6, 0.6, 0.7)
            Glu.gluDisk(q, R4x, P2, 32, 32)

            Gl.glColor3f(0.7, 0.7, 0.7) 'nut
            Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
            Gl.glTranslatef(0, 0, nut_thickness)
            Gl.glColor3f(0.8, 0.8, 0.8)
            Glu.gluDisk(q, 0, nut_radius, 6, 6)

            Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)
            Gl.glColor3f(0.7, 0.7, 0.8)
            Glu.gluDisk(q, 0, R4x, 32, 32)

            Gl.glPopMatrix()

            'last bolt of the row
            Gl.glPushMatrix()

            If Lips Then
                ' Mirror of the first side's last bolt: −(Plate_width − e1tonos) here against
                ' −brace_length + Plate_width − e1tonos there.
                Gl.glTranslatef(-Plate_width + plate_to_column_edge_distance_notched, -(R3 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_depth)
            ElseIf Ulips Then
                Gl.glTranslatef(-Plate_width + plate_to_column_edge_distance_notched, -(Q2 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_web_thickness)
            ElseIf Rhs Then
                Gl.glTranslatef(-Plate_width + plate_to_column_edge_distance_notched, -(Q2 - plate_to_beam_edge_distance - yoffset), -brace_width / 2 - bolt_projection)
            ElseIf Chs Then
                Gl.glTranslatef(-Plate_width + plate_to_column_edge_distance_notched, -(R3 - plate_to_beam_edge_distance - yoffset), -brace_height / 2 - bolt_projection)
            End If

            Gl.glColor3f(0.7, 0.7, 0.8) 'washer
            Glu.gluDisk(q, 0, R4x, 32, 32)

            Gl.glColor3f(0.6, 0.6, 0.7)
            If Chs Then
                Glu.gluCylinder(q, R4x, R4x, brace_height + 2 * bolt_projection, 32, 32)
            ElseIf Rhs Then
                Glu.gluCylinder(q, R4x, R4x, brace_width + 2 * bolt_projection, 32, 32)
            ElseIf Ulips Then
                Glu.gluCylinder(q, R4x, R4x, brace_web_thickness * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
            ElseIf Lips Then
                Glu.gluCylinder(q, R4x, R4x, brace_depth * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
            End If

            Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)

            Gl.glColor3f(0.7, 0.7, 0.7) 'nut
            Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
            Gl.glColor3f(0.8, 0.8, 0.8)
            Glu.gluDisk(q, 0, nut_radius, 6, 6)
            Gl.glTranslatef(0, 0, nut_thickness)

            Gl.glColor3f(0.5, 0.5, 0.5) 'bolt
            Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

            Gl.glColor3f(0.6, 0.6, 0.7)
            Glu.gluDisk(q, R4x, P2, 32, 32)

            If Chs Then
                Gl.glTranslatef(0, 0, bolt_length + brace_height)
            ElseIf Rhs Then
                Gl.glTranslatef(0, 0, bolt_length + brace_width)
            ElseIf Ulips Then
                If Lips2 Then
                    Gl.glTranslatef(0, 0, bolt_length + 2 * brace_web_thickness + plate_thickness)
                Else
                    Gl.glTranslatef(0, 0, bolt_length + brace_web_thickness + plate_thickness)
                End If
            ElseIf Lips Then
                If Lips2 Then
                    Gl.glTranslatef(0, 0, bolt_length + 2 * brace_depth + plate_thickness)
                Else
                    Gl.glTranslatef(0, 0, bolt_length + brace_depth + plate_thickness)
                End If
            End If

            Gl.glColor3f(0.5, 0.5, 0.5)
            Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

            Gl.glTranslatef(0, 0, bolt_length)
            Gl.glColor3f(0.6, 0.6, 0.7)
            Glu.gluDisk(q, R4x, P2, 32, 32)

            Gl.glColor3f(0.7, 0.7, 0.7) 'nut
            Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
            Gl.glTranslatef(0, 0, nut_thickness)
            Gl.glColor3f(0.8, 0.8, 0.8)
            Glu.gluDisk(q, 0, nut_radius, 6, 6)

            Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)
            Gl.glColor3f(0.7, 0.7, 0.8)
            Glu.gluDisk(q, 0, R4x, 32, 32)

            Gl.glPopMatrix()

            'bolts between
            xspacing2 = 0
            ' Equal to the first side's step; the column loop below subtracts xoffset2 where the
            ' first side adds xoffset.
            If bolt_columns > 1 Then
                xspacing2 = (Plate_width - plate_to_column_edge_distance - plate_to_column_edge_distance_notched) / (bolt_columns - 1)
            End If

            xoffset2 = 0

            For col = 1 To bolt_columns - 2

                If ConnData.WeldedConnection Then Exit For

                xoffset2 = xoffset2 + xspacing2

                Gl.glPushMatrix()

                If Lips Then
                    ' Middle bolts go to −e1 − k·xspacing2, mirroring −brace_length + e1 +
                    ' k·xspacing on the first side once that side's brace shift is counted.
                    Gl.glTranslatef(-plate_to_column_edge_distance - xoffset2, -(R3 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_depth)
                ElseIf Ulips Then
                    Gl.glTranslatef(-plate_to_column_edge_distance - xoffset2, -(Q2 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_web_thickness)
                ElseIf Rhs Then
                    Gl.glTranslatef(-plate_to_column_edge_distance - xoffset2, -(Q2 - plate_to_beam_edge_distance - yoffset), -brace_width / 2 - bolt_projection)
                ElseIf Chs Then
                    Gl.glTranslatef(-plate_to_column_edge_distance - xoffset2, -(R3 - plate_to_beam_edge_distance - yoffset), -bolt_projection - brace_height / 2)
                End If

                Gl.glColor3f(0.7, 0.7, 0.8) 'washer
                Glu.gluDisk(q, 0, R4x, 32, 32)

                Gl.glColor3f(0.6, 0.6, 0.7)
                If Chs Then
                    Glu.gluCylinder(q, R4x, R4x, brace_height + 2 * bolt_projection, 32, 32)
                ElseIf Rhs Then
                    Glu.gluCylinder(q, R4x, R4x, brace_width + 2 * bolt_projection, 32, 32)
                ElseIf Ulips Then
                    Glu.gluCylinder(q, R4x, R4x, brace_web_thickness * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
                ElseIf Lips Then
                    Glu.gluCylinder(q, R4x, R4x, brace_depth * 2 + 2 * bolt_projection + plate_thickness, 32, 32)
                End If

                Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)

                Gl.glColor3f(0.7, 0.7, 0.7) 'nut
                Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(q, 0, nut_radius, 6, 6)
                Gl.glTranslatef(0, 0, nut_thickness)

                Gl.glColor3f(0.5, 0.5, 0.5) 'bolt
                Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

                Gl.glColor3f(0.6, 0.6, 0.7)
                Glu.gluDisk(q, R4x, P2, 32, 32)

                If Chs Then
                    Gl.glTranslatef(0, 0, bolt_length + brace_height)
                ElseIf Rhs Then
                    Gl.glTranslatef(0, 0, bolt_length + brace_width)
                ElseIf Ulips Then
                    If Lips2 Then
                        Gl.glTranslatef(0, 0, bolt_length + 2 * brace_web_thickness + plate_thickness)
                    Else
                        Gl.glTranslatef(0, 0, bolt_length + brace_web_thickness + plate_thickness)
                    End If
                ElseIf Lips Then
                    If Lips2 Then
                        Gl.glTranslatef(0, 0, bolt_length + 2 * brace_depth + plate_thickness)
                    Else
                        Gl.glTranslatef(0, 0, bolt_length + brace_depth + plate_thickness)
                    End If
                End If

                Gl.glColor3f(0.5, 0.5, 0.5)
                Glu.gluCylinder(q, P2, P2, bolt_length, 32, 32)

                Gl.glTranslatef(0, 0, bolt_length)
                Gl.glColor3f(0.6, 0.6, 0.7)
                Glu.gluDisk(q, R4x, P2, 32, 32)

                Gl.glColor3f(0.7, 0.7, 0.7) 'nut
                Glu.gluCylinder(q, nut_radius, nut_radius, nut_thickness, 6, 6)
                Gl.glTranslatef(0, 0, nut_thickness)
                Gl.glColor3f(0.8, 0.8, 0.8)
                Glu.gluDisk(q, 0, nut_radius, 6, 6)

                Gl.glTranslatef(0, 0, bolt_projection - bolt_length - nut_thickness)
                Gl.glColor3f(0.7, 0.7, 0.8)
                Glu.gluDisk(q, 0, R4x, 32, 32)

                Gl.glPopMatrix()

            Next

            ' Row step for the second side, from the same yspacing as the first.
            yoffset = yoffset + yspacing

        Next

        ' Last pop. With the beam, first-side, second-side and per-bolt push/pop pairs balanced,
        ' the list leaves the matrix stack at the depth it had on entry.
        Gl.glPopMatrix()

        ' Closes compilation; the vertices GLU generated for every cylinder and disk are now
        ' recorded in the list.
        Gl.glEndList()
        ' Deleted only after glEndList because every GLU call above uses it. Replaying the list
        ' needs only the recorded vertices, not the quadric.
        Glu.gluDeleteQuadric(q)

        ' Releases only this local reference; the connection it came from is untouched.
        ConnData = Nothing

    End Sub

End Module
