' Draws steel angle and channel sections as solid extrusions in immediate-mode OpenGL, one flat
' gray quad per face. Each section's cross-section lies in the x-y plane, centered vertically on y
' = 0, with its back plane at x = 0, and is extruded along z from 0 to l. The mirrored variants
' negate every x coordinate, so the section extends toward -x instead of +x. The subs take only
' dimensions, so the caller's current transform decides where each piece lands. The last color set
' remains the current GL color after each sub returns.
Imports Tao.OpenGl

Partial Module knot
#Region "3D Graphics subs"
    'Left side anchor chair angle
    Private Sub Lsec1(ByVal h As Single, ByVal b As Single, ByVal t As Single, ByVal l As Single)
        ' The angle is built from ten separate quads shaded by orientation: web faces 0.8, flange
        ' top and underside 0.7, end caps 0.6, edge strips 0.65. No normals are set, so faces are
        ' told apart by shade alone. Mode 9 is GL_POLYGON, so each four-vertex block renders as
        ' one flat quad.
        Gl.glBegin(9)
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glEnd()
        'End p1
        Gl.glBegin(9)
        ' The inner web face at x = t still spans the full height, so its top strip lies inside
        ' the flange and is hidden rather than trimmed.
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glVertex3f(t, -h / 2, 0)
        Gl.glVertex3f(t, -h / 2, l)
        Gl.glVertex3f(t, h / 2, l)
        Gl.glVertex3f(t, h / 2, 0)
        Gl.glEnd()
        'End p2
        Gl.glBegin(9)
        ' With h = 100, b = 50 and t = 5, the flange occupies y 45 to 50 and x 0 to 50, sharing
        ' its top plane with the web's top edge.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(b, h / 2, l)
        Gl.glVertex3f(b, h / 2, 0)
        Gl.glEnd()
        'End p3
        Gl.glBegin(9)
        ' The flange underside is offset down from the top by the same thickness t used for the
        ' web, so both legs of the angle have equal thickness.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2 - t, 0)
        Gl.glVertex3f(0, h / 2 - t, l)
        Gl.glVertex3f(b, h / 2 - t, l)
        Gl.glVertex3f(b, h / 2 - t, 0)
        Gl.glEnd()
        'End p4
        Gl.glBegin(9)
        ' The end caps at z = l and z = 0 close the web over its full t by h cross-section.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(t, h / 2, l)
        Gl.glVertex3f(t, -h / 2, l)
        Gl.glEnd()
        'End p5
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(t, h / 2, 0)
        Gl.glVertex3f(t, -h / 2, 0)
        Gl.glEnd()
        'End p6
        Gl.glBegin(9)
        ' The flange caps overlap the web caps in the t by t corner square. Both lie in the same
        ' plane with the same 0.6 shade, so the overlap does not show.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, h / 2 - t, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(b, h / 2, l)
        Gl.glVertex3f(b, h / 2 - t, l)
        Gl.glEnd()
        'End p7
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, h / 2 - t, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(b, h / 2, 0)
        Gl.glVertex3f(b, h / 2 - t, 0)
        Gl.glEnd()
        'End p8
        Gl.glBegin(9)
        ' The flange tip at x = b closes the free edge of the horizontal leg.
        Gl.glColor3f(0.65, 0.65, 0.65)
        Gl.glVertex3f(b, h / 2 - t, 0)
        Gl.glVertex3f(b, h / 2 - t, l)
        Gl.glVertex3f(b, h / 2, l)
        Gl.glVertex3f(b, h / 2, 0)
        Gl.glEnd()
        'End p9
        Gl.glBegin(9)
        ' The web foot at y = -h/2 closes the last open side of the solid.
        Gl.glColor3f(0.65, 0.65, 0.65)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(t, -h / 2, 0)
        Gl.glVertex3f(t, -h / 2, l)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glEnd()
        'End p10
    End Sub
    'Anchor chair angle, mirrored
    Private Sub Lsec2(ByVal h As Single, ByVal b As Single, ByVal t As Single, ByVal l As Single)
        ' This draws the same ten faces as Lsec1 with x negated, so two angles drawn at the same
        ' origin, one with each sub, sit back to back on the plane x = 0.
        Gl.glBegin(9)
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glEnd()
        'End p1
        Gl.glBegin(9)
        ' The inner web face is at x = -t, on the opposite side of the shared back plane from
        ' Lsec1's.
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glVertex3f(-t, -h / 2, 0)
        Gl.glVertex3f(-t, -h / 2, l)
        Gl.glVertex3f(-t, h / 2, l)
        Gl.glVertex3f(-t, h / 2, 0)
        Gl.glEnd()
        'End p2
        Gl.glBegin(9)
        ' The flange runs toward -b; for b = 50 it covers x -50 to 0.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(-b, h / 2, l)
        Gl.glVertex3f(-b, h / 2, 0)
        Gl.glEnd()
        'End p3
        Gl.glBegin(9)
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2 - t, 0)
        Gl.glVertex3f(0, h / 2 - t, l)
        Gl.glVertex3f(-b, h / 2 - t, l)
        Gl.glVertex3f(-b, h / 2 - t, 0)
        Gl.glEnd()
        'End p4
        Gl.glBegin(9)
        ' The end caps cover x -t to 0 over the full web height.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(-t, h / 2, l)
        Gl.glVertex3f(-t, -h / 2, l)
        Gl.glEnd()
        'End p5
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(-t, h / 2, 0)
        Gl.glVertex3f(-t, -h / 2, 0)
        Gl.glEnd()
        'End p6
        Gl.glBegin(9)
        ' The flange caps again overlap the web caps in the corner square, with an identical
        ' shade.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, h / 2 - t, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(-b, h / 2, l)
        Gl.glVertex3f(-b, h / 2 - t, l)
        Gl.glEnd()
        'End p7
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, h / 2 - t, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(-b, h / 2, 0)
        Gl.glVertex3f(-b, h / 2 - t, 0)
        Gl.glEnd()
        'End p8
        Gl.glBegin(9)
        ' The flange tip sits at x = -b.
        Gl.glColor3f(0.65, 0.65, 0.65)
        Gl.glVertex3f(-b, h / 2 - t, 0)
        Gl.glVertex3f(-b, h / 2 - t, l)
        Gl.glVertex3f(-b, h / 2, l)
        Gl.glVertex3f(-b, h / 2, 0)
        Gl.glEnd()
        'End p9
        Gl.glBegin(9)
        ' The web foot closes the bottom of the mirrored web.
        Gl.glColor3f(0.65, 0.65, 0.65)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(-t, -h / 2, 0)
        Gl.glVertex3f(-t, -h / 2, l)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glEnd()
        'End p10
    End Sub
    'chair U angle
    Private Sub Usec1(ByVal h As Single, ByVal b As Single, ByVal tf As Single, ByVal tw As Single, ByVal l As Single)
        ' The channel is built from fourteen quads: a web of thickness tw plus top and bottom
        ' flanges of thickness tf reaching to x = b. The bottom flange uses -h/2 and -(h/2 - tf),
        ' which negate the top flange's heights, so the section is symmetric about y = 0.
        Gl.glBegin(9)
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glEnd()
        'End p1
        Gl.glBegin(9)
        ' The inner web face at x = tw runs the full height, passing inside both flanges.
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glVertex3f(tw, -h / 2, 0)
        Gl.glVertex3f(tw, -h / 2, l)
        Gl.glVertex3f(tw, h / 2, l)
        Gl.glVertex3f(tw, h / 2, 0)
        Gl.glEnd()
        'End p2
        Gl.glBegin(9)
        ' The top face spans the whole width from 0 to b, covering the web's top edge as well.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(b, h / 2, l)
        Gl.glVertex3f(b, h / 2, 0)
        Gl.glEnd()
        'End p3
        Gl.glBegin(9)
        ' The inner face of the top flange is tf below the top.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2 - tf, 0)
        Gl.glVertex3f(0, h / 2 - tf, l)
        Gl.glVertex3f(b, h / 2 - tf, l)
        Gl.glVertex3f(b, h / 2 - tf, 0)
        Gl.glEnd()
        'End p4
        Gl.glBegin(9)
        ' The bottom face spans 0 to b at y = -h/2, so unlike the angle no separate web foot is
        ' needed.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(b, -h / 2, l)
        Gl.glVertex3f(b, -h / 2, 0)
        Gl.glEnd()
        'End p5
        Gl.glBegin(9)
        ' The inner face of the bottom flange: with h = 200 and tf = 10 it sits at y = -90,
        ' mirroring the top flange's inner face at y = 90.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, -(h / 2 - tf), 0)
        Gl.glVertex3f(0, -(h / 2 - tf), l)
        Gl.glVertex3f(b, -(h / 2 - tf), l)
        Gl.glVertex3f(b, -(h / 2 - tf), 0)
        Gl.glEnd()
        'End p6
        Gl.glBegin(9)
        ' The web end caps use the web thickness tw rather than tf.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(tw, h / 2, l)
        Gl.glVertex3f(tw, -h / 2, l)
        Gl.glEnd()
        'End p7
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(tw, h / 2, 0)
        Gl.glVertex3f(tw, -h / 2, 0)
        Gl.glEnd()
        'End p8
        Gl.glBegin(9)
        ' The top flange end caps overlap the web caps in a tw by tf corner region of the same
        ' plane and shade.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, h / 2 - tf, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(b, h / 2, l)
        Gl.glVertex3f(b, h / 2 - tf, l)
        Gl.glEnd()
        'End p9
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, h / 2 - tf, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(b, h / 2, 0)
        Gl.glVertex3f(b, h / 2 - tf, 0)
        Gl.glEnd()
        'End p10
        Gl.glBegin(9)
        ' The bottom flange end caps are at z = l and, in the next block, z = 0.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -(h / 2 - tf), l)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(b, -h / 2, l)
        Gl.glVertex3f(b, -(h / 2 - tf), l)
        Gl.glEnd()
        'End p11
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -(h / 2 - tf), 0)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(b, -h / 2, 0)
        Gl.glVertex3f(b, -(h / 2 - tf), 0)
        Gl.glEnd()
        'End p12
        Gl.glBegin(9)
        ' The tip of the top flange sits at x = b.
        Gl.glColor3f(0.65, 0.65, 0.65)
        Gl.glVertex3f(b, h / 2 - tf, 0)
        Gl.glVertex3f(b, h / 2 - tf, l)
        Gl.glVertex3f(b, h / 2, l)
        Gl.glVertex3f(b, h / 2, 0)
        Gl.glEnd()
        'End p13
        Gl.glBegin(9)
        ' The tip of the bottom flange closes the last open side.
        Gl.glColor3f(0.65, 0.65, 0.65)
        Gl.glVertex3f(b, -(h / 2 - tf), 0)
        Gl.glVertex3f(b, -(h / 2 - tf), l)
        Gl.glVertex3f(b, -h / 2, l)
        Gl.glVertex3f(b, -h / 2, 0)
        Gl.glEnd()
        'End p14
    End Sub
    'chair U angle, mirrored
    Private Sub Usec2(ByVal h As Single, ByVal b As Single, ByVal tf As Single, ByVal tw As Single, ByVal l As Single)
        ' This draws the same fourteen faces as Usec1 with x negated, so the flanges open toward
        ' -x from the shared back plane x = 0.
        Gl.glBegin(9)
        Gl.glColor3f(0.8, 0.8, 0.8)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glEnd()
        'End p1
        Gl.glBegin(9)
        Gl.glColor3f(0.8, 0.8, 0.8)
        ' The inner web face is at x = -tw.
        Gl.glVertex3f(-tw, -h / 2, 0)
        Gl.glVertex3f(-tw, -h / 2, l)
        Gl.glVertex3f(-tw, h / 2, l)
        Gl.glVertex3f(-tw, h / 2, 0)
        Gl.glEnd()
        'End p2
        Gl.glBegin(9)
        ' The top face spans -b to 0.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(-b, h / 2, l)
        Gl.glVertex3f(-b, h / 2, 0)
        Gl.glEnd()
        'End p3
        Gl.glBegin(9)
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, h / 2 - tf, 0)
        Gl.glVertex3f(0, h / 2 - tf, l)
        Gl.glVertex3f(-b, h / 2 - tf, l)
        Gl.glVertex3f(-b, h / 2 - tf, 0)
        Gl.glEnd()
        'End p4
        Gl.glBegin(9)
        ' The bottom face spans -b to 0 at y = -h/2, closing the web's lower edge too.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(-b, -h / 2, l)
        Gl.glVertex3f(-b, -h / 2, 0)
        Gl.glEnd()
        'End p5
        Gl.glBegin(9)
        ' The inner face of the bottom flange mirrors the top flange's inner face about y = 0.
        Gl.glColor3f(0.7, 0.7, 0.7)
        Gl.glVertex3f(0, -(h / 2 - tf), 0)
        Gl.glVertex3f(0, -(h / 2 - tf), l)
        Gl.glVertex3f(-b, -(h / 2 - tf), l)
        Gl.glVertex3f(-b, -(h / 2 - tf), 0)
        Gl.glEnd()
        'End p6
        Gl.glBegin(9)
        ' The web end caps cover x -tw to 0.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(-tw, h / 2, l)
        Gl.glVertex3f(-tw, -h / 2, l)
        Gl.glEnd()
        'End p7
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(-tw, h / 2, 0)
        Gl.glVertex3f(-tw, -h / 2, 0)
        Gl.glEnd()
        'End p8
        Gl.glBegin(9)
        ' The top flange caps run to x = -b.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, h / 2 - tf, l)
        Gl.glVertex3f(0, h / 2, l)
        Gl.glVertex3f(-b, h / 2, l)
        Gl.glVertex3f(-b, h / 2 - tf, l)
        Gl.glEnd()
        'End p9
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, h / 2 - tf, 0)
        Gl.glVertex3f(0, h / 2, 0)
        Gl.glVertex3f(-b, h / 2, 0)
        Gl.glVertex3f(-b, h / 2 - tf, 0)
        Gl.glEnd()
        'End p10
        Gl.glBegin(9)
        ' The bottom flange caps run to x = -b.
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -(h / 2 - tf), l)
        Gl.glVertex3f(0, -h / 2, l)
        Gl.glVertex3f(-b, -h / 2, l)
        Gl.glVertex3f(-b, -(h / 2 - tf), l)
        Gl.glEnd()
        'End p11
        Gl.glBegin(9)
        Gl.glColor3f(0.6, 0.6, 0.6)
        Gl.glVertex3f(0, -(h / 2 - tf), 0)
        Gl.glVertex3f(0, -h / 2, 0)
        Gl.glVertex3f(-b, -h / 2, 0)
        Gl.glVertex3f(-b, -(h / 2 - tf), 0)
        Gl.glEnd()
        'End p12
        Gl.glBegin(9)
        ' The top flange tip sits at x = -b.
        Gl.glColor3f(0.65, 0.65, 0.65)
        Gl.glVertex3f(-b, h / 2 - tf, 0)
        Gl.glVertex3f(-b, h / 2 - tf, l)
        Gl.glVertex3f(-b, h / 2, l)
        Gl.glVertex3f(-b, h / 2, 0)
        Gl.glEnd()
        'End p13
        Gl.glBegin(9)
        ' The bottom flange tip at x = -b completes the closed mirrored channel.
        Gl.glColor3f(0.65, 0.65, 0.65)
        Gl.glVertex3f(-b, -(h / 2 - tf), 0)
        Gl.glVertex3f(-b, -(h / 2 - tf), l)
        Gl.glVertex3f(-b, -h / 2, l)
        Gl.glVertex3f(-b, -h / 2, 0)
        Gl.glEnd()
        'End p14
    End Sub
#End Region

End Module
