Option Strict Off
Option Explicit On

Imports System.Math
Imports Tao.OpenGl

Partial Module knot
#Region "ConstructKnot2"

    ''' <summary>
    ''' Compiles the end-plate beam-to-column joint into display list 1: the column standing along
    ''' world y with its flanges at x = ±h/2, the right beam running along +x from its end plate on
    ''' the right column flange and, with a left connection, the left one mirrored along -x. Each
    ''' side has its haunch, beam stiffener, backing plates and bolts; the column has its
    ''' stiffeners and web plates. Every stored dimension (mm) is divided by 1000, and the right
    ''' beam's top flange lies on y = 0.
    ''' </summary>
    Public Sub CreateKnot2(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)

        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

        With CType(connection, EvlaVo.EndPlateBeamColumnConnection).Data

            Dim hc As Single = .Column.h / 1000
            Dim bc As Single = .Column.b / 1000
            Dim twc As Single = .Column.tw / 1000
            Dim tfc As Single = .Column.tf / 1000

            ' The column reaches Extend_col_over_fbeam above the beams and 0.5 below the lower end
            ' plate.
            Dim yTop As Single = .Extend_col_over_fbeam / 1000
            Dim yBot As Single = -(Max(.EndPlateRight.height, IIf(.Left_Connection, .EndPlateLeft.height, 0)) + 500) / 1000

            Dim quadratic As Glu.GLUquadric = Glu.gluNewQuadric()
            Glu.gluQuadricDrawStyle(quadratic, Glu.GLU_FILL)

            'Column: two flanges and the web
            Knot2Box(hc / 2 - tfc, yBot, -bc / 2, hc / 2, yTop, bc / 2, 0.3F)
            Knot2Box(-hc / 2, yBot, -bc / 2, -hc / 2 + tfc, yTop, bc / 2, 0.3F)
            Knot2Box(-hc / 2 + tfc, yBot, -twc / 2, hc / 2 - tfc, yTop, twc / 2, 0.4F)

            'Column stiffeners at the levels of the right beam's flanges, on both sides of the web
            Dim tst As Single = .tst / 1000
            Dim bst As Single = Min(.bst / 1000, bc / 2 - twc / 2)
            Dim yst As Single
            If .Stiffener_over Then
                yst = -.BeamRight.tf / 2000
                Knot2Box(-hc / 2 + tfc, yst - tst / 2, twc / 2, hc / 2 - tfc, yst + tst / 2, twc / 2 + bst, 0.6F)
                Knot2Box(-hc / 2 + tfc, yst - tst / 2, -twc / 2 - bst, hc / 2 - tfc, yst + tst / 2, -twc / 2, 0.6F)
            End If
            If .Stiffener_below Then
                yst = -(.BeamRight.h - .BeamRight.tf / 2) / 1000
                If .Haunch_right Then yst = yst - .h_haunch_right / 1000
                Knot2Box(-hc / 2 + tfc, yst - tst / 2, twc / 2, hc / 2 - tfc, yst + tst / 2, twc / 2 + bst, 0.6F)
                Knot2Box(-hc / 2 + tfc, yst - tst / 2, -twc / 2 - bst, hc / 2 - tfc, yst + tst / 2, -twc / 2, 0.6F)
            End If

            'Column web plates on both sides of the web, from dist_webplate_over_endplate above the
            'right end plate down over their length ls
            If .UseOfColumnWebPlates Then
                Dim ywp As Single = (.EndPlateRight.h_over + .dist_webplate_over_endplate) / 1000
                Dim bwp As Single = Min(.bs / 1000, hc - 2 * tfc) / 2
                Knot2Box(-bwp, ywp - .ls / 1000, twc / 2, bwp, ywp, twc / 2 + .ts / 1000, 0.65F)
                Knot2Box(-bwp, ywp - .ls / 1000, -twc / 2 - .ts / 1000, bwp, ywp, -twc / 2, 0.65F)
            End If

            'Right side
            Knot2Side(quadratic, 1, hc, bc, twc, tfc, .BeamRight, .HaunchRight, .EndPlateRight, .BoltsRight, .Haunch_right, .h_haunch_right, .Theta_right, _
                      .Stiffener_beam_right, .bst_beam_right, .tst_beam_right, .BackingPlateUp_right, .BackingPlateDown_right, .Lb_right, .degrees_right)

            'Left side, drawn as the right one mirrored in the plane x = 0
            If .Left_Connection Then
                Gl.glPushMatrix()
                Gl.glScalef(-1.0F, 1.0F, 1.0F)
                Knot2Side(quadratic, -1, hc, bc, twc, tfc, .BeamLeft, .HaunchLeft, .EndPlateLeft, .BoltsLeft, .Haunch_left, .h_haunch_left, .Theta_left, _
                          .Stiffener_beam_left, .bst_beam_left, .tst_beam_left, .BackingPlateUp_left, .BackingPlateDown_left, .Lb_left, .degrees_left)
                Gl.glPopMatrix()
            End If

            ' The load arrow is drawn only when loads is True, above the right beam's free end.
            If loads Then
                Gl.glPushMatrix()
                Gl.glTranslatef(hc / 2 + 0.8F, 0.55F, 0.0F)
                Gl.glRotatef(90.0F, 1.0F, 0.0F, 0.0F)
                Gl.glColor3f(0.0F, 1.0F, 0.0F)
                Glu.gluCylinder(quadratic, 0.01, 0.01, 0.5, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, 0.5F)
                Glu.gluCylinder(quadratic, 0.03, 0, 0.05, 32, 32)
                Gl.glPopMatrix()
            End If

            Glu.gluDeleteQuadric(quadratic)

        End With

        Gl.glEndList()

    End Sub

    ''' <summary>
    ''' One connection in right-side coordinates: end plate on the column flange at x = hc/2,
    ''' the beam (turned by its slope about the end plate) with its haunch and stiffener, the
    ''' backing plates behind the column flange and the bolts. s only says which side's data it is.
    ''' </summary>
    Private Sub Knot2Side(ByVal quadratic As Glu.GLUquadric, ByVal s As Integer, ByVal hc As Single, ByVal bc As Single, ByVal twc As Single, ByVal tfc As Single, _
                          ByVal beam As UILibrary.Membervalues, ByVal haunch As UILibrary.Membervalues, ByVal ep As UILibrary.EndplateBoltsvalues, _
                          ByVal bolts As UILibrary.Boltvalues, ByVal UseHaunch As Boolean, ByVal h_haunch As Double, ByVal Theta As Double, _
                          ByVal UseStiffener As Boolean, ByVal bst_beam As Double, ByVal tst_beam As Double, _
                          ByVal bpUp As Boolean, ByVal bpDown As Boolean, ByVal Lb As Double, ByVal degrees As Double)

        Dim data As EvlaVo.EndPlateBeamColumnData = CType(connection, EvlaVo.EndPlateBeamColumnConnection).Data
        Dim tp As Single = ep.thickness / 1000
        Dim hover As Single = ep.h_over / 1000
        Dim hp As Single = ep.height / 1000
        Dim wp As Single = ep.width / 1000
        Dim hb As Single = beam.h / 1000
        Dim bb As Single = beam.b / 1000
        Dim twb As Single = beam.tw / 1000
        Dim tfb As Single = beam.tf / 1000
        Dim x1 As Single = hc / 2 + tp
        ' Drawn beam length: the member length, but no more than 3 depths (at least 1 m).
        Dim L As Single = Min(Lb, Max(3 * hb, 1.0))

        'End plate
        Knot2Box(hc / 2, hover - hp, -wp / 2, x1, hover, wp / 2, 0.5F)

        'Backing plates behind the column flange, on both sides of the column web
        Dim tbp As Single = data.tbp / 1000
        Dim bbp As Single = Min(data.bbp / 1000, bc / 2 - twc / 2)
        Dim ybp As Single
        If bpUp Then
            ybp = hover + data.ebp / 1000
            Knot2Box(hc / 2 - tfc - tbp, ybp - data.hbp / 1000, bc / 2 - bbp, hc / 2 - tfc, ybp, bc / 2, 0.7F)
            Knot2Box(hc / 2 - tfc - tbp, ybp - data.hbp / 1000, -bc / 2, hc / 2 - tfc, ybp, -bc / 2 + bbp, 0.7F)
        End If
        If bpDown Then
            ybp = hover - hp - data.ebp / 1000 + data.hbp / 1000
            Knot2Box(hc / 2 - tfc - tbp, ybp - data.hbp / 1000, bc / 2 - bbp, hc / 2 - tfc, ybp, bc / 2, 0.7F)
            Knot2Box(hc / 2 - tfc - tbp, ybp - data.hbp / 1000, -bc / 2, hc / 2 - tfc, ybp, -bc / 2 + bbp, 0.7F)
        End If

        'Beam, haunch and stiffener, turned by the beam's slope about the end plate face
        Gl.glPushMatrix()
        Gl.glTranslatef(x1, -hb / 2, 0)
        Gl.glRotatef(degrees, 0.0F, 0.0F, 1.0F)
        Gl.glTranslatef(-x1, hb / 2, 0)

        Knot2Box(x1, -tfb, -bb / 2, x1 + L, 0, bb / 2, 0.3F)
        Knot2Box(x1, -hb, -bb / 2, x1 + L, -hb + tfb, bb / 2, 0.3F)
        Knot2Box(x1, -hb + tfb, -twb / 2, x1 + L, -tfb, twb / 2, 0.4F)

        Dim Lh As Single = 0
        If UseHaunch And Theta > 0 Then
            ' The haunch flange rises from h_haunch below the beam at the end plate to the beam's
            ' bottom flange, at the angle Theta; its web fills the triangle above it.
            Dim hh As Single = h_haunch / 1000
            Lh = hh / Tan(PI * Theta / 180)
            Dim bh As Single = haunch.b / 1000
            Dim tfh As Single = haunch.tf / 1000
            Dim twh As Single = haunch.tw / 1000
            Gl.glColor3f(0.35F, 0.35F, 0.35F)
            For Each zz As Single In New Single() {-bh / 2, bh / 2}
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(x1, -hb - hh, zz)
                Gl.glVertex3f(x1 + Lh, -hb, zz)
                Gl.glVertex3f(x1 + Lh, -hb + tfh, zz)
                Gl.glVertex3f(x1, -hb - hh + tfh, zz)
                Gl.glEnd()
            Next
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(x1, -hb - hh, -bh / 2)
            Gl.glVertex3f(x1 + Lh, -hb, -bh / 2)
            Gl.glVertex3f(x1 + Lh, -hb, bh / 2)
            Gl.glVertex3f(x1, -hb - hh, bh / 2)
            Gl.glEnd()
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glVertex3f(x1, -hb - hh + tfh, -bh / 2)
            Gl.glVertex3f(x1 + Lh, -hb + tfh, -bh / 2)
            Gl.glVertex3f(x1 + Lh, -hb + tfh, bh / 2)
            Gl.glVertex3f(x1, -hb - hh + tfh, bh / 2)
            Gl.glEnd()
            Gl.glColor3f(0.45F, 0.45F, 0.45F)
            For Each zz As Single In New Single() {-twh / 2, twh / 2}
                Gl.glBegin(Gl.GL_POLYGON)
                Gl.glVertex3f(x1, -hb - hh + tfh, zz)
                Gl.glVertex3f(x1 + Lh, -hb, zz)
                Gl.glVertex3f(x1, -hb, zz)
                Gl.glEnd()
            Next
        End If

        If UseStiffener Then
            ' A web stiffener pair across the beam depth where the haunch ends (at the end plate
            ' without a haunch).
            Dim ts As Single = tst_beam / 1000
            Dim bs As Single = Min(bst_beam / 1000, bb / 2 - twb / 2)
            Dim xs As Single = x1 + Max(Lh, ts)
            Knot2Box(xs - ts, -hb + tfb, twb / 2, xs, -tfb, twb / 2 + bs, 0.6F)
            Knot2Box(xs - ts, -hb + tfb, -twb / 2 - bs, xs, -tfb, -twb / 2, 0.6F)
        End If

        Gl.glPopMatrix()

        'Bolts: head on the end plate, shank through the plate and the column flange (and a
        'backing plate), washer and nut inside the column flange
        Dim d As Single = bolts.d / 1000
        Dim dw As Single = bolts.dw / 1000
        Dim dn As Single = bolts.dn / 1000
        Dim tw As Single = bolts.tw / 1000
        Dim tn As Single = bolts.tn / 1000
        Dim th As Single = bolts.th / 1000
        Dim rows() As Double = EvlaVo.GeneralMethods.FindBoltsDistances_Endplate(ep, beam)
        For i As Integer = 0 To rows.GetLength(0) - 1
            Dim cols As Integer
            If i < ep.RowsUp Then
                cols = ep.ColumnsUp
            ElseIf i < ep.RowsUp + ep.RowsBeside Then
                cols = ep.ColumnsBeside
            Else
                cols = ep.ColumnsBelow
            End If
            Dim yb As Single = hover - rows(i) / 1000
            ' Behind a backing plate the nut sits on the plate instead of the flange.
            Dim xn As Single = hc / 2 - tfc
            If (bpUp And yb > hover + data.ebp / 1000 - data.hbp / 1000) Or (bpDown And yb < hover - hp - data.ebp / 1000 + data.hbp / 1000) Then xn = xn - tbp
            For j As Integer = 0 To Max(cols, 1) - 1
                Dim zb As Single = 0
                If cols > 1 Then zb = (-ep.width / 2 + ep.e1 + j * (ep.width - 2 * ep.e1) / (cols - 1)) / 1000
                Dim x0 As Single = xn - tw - tn
                Gl.glPushMatrix()
                Gl.glTranslatef(x0, yb, zb)
                Gl.glRotatef(90.0F, 0.0F, 1.0F, 0.0F)
                'nut
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluCylinder(quadratic, dn / 2, dn / 2, tn, 6, 6)
                Glu.gluDisk(quadratic, 0, dn / 2, 6, 6)
                'washer
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, dw / 2, dw / 2, tw, 32, 32)
                Glu.gluDisk(quadratic, d / 2, dw / 2, 32, 32)
                'shank
                Gl.glTranslatef(0.0F, 0.0F, -tn)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluCylinder(quadratic, d / 2, d / 2, x1 - x0, 32, 32)
                'head
                Gl.glTranslatef(0.0F, 0.0F, x1 - x0)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluCylinder(quadratic, dn / 2, dn / 2, th, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, th)
                Glu.gluDisk(quadratic, 0, dn / 2, 6, 6)
                Gl.glPopMatrix()
            Next
        Next

    End Sub

    ''' <summary>
    ''' A plate between two corners, drawn as six grey faces; the shade is lighter on the end
    ''' faces so that faces which meet stay distinct.
    ''' </summary>
    Private Sub Knot2Box(ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal z2 As Single, ByVal shade As Single)
        Gl.glColor3f(shade, shade, shade)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(x1, y1, z1) : Gl.glVertex3f(x2, y1, z1) : Gl.glVertex3f(x2, y2, z1) : Gl.glVertex3f(x1, y2, z1)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(x1, y1, z2) : Gl.glVertex3f(x2, y1, z2) : Gl.glVertex3f(x2, y2, z2) : Gl.glVertex3f(x1, y2, z2)
        Gl.glEnd()
        Gl.glColor3f(shade + 0.1F, shade + 0.1F, shade + 0.1F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(x1, y1, z1) : Gl.glVertex3f(x2, y1, z1) : Gl.glVertex3f(x2, y1, z2) : Gl.glVertex3f(x1, y1, z2)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(x1, y2, z1) : Gl.glVertex3f(x2, y2, z1) : Gl.glVertex3f(x2, y2, z2) : Gl.glVertex3f(x1, y2, z2)
        Gl.glEnd()
        Gl.glColor3f(shade + 0.2F, shade + 0.2F, shade + 0.2F)
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(x1, y1, z1) : Gl.glVertex3f(x1, y2, z1) : Gl.glVertex3f(x1, y2, z2) : Gl.glVertex3f(x1, y1, z2)
        Gl.glEnd()
        Gl.glBegin(Gl.GL_POLYGON)
        Gl.glVertex3f(x2, y1, z1) : Gl.glVertex3f(x2, y2, z1) : Gl.glVertex3f(x2, y2, z2) : Gl.glVertex3f(x2, y1, z2)
        Gl.glEnd()
    End Sub

#End Region

End Module
