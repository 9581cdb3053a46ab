Option Strict Off
Option Explicit On
Imports Tao.OpenGl
Imports EvlaVo

Partial Module knot

    ''' <summary>
    ''' Builds the end-plate beam splice into display list 1: two beam stubs meeting at the splice
    ''' plane z = 0, an end plate welded to each, the bolt rows through both plates, the haunches
    ''' under the beams, the beam web stiffeners, and the load arrows when loads is set. Every
    ''' dimension from Data is divided by 1000. The plates are centred on y = 0 and x = 0; the beams
    ''' run along +z (second beam) and -z (first beam), falling away from the plates at degrees.
    ''' </summary>
    Public Sub CreateKnot(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)
        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

        Dim Data As EndPlateBeamSplicesData = CType(connection, EndPlateBeamSplicesConnection).Data

        ' Depths are measured along the plate, so an inclined beam meets it with h / cos(degrees).
        Dim slope As Single = Math.Tan(Math.PI * Data.degrees / 180)
        Dim cosd As Single = Math.Cos(Math.PI * Data.degrees / 180)
        Dim hBeam As Single = Data.Beam.h / 1000.0 / cosd
        Dim tfBeam As Single = Data.Beam.tf / 1000.0 / cosd
        Dim twBeam As Single = Data.Beam.tw / 1000.0
        Dim bBeam As Single = Data.Beam.b / 1000.0
        Dim hollow As Boolean = Data.Beam.isO Or Data.Beam.isO2

        Dim tPlate As Single = Data.EndPlate.thickness / 1000.0
        Dim wPlate As Single = Data.EndPlate.width / 1000.0
        Dim hPlate As Single = Data.EndPlate.height / 1000.0
        Dim yPlateTop As Single = hPlate / 2
        ' Top and bottom faces of the beam where it meets its plate.
        Dim yTop As Single = yPlateTop - Data.EndPlate.h_over / 1000.0
        Dim yBottom As Single = yTop - hBeam
        ' A fixed stub length, independent of the section size.
        Dim beamLength As Single = 0.6

        Dim quadPlates As Glu.GLUquadric = Glu.gluNewQuadric
        Glu.gluQuadricDrawStyle(quadPlates, Glu.GLU_FILL)

        ' side = +1 draws the second beam (+z), side = -1 the first beam (-z). Both fall away from
        ' the splice by the same slope.
        For Each side As Integer In New Integer() {1, -1}
            Dim z1 As Single = side * tPlate
            Dim z2 As Single = side * (tPlate + beamLength)

            ' End plate.
            SpliceSolid(-wPlate / 2, wPlate / 2, yPlateTop - hPlate, yPlateTop, 0, z1, 0, 0.25, 0.3, 0.45)

            ' Beam: flanges and web (or the four walls of a hollow section).
            SpliceSolid(-bBeam / 2, bBeam / 2, yTop - tfBeam, yTop, z1, z2, slope, 0.3, 0.3, 0.3)
            SpliceSolid(-bBeam / 2, bBeam / 2, yBottom, yBottom + tfBeam, z1, z2, slope, 0.3, 0.3, 0.3)
            If hollow Then
                SpliceSolid(-bBeam / 2, -bBeam / 2 + twBeam, yBottom + tfBeam, yTop - tfBeam, z1, z2, slope, 0.4, 0.4, 0.4)
                SpliceSolid(bBeam / 2 - twBeam, bBeam / 2, yBottom + tfBeam, yTop - tfBeam, z1, z2, slope, 0.4, 0.4, 0.4)
            Else
                SpliceSolid(-twBeam / 2, twBeam / 2, yBottom + tfBeam, yTop - tfBeam, z1, z2, slope, 0.4, 0.4, 0.4)
            End If

            ' Haunch: a cut section under the beam, h_haunch deep at the plate, its flange meeting
            ' the beam's lower flange at Theta.
            Dim zStiff As Single = side * (tPlate + Data.Beam.h / 1000.0)
            If Data.UseOfHaunch And Data.Theta > 0 Then
                Dim hh As Single = Data.h_haunch / 1000.0
                Dim lh As Single = hh / Math.Tan(Math.PI * Data.Theta / 180)
                Dim tfh As Single = Data.Haunch.tf / 1000.0
                Dim twh As Single = Data.Haunch.tw / 1000.0
                Dim bh As Single = Data.Haunch.b / 1000.0
                zStiff = side * (tPlate + lh)
                ' Flange: a sloping plate from hh below the beam at the plate up to the beam.
                SpliceWedge(-bh / 2, bh / 2, yBottom - hh, yBottom - hh + tfh, yBottom - tfh, yBottom, z1, side * (tPlate + lh), slope, 0.3, 0.3, 0.35)
                ' Web: the triangle between the haunch flange and the beam.
                SpliceWedge(-twh / 2, twh / 2, yBottom - hh + tfh, yBottom, yBottom, yBottom, z1, side * (tPlate + lh), slope, 0.4, 0.4, 0.45)
            End If

            ' Beam web stiffeners, one each side of the web, where the haunch ends.
            If Data.Stiffener_beam Then
                Dim tst As Single = Data.tst_beam / 1000.0
                Dim bst As Single = Data.bst_beam / 1000.0
                Dim dy As Single = -(Math.Abs(zStiff) - tPlate) * slope
                SpliceSolid(twBeam / 2, bst / 2, yBottom + tfBeam + dy, yTop - tfBeam + dy, zStiff - tst / 2, zStiff + tst / 2, 0, 0.5, 0.3, 0.3)
                SpliceSolid(-bst / 2, -twBeam / 2, yBottom + tfBeam + dy, yTop - tfBeam + dy, zStiff - tst / 2, zStiff + tst / 2, 0, 0.5, 0.3, 0.3)
            End If

            'Gets loads if checking in Check menu is being done
            If loads = True Then
                Gl.glPushMatrix()
                ' The arrows start 0.1 beyond the stub's end, on the beam's mid-depth.
                Gl.glTranslatef(0, (yTop + yBottom) / 2 - beamLength * slope, side * (tPlate + beamLength + 0.1))
                ' Axial force (blue), along the beam towards the splice.
                Gl.glPushMatrix()
                If side = 1 Then Gl.glRotatef(180.0, 0.0, 1.0, 0.0)
                Gl.glColor3f(0, 0, 1)
                Glu.gluCylinder(quadPlates, 0.01, 0.01, 0.5, 32, 32)
                Gl.glTranslatef(0, 0, 0.5)
                Glu.gluCylinder(quadPlates, 0.03, 0, 0.05, 32, 32)
                Gl.glPopMatrix()
                ' Shear (green), downward.
                Gl.glPushMatrix()
                Gl.glTranslatef(0.0, 0.25, 0.0)
                Gl.glRotatef(90.0, 1.0, 0.0, 0.0)
                Gl.glColor3f(0, 1, 0)
                Glu.gluCylinder(quadPlates, 0.01, 0.01, 0.5, 32, 32)
                Gl.glTranslatef(0, 0, 0.5)
                Glu.gluCylinder(quadPlates, 0.03, 0, 0.05, 32, 32)
                Gl.glPopMatrix()
                ' Moment (yellow), half a ring about the x axis with its head at the 0° end.
                Gl.glTranslatef(0.0, 0.0, side * 0.05)
                Gl.glRotatef(-90.0, 0.0, 1.0, 0.0)
                Gl.glColor3f(1, 1, 0)
                Glu.gluPartialDisk(quadPlates, 0.15, 0.16, 20, 4, 0, 180)
                Gl.glRotatef(90.0, 0.0, 1.0, 0.0)
                Gl.glTranslatef(0, 0.155, -0.02)
                Glu.gluCylinder(quadPlates, 0, 0.01, 0.03, 32, 32)
                Gl.glPopMatrix()
            End If
        Next

        ' Bolts: one per row and column, through both plates, head on the first plate (-z) and
        ' washer and nut on the second (+z).
        Dim dw As Single = Data.Bolts.dw / 1000.0
        Dim tw As Single = Data.Bolts.tw / 1000.0
        Dim dn As Single = Data.Bolts.dn / 1000.0
        Dim tn As Single = Data.Bolts.tn / 1000.0
        Dim th As Single = Data.Bolts.th / 1000.0
        Dim rBolt As Single = Data.Bolts.d / 2000.0
        ' Hexagon across the corners for a width across flats of dn.
        Dim rNut As Single = dn / Math.Sqrt(3)
        ' The shank ends this far past the nut.
        Dim lEnd As Single = 0.01

        Dim beam As New UILibrary.Membervalues
        Data.Beam.CopyTo(beam)
        beam.h = Data.Beam.h / cosd
        beam.tf = Data.Beam.tf / cosd
        Dim rows() As Double = GeneralMethods.FindBoltsDistances_Endplate(Data.EndPlate, beam)
        Dim groups(,) As Integer = {{Data.EndPlate.RowsUp, Data.EndPlate.ColumnsUp}, {Data.EndPlate.RowsBeside, Data.EndPlate.ColumnsBeside}, {Data.EndPlate.RowsBelow, Data.EndPlate.ColumnsBelow}}
        Dim pos As Integer = 0
        For g As Integer = 0 To 2
            If groups(g, 0) * groups(g, 1) > 0 Then
                Dim n As Integer = groups(g, 1)
                For i As Integer = 1 To groups(g, 0)
                    Dim y As Single = yPlateTop - rows(pos) / 1000.0
                    pos += 1
                    For j As Integer = 1 To n
                        ' One column sits in the middle, more are spread between the e1 edge
                        ' distances.
                        Dim x As Single
                        If n = 1 Then
                            x = 0
                        Else
                            x = -wPlate / 2 + (Data.EndPlate.e1 + (j - 1) * (Data.EndPlate.width - 2 * Data.EndPlate.e1) / (n - 1)) / 1000.0
                        End If

                        Gl.glPushMatrix()
                        Gl.glTranslatef(x, y, tPlate)
                        ' Washer, shank, nut, shank end on the second plate.
                        Gl.glColor3f(0.1, 0.1, 0.1)
                        Glu.gluCylinder(quadPlates, dw / 2, dw / 2, tw, 32, 32)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluCylinder(quadPlates, rBolt, rBolt, tw + tn + lEnd, 32, 32)
                        Gl.glTranslatef(0, 0, tw)
                        Glu.gluDisk(quadPlates, rBolt, dw / 2, 32, 32)
                        Gl.glColor3f(0, 0, 0)
                        Glu.gluCylinder(quadPlates, rNut, rNut, tn, 6, 6)
                        Gl.glTranslatef(0, 0, tn)
                        Gl.glColor3f(0, 0, 0.2)
                        Glu.gluDisk(quadPlates, 0, rNut, 6, 6)
                        Gl.glTranslatef(0, 0, lEnd)
                        Gl.glColor3f(0.1, 0.1, 0.2)
                        Glu.gluDisk(quadPlates, 0, rBolt, 32, 32)
                        Gl.glPopMatrix()

                        Gl.glPushMatrix()
                        ' The 180° turn makes the head grow away from the first plate.
                        Gl.glTranslatef(x, y, -tPlate)
                        Gl.glRotatef(180.0, 0, 1, 0)
                        Gl.glColor3f(0.1, 0.1, 0.1)
                        Glu.gluCylinder(quadPlates, dw / 2, dw / 2, tw, 32, 32)
                        Gl.glTranslatef(0, 0, tw)
                        Glu.gluDisk(quadPlates, 0, dw / 2, 32, 32)
                        Gl.glColor3f(0, 0, 0)
                        Glu.gluCylinder(quadPlates, rNut, rNut, th, 6, 6)
                        Gl.glTranslatef(0, 0, th)
                        Gl.glColor3f(0, 0, 0.2)
                        Glu.gluDisk(quadPlates, 0, rNut, 6, 6)
                        Gl.glPopMatrix()
                    Next
                Next
            End If
        Next

        Glu.gluDeleteQuadric(quadPlates)
        Data = Nothing
        Gl.glEndList()
    End Sub

    ''' <summary>
    ''' A box from x1 to x2, y1 to y2 at the plate end (z = z1), running to z = z2 and falling by
    ''' slope per unit of length away from z1.
    ''' </summary>
    Private Sub SpliceSolid(ByVal x1 As Single, ByVal x2 As Single, ByVal y1 As Single, ByVal y2 As Single, ByVal z1 As Single, ByVal z2 As Single, ByVal slope As Single, ByVal r As Single, ByVal g As Single, ByVal b As Single)
        SpliceWedge(x1, x2, y1, y2, y1, y2, z1, z2, slope, r, g, b)
    End Sub

    ''' <summary>
    ''' A prism whose section runs from yNear1 to yNear2 at z1 and from yFar1 to yFar2 at z2, the
    ''' far end lowered by slope·|z2 − z1|. Its faces get three shades of the given colour so
    ''' neighbouring faces stay apart.
    ''' </summary>
    Private Sub SpliceWedge(ByVal x1 As Single, ByVal x2 As Single, ByVal yNear1 As Single, ByVal yNear2 As Single, ByVal yFar1 As Single, ByVal yFar2 As Single, ByVal z1 As Single, ByVal z2 As Single, ByVal slope As Single, ByVal r As Single, ByVal g As Single, ByVal b As Single)
        Dim drop As Single = Math.Abs(z2 - z1) * slope
        Dim v(,) As Single = {{x1, yNear1, z1}, {x2, yNear1, z1}, {x2, yNear2, z1}, {x1, yNear2, z1},
                              {x1, yFar1 - drop, z2}, {x2, yFar1 - drop, z2}, {x2, yFar2 - drop, z2}, {x1, yFar2 - drop, z2}}
        Dim faces(,) As Integer = {{0, 1, 2, 3}, {4, 5, 6, 7}, {0, 1, 5, 4}, {3, 2, 6, 7}, {0, 3, 7, 4}, {1, 2, 6, 5}}
        Dim shade() As Single = {1.2, 1.2, 0.9, 0.9, 1.0, 1.0}
        For f As Integer = 0 To 5
            Gl.glBegin(Gl.GL_POLYGON)
            Gl.glColor3f(r * shade(f), g * shade(f), b * shade(f))
            For k As Integer = 0 To 3
                Gl.glVertex3f(v(faces(f, k), 0), v(faces(f, k), 1), v(faces(f, k), 2))
            Next
            Gl.glEnd()
        Next
    End Sub

End Module
