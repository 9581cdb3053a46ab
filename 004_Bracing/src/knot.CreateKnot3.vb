' Records a bolted beam-to-column connection into the OpenGL display list whose id is in
' KnotDisplayList. The parts are an I-section column, an I-section beam whose upper and lower
' halves are drawn with or without an end notch, two pairs of blue plates, a grid of bolts with
' washers and nuts on every plate face, and an optional green load arrow. Every dimension is a
' local constant assigned at the top, and the derived half-sizes are computed once before any
' drawing. Flat members are built from GL_POLYGON quads and fasteners from GLU quadric cylinders
' and disks. Nested glPushMatrix/glPopMatrix pairs give each part its own frame, so each bolt is
' positioned in its plate's frame and its washer, nut and shank stack outward from that plate
' face.
Option Strict Off
Option Explicit On
Imports Tao.OpenGl
Imports Tao.OpenGl.Gl
Imports Tao.OpenGl.Glu

Partial Module knot
	
	'Generate a 3D knot for use in 3D OpenGL
	Public Sub CreateKnot3(ByVal ScalingFactor1 As Integer, ByVal ScalingFactor2 As Integer, ByVal Radius1 As Single, ByVal Radius2 As Single, ByVal Radius3 As Single)
		' With GL_COMPILE, everything up to glEndList is recorded into the list rather than drawn
		' now, and any earlier contents of that list id are replaced. All coordinates, colours and
		' the loads test below are fixed at recording time. A change to a dimension or to loads
		' therefore shows only after this Sub runs again and the caller replays the list.
		glNewList(KnotDisplayList, GL_COMPILE)
		Dim Columns2 As Integer
		Dim Edge2Right, Edge2Left, Edge2Top, Edge2Bottom As Single
		' Vertical spacing between bolt rows on the second plates, and the running offset of the
		' current row from the top row. Like the other As Object variables here, they hold the
		' Single results of the arithmetic below, and Option Strict Off lets those boxed values be
		' converted back to Single when they are passed to the GL calls.
		Dim RowPitch2, RowPos2 As Object
		' Number of bolt rows on the second plates; assigned 2 below.
		Dim Rows2 As Integer
		Dim BeamFlangeWidth, ColumnFlangeWidth As Single
		' Half of each flange width. Every section is drawn from its centre line out to plus and
		' minus these values, one quadrant at a time.
		Dim HalfBeamFlange, HalfColumnFlange As Object
		' Number of bolt columns on the first plates; assigned 2 below.
		Dim Columns1 As Integer
		Dim BoltDiameter As Single
		' Half of BoltDiameter, set just before the bolt loops and shared by every shank and end
		' cap.
		Dim BoltRadius As Object
		Dim NutDiameter As Single
		' Half of NutDiameter; it sizes both the nut prism and its top disk.
		Dim NutRadius As Object
		Dim WasherDiameter As Single
		' Half of WasherDiameter. It is the outer radius of each washer cylinder and of the
		' annulus that closes the washer's top.
		Dim WasherRadius As Object
		' Distances from the first plate's edges to the centres of its outermost bolts. Left and
		' Right act along the plate length, and Top and Bottom act across its width.
		Dim Edge1Left, Edge1Right, Edge1Top, Edge1Bottom As Single
		Dim RowPitch1, RowPos1 As Object
		Dim BeamDepth, ColumnDepth, TopCope, BottomCope, PlateOffset, ColumnShift, PlateWidth, PlateWidth2 As Single
		' BeamInnerDepth and ColumnInnerDepth are the distances from the section centre line to
		' the inner face of a flange, that is, half the depth less one flange thickness.
		Dim HalfPlateWidth, HalfPlateWidth2, BeamInnerDepth, ColumnInnerDepth As Object
		' Overall length of a bolt measured outward from the plate face it sits on. It has to
		' exceed WasherThickness + NutHeight, or the last translate in each bolt stack goes
		' backwards.
		Dim BoltLength As Single
		Dim Column, Row As Integer
		Dim BeamLength, ColumnLength As Single
		' One quadric object serves every cylinder and disk below; it is created after glNewList
		' and deleted after glEndList.
		Dim Quad As Glu.GLUquadric
		' Bolt grid counts: each plate face gets Rows × Columns bolts. The pitch formulas below
		' divide by count - 1 only when the count exceeds 1.
		Dim Rows1 As Integer = 2
		Columns1 = 2
		Rows2 = 2
		Columns2 = 2
		Dim BeamFlangeThickness, ColumnFlangeThickness As Single
		' All sizes share one unspecified unit. The geometry traced in later comments uses these
		' exact values.
		Dim Plate1Thickness As Single = 0.02
		Dim Plate2Thickness, NutHeight, BeamWebThickness, ColumnWebThickness As Single
		Dim HalfBeamWeb, HalfColumnWeb As Object
		Dim WasherThickness As Single
		Dim Plate1Length As Single = 0.5
		PlateWidth = 0.5
		Plate2Thickness = 0.02
		Dim Plate2Length As Single = 0.5
		PlateWidth2 = 0.5
		BeamFlangeThickness = 0.02
		ColumnFlangeThickness = 0.03
		' BeamDepth and ColumnDepth are the outer depths of the two sections; faces sit at plus
		' and minus half of each.
		BeamDepth = 0.7
		ColumnDepth = 0.9
		' BeamLength is the beam's extent along z from its end at z = 0. ColumnLength is the
		' column's extent along its own local z before the column is moved into place.
		BeamLength = 0.4
		ColumnLength = 0.8
		BeamWebThickness = 0.02
		ColumnWebThickness = 0.03
		BeamFlangeWidth = 0.6
		ColumnFlangeWidth = 0.6
		Edge1Left = 0.02
		Edge1Right = 0.02
		Edge1Top = 0.02
		Edge1Bottom = 0.02
		Edge2Right = 0.02
		Edge2Left = 0.02
		Edge2Top = 0.02
		Edge2Bottom = 0.02
		' Fastener sizes. Washer, nut and bolt are all coaxial and stack from the plate face: the
		' washer sits from 0 to 0.01, the nut from 0.01 to 0.03 and the shank tip at 0.05.
		WasherDiameter = 0.05
		WasherThickness = 0.01
		NutDiameter = 0.03
		BoltLength = 0.05
		' PlateOffset is the gap between the beam's top outer face and the top edge of both plate
		' pairs. ColumnShift moves the column along its depth in the translation that places it.
		PlateOffset = 0.03
		ColumnShift = 0.03
		BoltDiameter = 0.01
		NutHeight = 0.02
		' A nonzero TopCope or BottomCope selects the notched branch for that half of the beam,
		' and its value is the notch depth below the outer flange face. Both are 0.05 here, so
		' both halves take the notched branch.
		TopCope = 0.05
		BottomCope = 0.05

		' The quadric holds only tessellation settings. The cylinders and disks it generates are
		' compiled into the list as ordinary GL commands.
		Quad = gluNewQuadric()
		' Smooth normals affect only the quadric surfaces; the flat polygons get their look from
		' the per-face grey and blue colours.
		gluQuadricNormals(Quad, GLU_SMOOTH)

		' Half plate lengths computed as Object values.
		Dim HalfPlate1Length As Object = Plate1Length / 2
		HalfPlateWidth = PlateWidth / 2
		Dim HalfPlate2Length As Object = Plate2Length / 2
		HalfPlateWidth2 = PlateWidth2 / 2
		' With the constants above, BeamInnerDepth = 0.35 - 0.02 = 0.33 and ColumnInnerDepth =
		' 0.45 - 0.03 = 0.42.
		BeamInnerDepth = BeamDepth / 2 - BeamFlangeThickness
		ColumnInnerDepth = ColumnDepth / 2 - ColumnFlangeThickness
		' HalfBeamWeb = 0.01 and HalfColumnWeb = 0.015. These place the two web faces of each
		' section, and the beam values also locate the plates against the beam web.
		HalfBeamWeb = BeamWebThickness / 2
		HalfColumnWeb = ColumnWebThickness / 2
		HalfBeamFlange = BeamFlangeWidth / 2
		HalfColumnFlange = ColumnFlangeWidth / 2
		WasherRadius = WasherDiameter / 2

		' column
		glPushMatrix()
		' The column is drawn in its own local frame: web planes at x = ±HalfColumnWeb, flanges at
		' y = ±ColumnDepth/2, length along z from 0 to ColumnLength. OpenGL applies the transforms
		' below to each vertex from last to first. Traced through, a local point (x, y, z) lands
		' at world (0.4 - z, -(y + 0.07), -(x + 0.015)). The column therefore runs along world x
		' from 0.4 to -0.4, and its web fills world z from -0.03 to 0, directly behind the second
		' plates.
		glRotatef(90.0!, 0, 1, 0)
		glRotatef(90.0!, 1, 0, 0)
		glTranslatef(HalfColumnWeb, 0, ColumnDepth / 2)
		' The two translations combine into (HalfColumnWeb, ColumnLength/2, 0). Together with the
		' surrounding rotations, they centre the column's length about the origin and put the
		' web's far face at world z = 0.
		glTranslatef(0, ColumnLength / 2, -ColumnDepth / 2)
		glRotatef(90.0!, 1, 0, 0)
		' The shift is -(0.35 - 0.45 + 0.03) = 0.07, so the column's upper inner flange face ends
		' at world y = 0.35, level with the beam's top. Changing BeamDepth, ColumnDepth or
		' ColumnShift moves the column's flanges in world y relative to the beam.
		glTranslatef(0, -(BeamDepth / 2 - ColumnDepth / 2 + ColumnShift), 0)

		' First quadrant (x ≥ 0, y ≥ 0). It takes eight quads: flange inner face, flange outer
		' face, web face, web end caps at z = ColumnLength and z = 0, flange end caps, and the
		' flange's outer edge.
		glBegin(GL_POLYGON)
		glColor3f(0.3!, 0.3!, 0.3!)
		glVertex3f(0, ColumnInnerDepth, 0)
		glVertex3f(0, ColumnInnerDepth, ColumnLength)
		glVertex3f(HalfColumnFlange, ColumnInnerDepth, ColumnLength)
		glVertex3f(HalfColumnFlange, ColumnInnerDepth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0.3!, 0.3!, 0.3!)
		glVertex3f(0, ColumnDepth / 2, 0)
		glVertex3f(0, ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, ColumnDepth / 2, 0)
		glEnd()

		' Faces are told apart only by flat greys: 0.3 for flange faces, 0.4 for the web, 0.5 for
		' end caps and 0.55 for the flange edge. Each glColor3f stays in effect for the polygons
		' that follow it until the next call.
		glColor3f(0.4!, 0.4!, 0.4!)
		glBegin(GL_POLYGON)
		glVertex3f(HalfColumnWeb, 0, 0)
		glVertex3f(HalfColumnWeb, 0, ColumnLength)
		glVertex3f(HalfColumnWeb, ColumnInnerDepth, ColumnLength)
		glVertex3f(HalfColumnWeb, ColumnInnerDepth, 0)
		glEnd()

		glColor3f(0.5!, 0.5!, 0.5!)
		glBegin(GL_POLYGON)
		glVertex3f(0, 0, ColumnLength)
		glVertex3f(HalfColumnWeb, 0, ColumnLength)
		glVertex3f(HalfColumnWeb, ColumnInnerDepth, ColumnLength)
		glVertex3f(0, ColumnInnerDepth, ColumnLength)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(0, 0, 0)
		glVertex3f(HalfColumnWeb, 0, 0)
		glVertex3f(HalfColumnWeb, ColumnInnerDepth, 0)
		glVertex3f(0, ColumnInnerDepth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(0, ColumnInnerDepth, ColumnLength)
		glVertex3f(0, ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, ColumnInnerDepth, ColumnLength)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(0, ColumnInnerDepth, 0)
		glVertex3f(0, ColumnDepth / 2, 0)
		glVertex3f(HalfColumnFlange, ColumnDepth / 2, 0)
		glVertex3f(HalfColumnFlange, ColumnInnerDepth, 0)
		glEnd()

		glColor3f(0.55!, 0.55!, 0.55!)
		glBegin(GL_POLYGON)
		glVertex3f(HalfColumnFlange, ColumnInnerDepth, ColumnLength)
		glVertex3f(HalfColumnFlange, ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, ColumnDepth / 2, 0)
		glVertex3f(HalfColumnFlange, ColumnInnerDepth, 0)
		glEnd()

		'Repeat the above with the negative side of x

		glBegin(GL_POLYGON)
		' Same eight faces with x negated. The -0.0! literals are just zero written as a Single,
		' so these quads meet the first quadrant's quads exactly on the web centre plane.
		glColor3f(0.3!, 0.3!, 0.3!)
		glVertex3f(-0.0!, ColumnInnerDepth, 0)
		glVertex3f(-0.0!, ColumnInnerDepth, ColumnLength)
		glVertex3f(-HalfColumnFlange, ColumnInnerDepth, ColumnLength)
		glVertex3f(-HalfColumnFlange, ColumnInnerDepth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0.3!, 0.3!, 0.3!)
		glVertex3f(-0.0!, ColumnDepth / 2, 0)
		glVertex3f(-0.0!, ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, ColumnDepth / 2, 0)
		glEnd()

		glColor3f(0.4!, 0.4!, 0.4!)
		glBegin(GL_POLYGON)
		glVertex3f(-HalfColumnWeb, 0, 0)
		glVertex3f(-HalfColumnWeb, 0, ColumnLength)
		glVertex3f(-HalfColumnWeb, ColumnInnerDepth, ColumnLength)
		glVertex3f(-HalfColumnWeb, ColumnInnerDepth, 0)
		glEnd()

		glColor3f(0.5!, 0.5!, 0.5!)
		glBegin(GL_POLYGON)
		glVertex3f(-0.0!, 0, ColumnLength)
		glVertex3f(-HalfColumnWeb, 0, ColumnLength)
		glVertex3f(-HalfColumnWeb, ColumnInnerDepth, ColumnLength)
		glVertex3f(-0.0!, ColumnInnerDepth, ColumnLength)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(-0.0!, 0, 0)
		glVertex3f(-HalfColumnWeb, 0, 0)
		glVertex3f(-HalfColumnWeb, ColumnInnerDepth, 0)
		glVertex3f(-0.0!, ColumnInnerDepth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(-0.0!, ColumnInnerDepth, ColumnLength)
		glVertex3f(-0.0!, ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, ColumnInnerDepth, ColumnLength)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(-0.0!, ColumnInnerDepth, 0)
		glVertex3f(-0.0!, ColumnDepth / 2, 0)
		glVertex3f(-HalfColumnFlange, ColumnDepth / 2, 0)
		glVertex3f(-HalfColumnFlange, ColumnInnerDepth, 0)
		glEnd()

		glColor3f(0.55!, 0.55!, 0.55!)
		glBegin(GL_POLYGON)
		glVertex3f(-HalfColumnFlange, ColumnInnerDepth, ColumnLength)
		glVertex3f(-HalfColumnFlange, ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, ColumnDepth / 2, 0)
		glVertex3f(-HalfColumnFlange, ColumnInnerDepth, 0)
		glEnd()

		' negative side of x and y

		glBegin(GL_POLYGON)
		glColor3f(0.3!, 0.3!, 0.3!)
		' Here both x and y are negated, which builds the other flange of the same half-section.
		glVertex3f(-0.0!, -ColumnInnerDepth, 0)
		glVertex3f(-0.0!, -ColumnInnerDepth, ColumnLength)
		glVertex3f(-HalfColumnFlange, -ColumnInnerDepth, ColumnLength)
		glVertex3f(-HalfColumnFlange, -ColumnInnerDepth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0.3!, 0.3!, 0.3!)
		glVertex3f(-0.0!, -ColumnDepth / 2, 0)
		glVertex3f(-0.0!, -ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, -ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, -ColumnDepth / 2, 0)
		glEnd()

		glColor3f(0.4!, 0.4!, 0.4!)
		glBegin(GL_POLYGON)
		glVertex3f(-HalfColumnWeb, -0.0!, 0)
		glVertex3f(-HalfColumnWeb, -0.0!, ColumnLength)
		glVertex3f(-HalfColumnWeb, -ColumnInnerDepth, ColumnLength)
		glVertex3f(-HalfColumnWeb, -ColumnInnerDepth, 0)
		glEnd()

		glColor3f(0.5!, 0.5!, 0.5!)
		glBegin(GL_POLYGON)
		glVertex3f(-0.0!, -0.0!, ColumnLength)
		glVertex3f(-HalfColumnWeb, -0.0!, ColumnLength)
		glVertex3f(-HalfColumnWeb, -ColumnInnerDepth, ColumnLength)
		glVertex3f(-0.0!, -ColumnInnerDepth, ColumnLength)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(-0.0!, -0.0!, 0)
		glVertex3f(-HalfColumnWeb, -0.0!, 0)
		glVertex3f(-HalfColumnWeb, -ColumnInnerDepth, 0)
		glVertex3f(-0.0!, -ColumnInnerDepth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(-0.0!, -ColumnInnerDepth, ColumnLength)
		glVertex3f(-0.0!, -ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, -ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, -ColumnInnerDepth, ColumnLength)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(-0.0!, -ColumnInnerDepth, 0)
		glVertex3f(-0.0!, -ColumnDepth / 2, 0)
		glVertex3f(-HalfColumnFlange, -ColumnDepth / 2, 0)
		glVertex3f(-HalfColumnFlange, -ColumnInnerDepth, 0)
		glEnd()

		glColor3f(0.55!, 0.55!, 0.55!)
		glBegin(GL_POLYGON)
		glVertex3f(-HalfColumnFlange, -ColumnInnerDepth, ColumnLength)
		glVertex3f(-HalfColumnFlange, -ColumnDepth / 2, ColumnLength)
		glVertex3f(-HalfColumnFlange, -ColumnDepth / 2, 0)
		glVertex3f(-HalfColumnFlange, -ColumnInnerDepth, 0)
		glEnd()

		' negative side of y

		glBegin(GL_POLYGON)
		glColor3f(0.3!, 0.3!, 0.3!)
		' Fourth quadrant, positive x and negative y. It completes the column's second flange and
		' web half, so all four quadrants together form a closed I-section.
		glVertex3f(0, -ColumnInnerDepth, 0)
		glVertex3f(0, -ColumnInnerDepth, ColumnLength)
		glVertex3f(HalfColumnFlange, -ColumnInnerDepth, ColumnLength)
		glVertex3f(HalfColumnFlange, -ColumnInnerDepth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0.3!, 0.3!, 0.3!)
		glVertex3f(0, -ColumnDepth / 2, 0)
		glVertex3f(0, -ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, -ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, -ColumnDepth / 2, 0)
		glEnd()

		glColor3f(0.4!, 0.4!, 0.4!)
		glBegin(GL_POLYGON)
		glVertex3f(HalfColumnWeb, -0.0!, 0)
		glVertex3f(HalfColumnWeb, -0.0!, ColumnLength)
		glVertex3f(HalfColumnWeb, -ColumnInnerDepth, ColumnLength)
		glVertex3f(HalfColumnWeb, -ColumnInnerDepth, 0)
		glEnd()

		glColor3f(0.5!, 0.5!, 0.5!)
		glBegin(GL_POLYGON)
		glVertex3f(0, -0.0!, ColumnLength)
		glVertex3f(HalfColumnWeb, -0.0!, ColumnLength)
		glVertex3f(HalfColumnWeb, -ColumnInnerDepth, ColumnLength)
		glVertex3f(0, -ColumnInnerDepth, ColumnLength)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(0, -0.0!, 0)
		glVertex3f(HalfColumnWeb, -0.0!, 0)
		glVertex3f(HalfColumnWeb, -ColumnInnerDepth, 0)
		glVertex3f(0, -ColumnInnerDepth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(0, -ColumnInnerDepth, ColumnLength)
		glVertex3f(0, -ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, -ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, -ColumnInnerDepth, ColumnLength)
		glEnd()

		glBegin(GL_POLYGON)
		glVertex3f(0, -ColumnInnerDepth, 0)
		glVertex3f(0, -ColumnDepth / 2, 0)
		glVertex3f(HalfColumnFlange, -ColumnDepth / 2, 0)
		glVertex3f(HalfColumnFlange, -ColumnInnerDepth, 0)
		glEnd()

		glColor3f(0.55!, 0.55!, 0.55!)
		glBegin(GL_POLYGON)
		glVertex3f(HalfColumnFlange, -ColumnInnerDepth, ColumnLength)
		glVertex3f(HalfColumnFlange, -ColumnDepth / 2, ColumnLength)
		glVertex3f(HalfColumnFlange, -ColumnDepth / 2, 0)
		glVertex3f(HalfColumnFlange, -ColumnInnerDepth, 0)
		glEnd()
		' Restores the frame from before the column's rotations. The beam that follows is drawn in
		' the untransformed frame: it runs along z from 0 to BeamLength, has its depth along y and
		' its flange width along x.
		glPopMatrix()

		' beam, upper half
		If TopCope = 0 Then
			' Unnotched upper half: flange and web faces run the full length from z = 0. The push
			' and pop here carry no transform.
			glPushMatrix()

			glBegin(GL_POLYGON)
			' The beam uses slightly lighter greys than the column: 0.35 flanges, 0.45 web, 0.65
			' end caps and 0.6 flange edges, so the two members stay distinct where they meet.
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(0, BeamInnerDepth, 0)
			glVertex3f(0, BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, 0)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(0, BeamDepth / 2, 0)
			glVertex3f(0, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, 0)
			glEnd()

			glColor3f(0.45!, 0.45!, 0.45!)
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamWeb, 0, 0)
			glVertex3f(HalfBeamWeb, 0, BeamLength)
			glVertex3f(HalfBeamWeb, BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamWeb, BeamInnerDepth, 0)
			glEnd()

			glColor3f(0.65!, 0.65!, 0.65!)
			glBegin(GL_POLYGON)
			glVertex3f(0, 0, BeamLength)
			glVertex3f(HalfBeamWeb, 0, BeamLength)
			glVertex3f(HalfBeamWeb, BeamInnerDepth, BeamLength)
			glVertex3f(0, BeamInnerDepth, BeamLength)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(0, BeamInnerDepth, BeamLength)
			glVertex3f(0, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, BeamLength)
			glEnd()

			glColor3f(0.6!, 0.6!, 0.6!)
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, 0)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, 0)
			glEnd()

			' Mirror of the upper-right faces at negative x, closing the upper flange and the
			' upper web half.
			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(-0.0!, BeamInnerDepth, 0)
			glVertex3f(-0.0!, BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, 0)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(-0.0!, BeamDepth / 2, 0)
			glVertex3f(-0.0!, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, 0)
			glEnd()

			glColor3f(0.45!, 0.45!, 0.45!)
			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamWeb, 0, 0)
			glVertex3f(-HalfBeamWeb, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamWeb, BeamInnerDepth, 0)
			glEnd()

			glColor3f(0.65!, 0.65!, 0.65!)
			glBegin(GL_POLYGON)
			glVertex3f(-0.0!, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, BeamInnerDepth, BeamLength)
			glVertex3f(-0.0!, BeamInnerDepth, BeamLength)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(-0.0!, BeamInnerDepth, BeamLength)
			glVertex3f(-0.0!, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, BeamLength)
			glEnd()

			glColor3f(0.6!, 0.6!, 0.6!)
			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, 0)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, 0)
			glEnd()

			glPopMatrix()
		Else

			' Notched upper half. The flange faces, and the web face up to BeamInnerDepth, start
			' at z = HalfColumnFlange - ColumnWebThickness/2 + 0.005 instead of at 0. This pulls
			' the top flange back from the beam end.
			glPushMatrix()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			' Start of the cut-back part: 0.3 - 0.015 + 0.005 = 0.29, just past the column flange
			' edge, which the column transform puts at world z = 0.285.
			glVertex3f(0, BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(0, BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(0, BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(0, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glColor3f(0.45!, 0.45!, 0.45!)
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamWeb, 0, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(HalfBeamWeb, 0, BeamLength)
			glVertex3f(HalfBeamWeb, BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamWeb, BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			' This second web quad runs the full length from z = 0, but only up to BeamDepth/2 -
			' TopCope = 0.30. Together with the quad above, it leaves the web's top 0.05 open over
			' the first 0.29 of length, which forms the notch.
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamWeb, 0, 0)
			glVertex3f(HalfBeamWeb, 0, BeamLength)
			' If TopCope exceeded BeamFlangeThickness + BeamInnerDepth, this height would go
			' negative and the quad would fold below the centre line.
			glVertex3f(HalfBeamWeb, BeamDepth / 2 - TopCope, BeamLength)
			glVertex3f(HalfBeamWeb, BeamDepth / 2 - TopCope, 0)
			glEnd()

			glColor3f(0.65!, 0.65!, 0.65!)
			glBegin(GL_POLYGON)
			glVertex3f(0, 0, BeamLength)
			glVertex3f(HalfBeamWeb, 0, BeamLength)
			glVertex3f(HalfBeamWeb, BeamInnerDepth, BeamLength)
			glVertex3f(0, BeamInnerDepth, BeamLength)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(0, BeamInnerDepth, BeamLength)
			glVertex3f(0, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, BeamLength)
			glEnd()

			glColor3f(0.6!, 0.6!, 0.6!)
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(HalfBeamFlange, BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(-0.0!, BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(-0.0!, BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(-0.0!, BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(-0.0!, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glColor3f(0.45!, 0.45!, 0.45!)
			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamWeb, 0, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(-HalfBeamWeb, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamWeb, BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamWeb, 0, 0)
			glVertex3f(-HalfBeamWeb, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, BeamDepth / 2 - TopCope, BeamLength)
			glVertex3f(-HalfBeamWeb, BeamDepth / 2 - TopCope, 0)
			glEnd()

			glColor3f(0.65!, 0.65!, 0.65!)
			glBegin(GL_POLYGON)
			glVertex3f(-0.0!, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, BeamInnerDepth, BeamLength)
			glVertex3f(-0.0!, BeamInnerDepth, BeamLength)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(-0.0!, BeamInnerDepth, BeamLength)
			glVertex3f(-0.0!, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, BeamLength)
			glEnd()

			glColor3f(0.6!, 0.6!, 0.6!)
			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(-HalfBeamFlange, BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glPopMatrix()
		End If

		' beam, lower half
		If BottomCope = 0 Then
			' Unnotched lower half: the upper-half faces mirrored in y, drawn negative-x side
			' first.
			glPushMatrix()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(-0.0!, -BeamInnerDepth, 0)
			glVertex3f(-0.0!, -BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, 0)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(-0.0!, -BeamDepth / 2, 0)
			glVertex3f(-0.0!, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, 0)
			glEnd()

			glColor3f(0.45!, 0.45!, 0.45!)
			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamWeb, -0.0!, 0)
			glVertex3f(-HalfBeamWeb, -0.0!, BeamLength)
			glVertex3f(-HalfBeamWeb, -BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamWeb, -BeamInnerDepth, 0)
			glEnd()

			glColor3f(0.65!, 0.65!, 0.65!)
			glBegin(GL_POLYGON)
			glVertex3f(-0.0!, -0.0!, BeamLength)
			glVertex3f(-HalfBeamWeb, -0.0!, BeamLength)
			glVertex3f(-HalfBeamWeb, -BeamInnerDepth, BeamLength)
			glVertex3f(-0.0!, -BeamInnerDepth, BeamLength)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(-0.0!, -BeamInnerDepth, BeamLength)
			glVertex3f(-0.0!, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glEnd()

			glColor3f(0.6!, 0.6!, 0.6!)
			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, 0)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, 0)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(0, -BeamInnerDepth, 0)
			glVertex3f(0, -BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, 0)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(0, -BeamDepth / 2, 0)
			glVertex3f(0, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, 0)
			glEnd()

			glColor3f(0.45!, 0.45!, 0.45!)
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamWeb, -0.0!, 0)
			glVertex3f(HalfBeamWeb, -0.0!, BeamLength)
			glVertex3f(HalfBeamWeb, -BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamWeb, -BeamInnerDepth, 0)
			glEnd()

			glColor3f(0.65!, 0.65!, 0.65!)
			glBegin(GL_POLYGON)
			glVertex3f(0, -0.0!, BeamLength)
			glVertex3f(HalfBeamWeb, -0.0!, BeamLength)
			glVertex3f(HalfBeamWeb, -BeamInnerDepth, BeamLength)
			glVertex3f(0, -BeamInnerDepth, BeamLength)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(0, -BeamInnerDepth, BeamLength)
			glVertex3f(0, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glEnd()

			glColor3f(0.6!, 0.6!, 0.6!)
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, 0)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, 0)
			glEnd()

			glPopMatrix()
		Else

			' Notched lower half, mirroring the notched upper half in y. The flanges again start
			' at z = 0.29.
			glPushMatrix()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(0, -BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(0, -BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(0, -BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(0, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glColor3f(0.45!, 0.45!, 0.45!)
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamWeb, 0, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(HalfBeamWeb, 0, BeamLength)
			glVertex3f(HalfBeamWeb, -BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamWeb, -BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			' Full-length web strip reaching down to -(BeamDepth/2 - BottomCope) = -0.30. It
			' leaves a 0.05 notch under the web at the beam end.
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamWeb, 0, 0)
			glVertex3f(HalfBeamWeb, 0, BeamLength)
			glVertex3f(HalfBeamWeb, -(BeamDepth / 2 - BottomCope), BeamLength)
			glVertex3f(HalfBeamWeb, -(BeamDepth / 2 - BottomCope), 0)
			glEnd()

			glColor3f(0.65!, 0.65!, 0.65!)
			glBegin(GL_POLYGON)
			glVertex3f(0, 0, BeamLength)
			glVertex3f(HalfBeamWeb, 0, BeamLength)
			glVertex3f(HalfBeamWeb, -BeamInnerDepth, BeamLength)
			glVertex3f(0, -BeamInnerDepth, BeamLength)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(0, -BeamInnerDepth, BeamLength)
			glVertex3f(0, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glEnd()

			glColor3f(0.6!, 0.6!, 0.6!)
			glBegin(GL_POLYGON)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(HalfBeamFlange, -BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(HalfBeamFlange, -BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(-0.0!, -BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(-0.0!, -BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glBegin(GL_POLYGON)
			glColor3f(0.35!, 0.35!, 0.35!)
			glVertex3f(-0.0!, -BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(-0.0!, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glColor3f(0.45!, 0.45!, 0.45!)
			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamWeb, 0, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(-HalfBeamWeb, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, -BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamWeb, -BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamWeb, 0, 0)
			glVertex3f(-HalfBeamWeb, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, -(BeamDepth / 2 - BottomCope), BeamLength)
			glVertex3f(-HalfBeamWeb, -(BeamDepth / 2 - BottomCope), 0)
			glEnd()

			glColor3f(0.65!, 0.65!, 0.65!)
			glBegin(GL_POLYGON)
			glVertex3f(-0.0!, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, 0, BeamLength)
			glVertex3f(-HalfBeamWeb, -BeamInnerDepth, BeamLength)
			glVertex3f(-0.0!, -BeamInnerDepth, BeamLength)
			glEnd()

			glBegin(GL_POLYGON)
			glVertex3f(-0.0!, -BeamInnerDepth, BeamLength)
			glVertex3f(-0.0!, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glEnd()

			glColor3f(0.6!, 0.6!, 0.6!)
			glBegin(GL_POLYGON)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, BeamLength)
			glVertex3f(-HalfBeamFlange, -BeamDepth / 2, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glVertex3f(-HalfBeamFlange, -BeamInnerDepth, HalfColumnFlange - ColumnWebThickness / 2 + 0.005)
			glEnd()

			glPopMatrix()
		End If

		' first pair of plates
		glPushMatrix()
		' Origin of the first plate: x on the beam web's +x face (0.01), y at 0.35 - 0.25 - 0.03 =
		' 0.07 so the plate's top edge sits PlateOffset below the beam top, and z at 0.5 + 0.02 =
		' 0.52.
		glTranslatef(HalfBeamWeb, BeamDepth / 2 - PlateWidth / 2 - PlateOffset, Plate1Length + Plate2Thickness)
		' The 90° turn about y maps local (x, y, z) to (z, y, -x). The plate's length therefore
		' runs from world z 0.52 back to 0.02, stopping on the second plates' front face, and its
		' thickness runs outward in world x from 0.01 to 0.03. Its width covers world y -0.18 to
		' 0.32, inside the beam's inner flange face at 0.33.
		glRotatef(90.0!, 0, 1, 0)
		' The plate is built as two half-width boxes that meet at local y = 0, each with six
		' faces. Edge faces are coloured blue 0.6 and the two broad faces blue 0.4.
		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, HalfPlateWidth, 0)
		glVertex3f(0, HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(0, HalfPlateWidth, Plate1Thickness)
		glVertex3f(0, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(Plate1Length, 0, 0)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, 0)
		glVertex3f(Plate1Length, 0, 0)
		glVertex3f(Plate1Length, HalfPlateWidth, 0)
		glVertex3f(0, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, Plate1Thickness)
		glVertex3f(0, HalfPlateWidth, Plate1Thickness)
		glEnd()

		' Lower half box, from y = 0 to -HalfPlateWidth, with the same face order and colours as
		' the upper half box.
		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, -HalfPlateWidth, 0)
		glVertex3f(0, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(0, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(0, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(Plate1Length, 0, 0)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, 0)
		glVertex3f(Plate1Length, 0, 0)
		glVertex3f(Plate1Length, -HalfPlateWidth, 0)
		glVertex3f(0, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(0, -HalfPlateWidth, Plate1Thickness)
		glEnd()

		' the same plate on the other side of the web
		glPushMatrix()
		' A shift of -(BeamWebThickness + Plate1Thickness) = -0.04 along the plate's thickness
		' moves this copy to world x -0.03 to -0.01, against the web's other face. The inner
		' push/pop keeps the frame at the first plate for the bolts that follow.
		glTranslatef(0, 0, -(BeamWebThickness + Plate1Thickness))
		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, HalfPlateWidth, 0)
		glVertex3f(0, HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(0, HalfPlateWidth, Plate1Thickness)
		glVertex3f(0, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(Plate1Length, 0, 0)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, 0)
		glVertex3f(Plate1Length, 0, 0)
		glVertex3f(Plate1Length, HalfPlateWidth, 0)
		glVertex3f(0, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, HalfPlateWidth, Plate1Thickness)
		glVertex3f(0, HalfPlateWidth, Plate1Thickness)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, -HalfPlateWidth, 0)
		glVertex3f(0, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(0, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(0, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(Plate1Length, 0, 0)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, 0)
		glVertex3f(Plate1Length, 0, 0)
		glVertex3f(Plate1Length, -HalfPlateWidth, 0)
		glVertex3f(0, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, Plate1Thickness)
		glVertex3f(Plate1Length, 0, Plate1Thickness)
		glVertex3f(Plate1Length, -HalfPlateWidth, Plate1Thickness)
		glVertex3f(0, -HalfPlateWidth, Plate1Thickness)
		glEnd()
		' Back in the first plate's frame: local x is along its length, y across its width, and z
		' is its thickness pointing away from the web.
		glPopMatrix()

		' bolts of the first pair of plates
		NutRadius = NutDiameter / 2
		' The bolt and nut radii are set here because they are first needed here; the second-plate
		' bolts reuse them.
		BoltRadius = BoltDiameter / 2
		' (0.5 - 0.02 - 0.02) / 1 = 0.46. With one row the pitch is never assigned, but it is only
		' added after the single row has been drawn.
		If Rows1 > 1 Then
			RowPitch1 = (PlateWidth - Edge1Top - Edge1Bottom) / (Rows1 - 1)
		End If
		' Rows are placed downward from the top edge at y = HalfPlateWidth - Edge1Top - RowPos1.
		' That gives 0.23 for the first row and 0.23 - 0.46 = -0.23 for the second, which is
		' Edge1Bottom above the lower edge.
		RowPos1 = 0
		Dim ColPos1, ColPitch1, ColPos2, ColPitch2 As Object
		For Row = 1 To Rows1

			glPushMatrix()
			' Left bolt on the plate's outer face, at x = Edge1Left = 0.02 and z =
			' Plate1Thickness. Each bolt draws the same sequence: a washer wall from 0 to 0.01 and
			' the shank wall from 0 to BoltLength. Then, after stepping up the washer thickness,
			' the washer's top annulus, the nut wall and the nut's top disk. Each gluCylinder runs
			' along the current +z and is open-ended, which is why disks close the visible tops.
			glTranslatef(Edge1Left, HalfPlateWidth - Edge1Top - RowPos1, Plate1Thickness)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			' Eight slices and six stacks give the nut an octagonal prism shape. The nut disk
			' below uses the same 8 slices so its outline matches.
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			' Steps the remaining BoltLength - WasherThickness - NutHeight = 0.05 - 0.01 - 0.02 =
			' 0.02. The end cap then lands exactly on the shank tip at 0.05 from the plate face.
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			' Right bolt at x = Plate1Length - Edge1Right = 0.48, same row height and face.
			glTranslatef(Plate1Length - Edge1Right, HalfPlateWidth - Edge1Top - RowPos1, Plate1Thickness)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			' Same bolt on the mirrored plate's outer face at local z = -0.04. The 180° turn about
			' y reverses z, so the washer, nut and shank stack away from the web on that side as
			' well. It also flips x, which the round parts do not show.
			glTranslatef(Edge1Left, HalfPlateWidth - Edge1Top - RowPos1, -(BeamWebThickness + Plate1Thickness))
			glRotatef(180.0!, 0, 1, 0)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			glTranslatef(Plate1Length - Edge1Right, HalfPlateWidth - Edge1Top - RowPos1, -(BeamWebThickness + Plate1Thickness))
			glRotatef(180.0!, 0, 1, 0)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			' Reset for every row. With one column the pitch stays 0 and the loop below does not
			' run. With two columns the pitch is (0.5 - 0.02 - 0.02) / 1 = 0.46.
			ColPitch1 = 0
			If Columns1 > 1 Then
				ColPitch1 = (Plate1Length - Edge1Left - Edge1Right) / (Columns1 - 1)
			End If
			ColPos1 = 0
			' Draws bolts at Edge1Left + k × ColPitch1 for k = 1 to Columns1 - 1, on both faces.
			' With the current two columns its single pass puts a bolt at 0.02 + 0.46 = 0.48.
			For Column = 1 To Columns1 - 1
				ColPos1 = ColPos1 + ColPitch1
				glPushMatrix()
				glTranslatef(Edge1Left + ColPos1, HalfPlateWidth - Edge1Top - RowPos1, Plate1Thickness)
				glColor3f(0.1!, 0.1!, 0.1!)
				gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
				glTranslatef(0, 0, WasherThickness)
				gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
				glColor3f(0, 0, 0)
				gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
				glTranslatef(0, 0, NutHeight)
				glColor3f(0, 0, 0.2!)
				gluDisk(Quad, 0, NutRadius, 8, 6)
				glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluDisk(Quad, 0, BoltRadius, 32, 32)
				glPopMatrix()

				glPushMatrix()
				glTranslatef(Edge1Left + ColPos1, HalfPlateWidth - Edge1Top - RowPos1, -(BeamWebThickness + Plate1Thickness))
				glRotatef(180.0!, 0, 1, 0)
				glColor3f(0.1!, 0.1!, 0.1!)
				gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
				glTranslatef(0, 0, WasherThickness)
				gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
				glColor3f(0, 0, 0)
				gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
				glTranslatef(0, 0, NutHeight)
				glColor3f(0, 0, 0.2!)
				gluDisk(Quad, 0, NutRadius, 8, 6)
				glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluDisk(Quad, 0, BoltRadius, 32, 32)
				glPopMatrix()
			Next Column

			' Moves to the next row down. The value is not read after the last row.
			RowPos1 = RowPos1 + RowPitch1

		Next Row

		' Pops the first plate's translate and rotate pushed before the plate faces. The second
		' plates therefore start again from the beam's unrotated frame.
		glPopMatrix()

		' second pair of plates
		glPushMatrix()
		' Second plate origin at x = HalfBeamWeb + Plate1Thickness = 0.03, just outside the first
		' plate, and y = 0.07 as before. With no rotation it lies flat in world z 0 to 0.02 and
		' spans world x 0.03 to 0.53. The first plate's end at z = 0.02 bears on it, and the
		' column web sits behind it.
		glTranslatef(HalfBeamWeb + Plate1Thickness, BeamDepth / 2 - PlateWidth / 2 - PlateOffset, 0)
		' Same two half-box construction as the first plate, using Plate2Length and
		' Plate2Thickness. It still takes its width from HalfPlateWidth.
		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, HalfPlateWidth, 0)
		glVertex3f(0, HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(0, HalfPlateWidth, Plate2Thickness)
		glVertex3f(0, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(Plate2Length, 0, 0)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, 0)
		glVertex3f(Plate2Length, 0, 0)
		glVertex3f(Plate2Length, HalfPlateWidth, 0)
		glVertex3f(0, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, Plate2Thickness)
		glVertex3f(0, HalfPlateWidth, Plate2Thickness)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, -HalfPlateWidth, 0)
		glVertex3f(0, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(0, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(0, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(Plate2Length, 0, 0)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, 0)
		glVertex3f(Plate2Length, 0, 0)
		glVertex3f(Plate2Length, -HalfPlateWidth, 0)
		glVertex3f(0, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(0, -HalfPlateWidth, Plate2Thickness)
		glEnd()

		' the same plate on the other side
		glPushMatrix()
		' -(0.5 + 0.02 + 2 × 0.02) = -0.56, so the copy spans world x -0.53 to -0.03. It mirrors
		' the first copy about the beam's centre plane, outside the other first plate.
		glTranslatef(-(Plate2Length + BeamWebThickness + 2 * Plate1Thickness), 0, 0)

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, HalfPlateWidth, 0)
		glVertex3f(0, HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(0, HalfPlateWidth, Plate2Thickness)
		glVertex3f(0, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(Plate2Length, 0, 0)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, 0)
		glVertex3f(Plate2Length, 0, 0)
		glVertex3f(Plate2Length, HalfPlateWidth, 0)
		glVertex3f(0, HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, HalfPlateWidth, Plate2Thickness)
		glVertex3f(0, HalfPlateWidth, Plate2Thickness)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, -HalfPlateWidth, 0)
		glVertex3f(0, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(0, 0, 0)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(0, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(0, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.6!)
		glVertex3f(Plate2Length, 0, 0)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, 0)
		glVertex3f(Plate2Length, 0, 0)
		glVertex3f(Plate2Length, -HalfPlateWidth, 0)
		glVertex3f(0, -HalfPlateWidth, 0)
		glEnd()

		glBegin(GL_POLYGON)
		glColor3f(0, 0.3!, 0.4!)
		glVertex3f(0, 0, Plate2Thickness)
		glVertex3f(Plate2Length, 0, Plate2Thickness)
		glVertex3f(Plate2Length, -HalfPlateWidth, Plate2Thickness)
		glVertex3f(0, -HalfPlateWidth, Plate2Thickness)
		glEnd()

		glPopMatrix()

		' bolts of the second pair of plates
		If Rows2 > 1 Then
			' (PlateWidth - Edge2Top - Edge2Bottom) / (Rows2 - 1) = 0.46. As with the first
			' plates, the pitch is assigned only when there is more than one row.
			RowPitch2 = (PlateWidth - Edge2Top - Edge2Bottom) / (Rows2 - 1)
		End If
		RowPos2 = 0
		For Row = 1 To Rows2
			glPushMatrix()
			' Front bolt at local x = Edge2Left, which is world x 0.05. It rises from the plate's
			' front face at z = Plate2Thickness.
			glTranslatef(Edge2Left, HalfPlateWidth - Edge2Top - RowPos2, Plate2Thickness)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			' Matching back-side bolt at z = -ColumnWebThickness = -0.03, the column web's far
			' face from the column transform. It is turned 180° so that it stacks toward more
			' negative z.
			glTranslatef(Edge2Left, HalfPlateWidth - Edge2Top - RowPos2, -ColumnWebThickness)
			glRotatef(180.0!, 0, 1, 0)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			' Outer bolt at local x = 0.48, world x 0.51, on the front face.
			glTranslatef(Plate2Length - Edge2Right, HalfPlateWidth - Edge2Top - RowPos2, Plate2Thickness)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			glTranslatef(Plate2Length - Edge2Right, HalfPlateWidth - Edge2Top - RowPos2, -ColumnWebThickness)
			glRotatef(180.0!, 0, 1, 0)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			' Outer bolt of the mirrored plate: -(0.56 - 0.02) = -0.54 in this frame, which is
			' world x -0.51.
			glTranslatef(-(Plate2Length + BeamWebThickness + 2 * Plate1Thickness - Edge2Right), HalfPlateWidth - Edge2Top - RowPos2, Plate2Thickness)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			glTranslatef(-(Plate2Length + BeamWebThickness + 2 * Plate1Thickness - Edge2Right), HalfPlateWidth - Edge2Top - RowPos2, -ColumnWebThickness)
			glRotatef(180.0!, 0, 1, 0)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			' Inner bolt of the mirrored plate: -(0.02 + 0.02 + 0.04) = -0.08 in this frame, which
			' is world x -0.05. It mirrors the 0.05 bolt.
			glTranslatef(-(BeamWebThickness + Edge2Left + 2 * Plate1Thickness), HalfPlateWidth - Edge2Top - RowPos2, Plate2Thickness)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			glPushMatrix()
			glTranslatef(-(BeamWebThickness + Edge2Left + 2 * Plate1Thickness), HalfPlateWidth - Edge2Top - RowPos2, -ColumnWebThickness)
			glRotatef(180.0!, 0, 1, 0)
			glColor3f(0.1!, 0.1!, 0.1!)
			gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
			glTranslatef(0, 0, WasherThickness)
			gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
			glColor3f(0, 0, 0)
			gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
			glTranslatef(0, 0, NutHeight)
			glColor3f(0, 0, 0.2!)
			gluDisk(Quad, 0, NutRadius, 8, 6)
			glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
			glColor3f(0.1!, 0.1!, 0.2!)
			gluDisk(Quad, 0, BoltRadius, 32, 32)
			glPopMatrix()

			' Recomputed per row like ColPitch1: 0 for one column, otherwise (0.5 - 0.02 - 0.02) /
			' (Columns2 - 1).
			ColPitch2 = 0
			If Columns2 > 1 Then
				ColPitch2 = (Plate2Length - Edge2Right - Edge2Left) / (Columns2 - 1)
			End If
			ColPos2 = 0
			' Each pass adds four bolts: front and back on this plate at Edge2Left + ColPos2, and
			' front and back on the mirrored plate at the matching negative offset.
			For Column = 1 To Columns2 - 1
				ColPos2 = ColPos2 + ColPitch2
				glPushMatrix()
				glTranslatef(Edge2Left + ColPos2, HalfPlateWidth - Edge2Top - RowPos2, Plate2Thickness)
				glColor3f(0.1!, 0.1!, 0.1!)
				gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
				glTranslatef(0, 0, WasherThickness)
				gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
				glColor3f(0, 0, 0)
				gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
				glTranslatef(0, 0, NutHeight)
				glColor3f(0, 0, 0.2!)
				gluDisk(Quad, 0, NutRadius, 8, 6)
				glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluDisk(Quad, 0, BoltRadius, 32, 32)
				glPopMatrix()

				glPushMatrix()
				glTranslatef(Edge2Left + ColPos2, HalfPlateWidth - Edge2Top - RowPos2, -ColumnWebThickness)
				glRotatef(180.0!, 0, 1, 0)
				glColor3f(0.1!, 0.1!, 0.1!)
				gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
				glTranslatef(0, 0, WasherThickness)
				gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
				glColor3f(0, 0, 0)
				gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
				glTranslatef(0, 0, NutHeight)
				glColor3f(0, 0, 0.2!)
				gluDisk(Quad, 0, NutRadius, 8, 6)
				glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluDisk(Quad, 0, BoltRadius, 32, 32)
				glPopMatrix()

				glPushMatrix()
				' Mirror of Edge2Left + ColPos2 across the beam's centre plane. With ColPos2 =
				' 0.46 this is -(0.04 + 0.02 + 0.02 + 0.46) = -0.54, which is world x -0.51.
				glTranslatef(-(2 * Plate1Thickness + BeamWebThickness + Edge2Left + ColPos2), HalfPlateWidth - Edge2Top - RowPos2, Plate2Thickness)
				glColor3f(0.1!, 0.1!, 0.1!)
				gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
				glTranslatef(0, 0, WasherThickness)
				gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
				glColor3f(0, 0, 0)
				gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
				glTranslatef(0, 0, NutHeight)
				glColor3f(0, 0, 0.2!)
				gluDisk(Quad, 0, NutRadius, 8, 6)
				glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluDisk(Quad, 0, BoltRadius, 32, 32)
				glPopMatrix()

				glPushMatrix()
				glTranslatef(-(2 * Plate1Thickness + BeamWebThickness + Edge2Left + ColPos2), HalfPlateWidth - Edge2Top - RowPos2, -ColumnWebThickness)
				glRotatef(180.0!, 0, 1, 0)
				glColor3f(0.1!, 0.1!, 0.1!)
				gluCylinder(Quad, WasherRadius, WasherRadius, WasherThickness, 32, 32)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluCylinder(Quad, BoltRadius, BoltRadius, BoltLength, 32, 32)
				glTranslatef(0, 0, WasherThickness)
				gluDisk(Quad, BoltRadius, WasherRadius, 32, 32)
				glColor3f(0, 0, 0)
				gluCylinder(Quad, NutRadius, NutRadius, NutHeight, 8, 6)
				glTranslatef(0, 0, NutHeight)
				glColor3f(0, 0, 0.2!)
				gluDisk(Quad, 0, NutRadius, 8, 6)
				glTranslatef(0, 0, BoltLength - WasherThickness - NutHeight)
				glColor3f(0.1!, 0.1!, 0.2!)
				gluDisk(Quad, 0, BoltRadius, 32, 32)
				glPopMatrix()
			Next Column

			' Steps the second plates' bolts down one row, the same way RowPos1 does for the first
			' plates.
			RowPos2 = RowPos2 + RowPitch2

		Next Row

		' Pops the second plates' translation, which restores the frame in effect before the
		' plates were drawn.
		glPopMatrix()

		' load arrow
		If loads Then
			' The loads flag is tested while the list is being recorded. Whether the arrow appears
			' is fixed until this Sub is called again. The arrow is placed 0.1 beyond the beam's
			' far end, at z = BeamLength + 0.1 = 0.5.
			glPushMatrix()
			glTranslatef(0, 0, BeamLength + 0.1)
			glPushMatrix()
			glTranslatef(0, 0.25!, 0)
			' Rotating 90° about x maps local +z to world -y. The shaft therefore runs from y =
			' 0.25 down to -0.25 on the beam's centre line.
			glRotatef(90.0!, 1, 0, 0)
			glColor3f(0, 1.0!, 0)
			gluCylinder(Quad, 0.01, 0.01, 0.5, 32, 32)
			glTranslatef(0, 0, 0.5!)
			' Cone with base radius 0.03 tapering to 0 over 0.05, placed at the shaft's lower end,
			' so the arrow's tip points down to y = -0.30.
			gluCylinder(Quad, 0.03, 0, 0.05, 32, 32)
			glPopMatrix()
			glPopMatrix()
		End If

		' Closes the recording started by glNewList. Nothing in the list is drawn until the list
		' is called.
		glEndList()
		' The GL commands the quadric generated are already in the list, so the quadric object can
		' be freed here without affecting later replays.
		gluDeleteQuadric(Quad)

	End Sub
	
End Module
