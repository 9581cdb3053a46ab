Imports Tao.OpenGl

Partial Module knot
#Region "ConstructKnot1"

    ''' <summary>
    ''' Records the column base of 005_ColumnBase into display list 1 from
    ''' ColumnBasePlateConnection.Data: footing, grout, base plate, column stub (inclined by
    ''' degreesxz and degreesxy), stiffeners, anchors with their anchorage ends, and the axial load
    ''' arrow when loads is set. Lengths are divided by 1000. In model axes y is up with the plate's
    ''' underside at y = 0, x runs along the plate height (the column depth) and z along its width.
    ''' </summary>
    Public Sub CreateKnot1(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)

        Gl.glNewList(KnotDisplayList, Gl.GL_COMPILE)

        With CType(connection, EvlaVo.ColumnBasePlateConnection).Data

            Dim H As Single = .BasePlate.height / 1000
            Dim W As Single = .BasePlate.width / 1000
            Dim t As Single = .BasePlate.thickness / 1000
            Dim tg As Single = .tg / 1000
            Dim af As Single = .af / 1000
            Dim bf As Single = .bf / 1000
            Dim hf As Single = .hf / 1000
            ' The footing reaches ar beyond the plate's lower edge (x = H/2) and br beyond its
            ' left edge (z = -W/2).
            Dim fx1 As Single = H / 2 + .ar / 1000 - af
            Dim fz1 As Single = -W / 2 - .br / 1000

            Dim hc As Single = .Column.h / 1000
            Dim bc As Single = .Column.b / 1000
            Dim tw As Single = .Column.tw / 1000
            Dim tf As Single = .Column.tf / 1000
            If .Column.isO2 Then
                hc = .Column.d / 1000
                bc = hc
                tw = .Column.t / 1000
            End If
            ' Column centre on the plate.
            Dim xc As Single = -H / 2 + (.BasePlate.h_over / 1000) + hc / 2
            Dim zc As Single = -W / 2 + (.BasePlate.b_over / 1000) + bc / 2
            Dim stub As Single = Math.Max(3 * hc, 0.6F)

            Dim d As Single = .Bolts.d / 1000
            Dim dw As Single = .Bolts.dw / 1000
            Dim dn As Single = .Bolts.dn / 1000
            Dim tww As Single = .Bolts.tw / 1000
            Dim tn As Single = .Bolts.tn / 1000
            Dim lb As Single = .Lb / 1000
            If .CalcLb Or lb <= 0 Then lb = (.hf - .barcover) / 1000

            Dim quadratic As Glu.GLUquadric = Glu.gluNewQuadric()
            Glu.gluQuadricDrawStyle(quadratic, Glu.GLU_FILL)

            'Footing
            Gl.glColor3f(0.55F, 0.55F, 0.5F)
            CB1Box(fx1, -tg - hf, fz1, fx1 + af, -tg, fz1 + bf)

            'Grout
            Gl.glColor3f(0.7F, 0.7F, 0.65F)
            CB1Box(-H / 2, -tg, -W / 2, H / 2, 0, W / 2)

            'Base plate
            Gl.glColor3f(0.0F, 0.3F, 0.6F)
            CB1Box(-H / 2, 0, -W / 2, H / 2, t, W / 2)

            'Stiffeners around the flanges (yy) and around the web (zz)
            Dim hst As Single = .hst / 1000
            Dim tst As Single = .tst / 1000
            Gl.glColor3f(0.2F, 0.5F, 0.7F)
            If .UseOfStiffeners_yy Then
                CB1Box(-H / 2, t, zc - tst / 2, xc - hc / 2, t + hst, zc + tst / 2)
                CB1Box(xc + hc / 2, t, zc - tst / 2, H / 2, t + hst, zc + tst / 2)
            End If
            If .UseOfStiffeners_zz Then
                CB1Box(xc - tst / 2, t, -W / 2, xc + tst / 2, t + hst, zc - bc / 2)
                CB1Box(xc - tst / 2, t, zc + bc / 2, xc + tst / 2, t + hst, W / 2)
            End If

            'Column stub, tilted about its foot by the two angles
            Gl.glPushMatrix()
            Gl.glTranslatef(xc, t, zc)
            Gl.glRotatef(CSng(.degreesxz - 90), 0.0F, 0.0F, 1.0F)
            Gl.glRotatef(CSng(90 - .degreesxy), 1.0F, 0.0F, 0.0F)
            Gl.glColor3f(0.4F, 0.4F, 0.4F)
            If .Column.isO2 Then
                Gl.glPushMatrix()
                Gl.glRotatef(-90.0F, 1.0F, 0.0F, 0.0F)
                Glu.gluCylinder(quadratic, hc / 2, hc / 2, stub, 32, 32)
                Glu.gluCylinder(quadratic, hc / 2 - tw, hc / 2 - tw, stub, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, stub)
                Glu.gluDisk(quadratic, hc / 2 - tw, hc / 2, 32, 32)
                Gl.glPopMatrix()
            ElseIf .Column.isO Then
                CB1Box(-hc / 2, 0, -bc / 2, hc / 2, stub, -bc / 2 + tw)
                CB1Box(-hc / 2, 0, bc / 2 - tw, hc / 2, stub, bc / 2)
                CB1Box(-hc / 2, 0, -bc / 2, -hc / 2 + tf, stub, bc / 2)
                CB1Box(hc / 2 - tf, 0, -bc / 2, hc / 2, stub, bc / 2)
            Else
                CB1Box(-hc / 2, 0, -bc / 2, -hc / 2 + tf, stub, bc / 2)
                CB1Box(hc / 2 - tf, 0, -bc / 2, hc / 2, stub, bc / 2)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                CB1Box(-hc / 2 + tf, 0, -tw / 2, hc / 2 - tf, stub, tw / 2)
            End If

            ' The load arrow points down the column axis onto its top end.
            If loads Then
                Gl.glPushMatrix()
                Gl.glTranslatef(0.0F, stub + 0.6F, 0.0F)
                Gl.glRotatef(90.0F, 1.0F, 0.0F, 0.0F)
                Gl.glColor3f(0.0F, 1.0F, 0.0F)
                Glu.gluCylinder(quadratic, 0.01, 0.01, 0.5, 32, 32)
                Gl.glTranslatef(0.0F, 0.0F, 0.5F)
                Glu.gluCylinder(quadratic, 0.03, 0, 0.05, 32, 32)
                Gl.glPopMatrix()
            End If
            Gl.glPopMatrix()

            'Anchors: the same layout as the calculation, one row above the column, rows beside
            'the web at both plate sides and one row below.
            Dim anchors As New ArrayList
            Dim span As Single = W - (.BasePlate.e1 + .BasePlate.e1tonos) / 1000
            Dim zl As Single = -W / 2 + .BasePlate.e1 / 1000
            If .BasePlate.RowsUp > 0 Then
                For i As Integer = 1 To .BasePlate.ColumnsUp
                    anchors.Add(New Drawing.PointF(-H / 2 + .BasePlate.e2up / 1000, zl + (i - 1) * span / Math.Max(.BasePlate.ColumnsUp - 1, 1)))
                Next
            End If
            If .BasePlate.ColumnsBeside > 0 Then
                Dim rowdistance As Single = 0
                If .BasePlate.RowsBeside > 1 Then rowdistance = (.Column.h - 2 * .Column.tf - .BasePlate.e2beside - .BasePlate.e2tonosbeside) / 1000 / (.BasePlate.RowsBeside - 1)
                For j As Integer = 1 To .BasePlate.RowsBeside
                    Dim x As Single = -H / 2 + (.BasePlate.h_over + .Column.tf + .BasePlate.e2beside) / 1000 + (j - 1) * rowdistance
                    anchors.Add(New Drawing.PointF(x, zl))
                    anchors.Add(New Drawing.PointF(x, W / 2 - .BasePlate.e1tonos / 1000))
                Next
            End If
            If .BasePlate.RowsBelow > 0 Then
                For i As Integer = 1 To .BasePlate.ColumnsBelow
                    anchors.Add(New Drawing.PointF(H / 2 - .BasePlate.e2tonosbelow / 1000, zl + (i - 1) * span / Math.Max(.BasePlate.ColumnsBelow - 1, 1)))
                Next
            End If

            Dim ends As Single = d
            For Each p As Drawing.PointF In anchors
                Gl.glPushMatrix()
                ' Local z now points down (world -y), starting from the end above the nut.
                Gl.glTranslatef(p.X, t + tww + tn + ends, p.Y)
                Gl.glRotatef(90.0F, 1.0F, 0.0F, 0.0F)
                Gl.glColor3f(0.7F, 0.7F, 0.8F)
                Glu.gluDisk(quadratic, 0, d / 2, 32, 32)
                Glu.gluCylinder(quadratic, d / 2, d / 2, ends + tn + tww + t + tg + lb, 32, 32)
                'nut and washer on the plate
                Gl.glTranslatef(0.0F, 0.0F, ends)
                Gl.glColor3f(0.8F, 0.8F, 0.8F)
                Glu.gluDisk(quadratic, 0, dn / 2, 6, 6)
                Gl.glColor3f(0.7F, 0.7F, 0.7F)
                Glu.gluCylinder(quadratic, dn / 2, dn / 2, tn, 6, 6)
                Gl.glTranslatef(0.0F, 0.0F, tn)
                Gl.glColor3f(0.5F, 0.5F, 0.5F)
                Glu.gluDisk(quadratic, 0, dw / 2, 32, 32)
                Glu.gluCylinder(quadratic, dw / 2, dw / 2, tww, 32, 32)
                'anchorage end in the footing
                Gl.glTranslatef(0.0F, 0.0F, tww + t + tg + lb)
                Gl.glColor3f(0.6F, 0.6F, 0.7F)
                If .HookedAnchorage Then
                    Gl.glRotatef(-90.0F, 0.0F, 1.0F, 0.0F)
                    Glu.gluCylinder(quadratic, d / 2, d / 2, 4 * d, 32, 32)
                ElseIf .NutAnchorage Then
                    Dim r As Single = Math.Max(.DNutAnchorage / 2000, dn / 2)
                    Glu.gluCylinder(quadratic, r, r, tn, 6, 6)
                    Glu.gluDisk(quadratic, 0, r, 6, 6)
                ElseIf .CircPlateAnchorage Then
                    Dim r As Single = .DCircPlateAnchorage / 2000
                    Dim tp As Single = .tCircPlateAnchorage / 1000
                    Glu.gluDisk(quadratic, 0, r, 32, 32)
                    Glu.gluCylinder(quadratic, r, r, tp, 32, 32)
                    Gl.glTranslatef(0.0F, 0.0F, tp)
                    Glu.gluDisk(quadratic, 0, r, 32, 32)
                ElseIf .SquarePlateAnchorage Then
                    Dim a As Single = .aSquarePlateAnchorage / 2000
                    CB1Box(-a, -a, 0, a, a, .tSquarePlateAnchorage / 1000)
                Else
                    Glu.gluDisk(quadratic, 0, d / 2, 32, 32)
                End If
                Gl.glPopMatrix()
            Next

            Glu.gluDeleteQuadric(quadratic)

        End With

        Gl.glEndList()

    End Sub

    ''' <summary>
    ''' A solid box between two opposite corners, in the current colour.
    ''' </summary>
    Private Sub CB1Box(ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal z2 As Single)
        Gl.glBegin(Gl.GL_QUADS)
        Gl.glVertex3f(x1, y1, z1) : Gl.glVertex3f(x2, y1, z1) : Gl.glVertex3f(x2, y1, z2) : Gl.glVertex3f(x1, y1, z2)
        Gl.glVertex3f(x1, y2, z1) : Gl.glVertex3f(x1, y2, z2) : Gl.glVertex3f(x2, y2, z2) : Gl.glVertex3f(x2, y2, z1)
        Gl.glVertex3f(x1, y1, z1) : Gl.glVertex3f(x1, y2, z1) : Gl.glVertex3f(x2, y2, z1) : Gl.glVertex3f(x2, y1, z1)
        Gl.glVertex3f(x1, y1, z2) : Gl.glVertex3f(x2, y1, z2) : Gl.glVertex3f(x2, y2, z2) : Gl.glVertex3f(x1, y2, z2)
        Gl.glVertex3f(x1, y1, z1) : Gl.glVertex3f(x1, y1, z2) : Gl.glVertex3f(x1, y2, z2) : Gl.glVertex3f(x1, y2, z1)
        Gl.glVertex3f(x2, y1, z1) : Gl.glVertex3f(x2, y2, z1) : Gl.glVertex3f(x2, y2, z2) : Gl.glVertex3f(x2, y1, z2)
        Gl.glEnd()
    End Sub

#End Region

End Module
