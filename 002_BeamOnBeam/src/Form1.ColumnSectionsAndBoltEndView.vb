' Draws steel I-section outlines and a bolt end view into a DXFExport as colored lines, arcs,
' circles and hatches, with every coordinate measured from the center point passed in. Column1
' lays the section with its depth h along X and its flanges vertical. Column2 turns it so depth
' runs along Y, and also fills the flanges and web with yellow hatches. Bolt1 draws two concentric
' circles and a hexagon. Each method reuses a single DXFData record, usually calling Clear before
' filling it for the next entity, and Option Strict Off lets the hatch code set X and Y on a point
' held in an Object variable.
Option Strict Off
Option Explicit On

Imports System.Math
Imports DXF

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Outlines an I-section centered on (x, y), with depth h along X and flange width b along Y;
	''' flanges are tf thick, the web is tw thick, and r is the root fillet radius. Straight web
	''' faces and inner flange faces stop r short of each web-flange corner, so the four quarter
	''' arcs close the gaps. For h=300, b=300, tw=11, tf=19, r=27 at the origin, the web faces run
	''' at Y=±5.5 from X=-104 to X=104.
	''' </summary>
	Private Sub Column1(ByRef vDXF As DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
		Dim DXFData As DXFData

		DXFData = New DXFData

		'Level flange bottom
		DXFData.Clear()
		DXFData.color = 44
		' Both ends stop tf + r inside each outer flange face, where the fillets begin.
		DXFData.point.X = x + -h / 2 + tf + r
		DXFData.point.Y = y + tw / 2
		DXFData.point1.X = x + h / 2 - tf - r
		DXFData.point1.Y = y + tw / 2
		vDXF.AddLine(DXFData)

		'Level flange top
		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + -h / 2 + tf + r
		DXFData.point.Y = y + -tw / 2
		DXFData.point1.X = x + h / 2 - tf - r
		DXFData.point1.Y = y + -tw / 2
		vDXF.AddLine(DXFData)

		'Left flange begin
		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + -h / 2
		DXFData.point.Y = y + b / 2
		DXFData.point1.X = x + -h / 2
		DXFData.point1.Y = y + -b / 2
		vDXF.AddLine(DXFData)

		'Right flange end
		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + h / 2
		DXFData.point.Y = y + b / 2
		DXFData.point1.X = x + h / 2
		DXFData.point1.Y = y + -b / 2
		vDXF.AddLine(DXFData)

		'flange top: begin
		DXFData.Clear()
		DXFData.color = 44
		' Short tip lines, each tf long, close the flange outlines at Y = ±b/2.
		DXFData.point.X = x + -h / 2
		DXFData.point.Y = y + b / 2
		DXFData.point1.X = x + -h / 2 + tf
		DXFData.point1.Y = y + b / 2
		vDXF.AddLine(DXFData)

		'flange bottom: begin
		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + -h / 2
		DXFData.point.Y = y + -b / 2
		DXFData.point1.X = x + -h / 2 + tf
		DXFData.point1.Y = y + -b / 2
		vDXF.AddLine(DXFData)

		'flange top: end
		DXFData.Clear()
		DXFData.color = 44
		' -h/2 + h - tf simplifies to h/2 - tf, so this tip runs from the inner face to the outer
		' face of the right flange.
		DXFData.point.X = x + -h / 2 + h - tf
		DXFData.point.Y = y + b / 2
		DXFData.point1.X = x + -h / 2 + tf + h - tf
		DXFData.point1.Y = y + b / 2
		vDXF.AddLine(DXFData)

		'flange bottom: end
		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + -h / 2 + h - tf
		DXFData.point.Y = y + -b / 2
		DXFData.point1.X = x + -h / 2 + tf + h - tf
		DXFData.point1.Y = y + -b / 2
		vDXF.AddLine(DXFData)

		'web begin
		
		DXFData.Clear()
		DXFData.color = 44
		' Inner face of the left flange, from the tip down to where the upper fillet starts at
		' tw/2 + r.
		DXFData.point.X = x + -h / 2 + tf
		DXFData.point.Y = y + b / 2
		DXFData.point1.X = x + -h / 2 + tf
		DXFData.point1.Y = y + tw / 2 + r
		vDXF.AddLine(DXFData)

		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + -h / 2 + tf
		' These expressions simplify to Y = -tw/2 - r and Y = -b/2, which gives the part of the
		' inner face below the web.
		DXFData.point.Y = y + b / 2 - tw / 2 - b / 2 - r
		DXFData.point1.X = x + -h / 2 + tf
		DXFData.point1.Y = y + tw / 2 - tw / 2 - b / 2
		vDXF.AddLine(DXFData)

		'web end
		
		DXFData.Clear()
		DXFData.color = 44
		' -h/2 + tf - 2*tf + h equals h/2 - tf, the inner face of the right flange.
		DXFData.point.X = x + -h / 2 + tf - 2 * tf + h
		DXFData.point.Y = y + b / 2
		DXFData.point1.X = x + -h / 2 + tf - 2 * tf + h
		DXFData.point1.Y = y + tw / 2 + r
		vDXF.AddLine(DXFData)

		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + -h / 2 + tf - 2 * tf + h
		DXFData.point.Y = y + b / 2 - tw / 2 - b / 2 - r
		DXFData.point1.X = x + -h / 2 + tf - 2 * tf + h
		DXFData.point1.Y = y + tw / 2 - tw / 2 - b / 2
		vDXF.AddLine(DXFData)

		'arcs

		DXFData.Clear()
		DXFData.color = 44
		' Each arc center sits r away from both the web face and the inner flange face, so a
		' 90-degree sweep meets both straight edges; 180 to 270 fills the left corner above the
		' web.
		DXFData.point.X = x + -h / 2 + tf + r
		DXFData.point.Y = y + tw / 2 + r
		DXFData.startAngle = 180
		DXFData.endAngle = 270
		DXFData.radius = r
		vDXF.AddArc(DXFData)

		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + -h / 2 + tf + r
		DXFData.point.Y = y + -tw / 2 - r
		DXFData.startAngle = 90
		DXFData.endAngle = 180
		DXFData.radius = r
		vDXF.AddArc(DXFData)

		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + h / 2 - tf - r
		DXFData.point.Y = y + -tw / 2 - r
		DXFData.startAngle = 0
		DXFData.endAngle = 90
		DXFData.radius = r
		vDXF.AddArc(DXFData)

		DXFData.Clear()
		DXFData.color = 44
		DXFData.point.X = x + h / 2 - tf - r
		DXFData.point.Y = y + tw / 2 + r
		' 270 to 0 wraps past 360 and covers the lower-right quarter, joining the upper web face
		' to the right flange.
		DXFData.startAngle = 270
		DXFData.endAngle = 0
		DXFData.radius = r
		vDXF.AddArc(DXFData)
		
	End Sub

	''' <summary>
	''' Draws the same section turned 90 degrees in color 2, centered on (x, y) with depth h along Y
	''' and flange width b along X, then hatches it. Its parameter list takes y before x, the
	''' reverse of Column1, so a caller must pass the vertical position first.
	''' </summary>
	Private Sub Column2(ByRef vDXF As DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal y As Double, ByVal x As Double)
		Dim DXFData As DXFData

		DXFData = New DXFData

		'Level flange right
		DXFData.Clear()
		DXFData.color = 2
		' Vertical web faces lie at X = ±tw/2 and are trimmed r short of each fillet.
		DXFData.point.Y = y + -h / 2 + tf + r
		DXFData.point.X = x + tw / 2
		DXFData.point1.Y = y + h / 2 - tf - r
		DXFData.point1.X = x + tw / 2
		vDXF.AddLine(DXFData)

		'Level flange left
		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2 + tf + r
		DXFData.point.X = x + -tw / 2
		DXFData.point1.Y = y + h / 2 - tf - r
		DXFData.point1.X = x + -tw / 2
		vDXF.AddLine(DXFData)

		'Top flange: begin
		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2
		DXFData.point.X = x + b / 2
		DXFData.point1.Y = y + -h / 2
		DXFData.point1.X = x + -b / 2
		vDXF.AddLine(DXFData)

		'bottom flange: begin
		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + h / 2
		DXFData.point.X = x + b / 2
		DXFData.point1.Y = y + h / 2
		DXFData.point1.X = x + -b / 2
		vDXF.AddLine(DXFData)

		'top flange: end
		DXFData.Clear()
		DXFData.color = 2
		' This tip and the next both close the flange at Y = -h/2, one at each edge X = ±b/2; the
		' two after them close the flange at Y = h/2.
		DXFData.point.Y = y + -h / 2
		DXFData.point.X = x + b / 2
		DXFData.point1.Y = y + -h / 2 + tf
		DXFData.point1.X = x + b / 2
		vDXF.AddLine(DXFData)

		'bottom flange: end
		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2
		DXFData.point.X = x + -b / 2
		DXFData.point1.Y = y + -h / 2 + tf
		DXFData.point1.X = x + -b / 2
		vDXF.AddLine(DXFData)

		'right flange: end
		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2 + h - tf
		DXFData.point.X = x + b / 2
		DXFData.point1.Y = y + -h / 2 + tf + h - tf
		DXFData.point1.X = x + b / 2
		vDXF.AddLine(DXFData)

		'left flange: end
		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2 + h - tf
		DXFData.point.X = x + -b / 2
		DXFData.point1.Y = y + -h / 2 + tf + h - tf
		DXFData.point1.X = x + -b / 2
		vDXF.AddLine(DXFData)

		'web begin
		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2 + tf
		DXFData.point.X = x + b / 2
		DXFData.point1.Y = y + -h / 2 + tf
		DXFData.point1.X = x + tw / 2 + r
		vDXF.AddLine(DXFData)


		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2 + tf
		' Simplifies to X from -tw/2 - r to -b/2, the inner flange face on the left of the web.
		DXFData.point.X = x + b / 2 - tw / 2 - b / 2 - r
		DXFData.point1.Y = y + -h / 2 + tf
		DXFData.point1.X = x + tw / 2 - tw / 2 - b / 2
		vDXF.AddLine(DXFData)

		'web end
		DXFData.Clear()
		DXFData.color = 2
		' -h/2 + tf - 2*tf + h equals h/2 - tf, the inner face of the upper flange.
		DXFData.point.Y = y + -h / 2 + tf - 2 * tf + h
		DXFData.point.X = x + b / 2
		DXFData.point1.Y = y + -h / 2 + tf - 2 * tf + h
		DXFData.point1.X = x + tw / 2 + r
		vDXF.AddLine(DXFData)

		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2 + tf - 2 * tf + h
		DXFData.point.X = x + b / 2 - tw / 2 - b / 2 - r
		DXFData.point1.Y = y + -h / 2 + tf - 2 * tf + h
		DXFData.point1.X = x + tw / 2 - tw / 2 - b / 2
		vDXF.AddLine(DXFData)

		'arcs
		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2 + tf + r
		DXFData.point.X = x + tw / 2 + r
		DXFData.startAngle = 180
		DXFData.endAngle = 270
		DXFData.radius = r
		vDXF.AddArc(DXFData)

		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + -h / 2 + tf + r
		DXFData.point.X = x + -tw / 2 - r
		' The center lies left of the web, so the wrapped 270-to-0 sweep covers its lower-right
		' quarter.
		DXFData.startAngle = 270
		DXFData.endAngle = 0
		DXFData.radius = r
		vDXF.AddArc(DXFData)

		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + h / 2 - tf - r
		DXFData.point.X = x + -tw / 2 - r
		DXFData.startAngle = 0
		DXFData.endAngle = 90
		DXFData.radius = r
		vDXF.AddArc(DXFData)

		DXFData.Clear()
		DXFData.color = 2
		DXFData.point.Y = y + h / 2 - tf - r
		DXFData.point.X = x + tw / 2 + r
		DXFData.startAngle = 90
		DXFData.endAngle = 180
		DXFData.radius = r
		vDXF.AddArc(DXFData)

		'Hatch area
		Dim P As Object = New DXFPoint
		DXFData.Clear()
		DXFData.color = DXFExport.ColorToDXF(Color.Yellow)
		' count is 1 and points gets a single inner list, which receives the four corners of the
		' upper flange: Y from h/2 - tf to h/2, X from -b/2 to b/2.
		DXFData.count = 1
		DXFData.points = New ArrayList
		DXFData.points.Add(New ArrayList)
		P = New DXFPoint
		P.Y = y + -h / 2 + h - tf
		P.X = x + -b / 2
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + -h / 2 + h - tf
		P.X = x + b / 2
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + -h / 2 + tf + h - tf
		P.X = x + b / 2
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + -h / 2 + tf + h - tf
		P.X = x + -b / 2
		CType(DXFData.points(0), ArrayList).Add(P)

		DXFData.style = 5
		' fOffset is set on the exporter itself rather than on DXFData, so it stays 80 after this
		' method returns.
		vDXF.fOffset = 80

		vDXF.AddHatch(DXFData)

		DXFData.Clear()
		' Same rectangle for the lower flange, with Y from -h/2 to -h/2 + tf.
		DXFData.color = DXFExport.ColorToDXF(Color.Yellow)
		DXFData.count = 1
		DXFData.points = New ArrayList
		DXFData.points.Add(New ArrayList)
		P = New DXFPoint
		P.Y = y + -h / 2
		P.X = x + -b / 2
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + -h / 2
		P.X = x + b / 2
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + -h / 2 + tf
		P.X = x + b / 2
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + -h / 2 + tf
		P.X = x + -b / 2
		CType(DXFData.points(0), ArrayList).Add(P)

		DXFData.style = 5
		vDXF.fOffset = 80

		vDXF.AddHatch(DXFData)

		' The web hatch reassigns color, count, points and style itself, without calling Clear
		' first.
		DXFData.color = DXFExport.ColorToDXF(Color.Yellow)
		DXFData.count = 1
		DXFData.points = New ArrayList
		DXFData.points.Add(New ArrayList)
		P = New DXFPoint
		' The +r and -r terms cancel, so the web rectangle spans X = ±tw/2 and Y from -h/2 + tf to
		' h/2 - tf; the fillet corners between it and the arcs stay unhatched.
		P.Y = y + h / 2 - tf - r + r
		P.X = x + tw / 2 + r - r
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + -h / 2 + tf + r - r
		P.X = x + tw / 2 + r - r
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + -h / 2 + tf + r - r
		P.X = x - tw / 2 - r + r
		CType(DXFData.points(0), ArrayList).Add(P)
		P = New DXFPoint
		P.Y = y + h / 2 - tf - r + r
		P.X = x - tw / 2 - r + r
		CType(DXFData.points(0), ArrayList).Add(P)

		DXFData.style = 5
		vDXF.fOffset = 80

		vDXF.AddHatch(DXFData)
	End Sub

	''' <summary>
	''' Draws a bolt end view at (x, y): a circle of diameter d_bolt, a circle of diameter dw_bolt,
	''' and a hexagon whose flats are dn_bolt apart. The hexagon has flat edges at top and bottom
	''' and corners on the horizontal line through y.
	''' </summary>
	Private Sub Bolt1(ByRef vDXF As DXFExport, ByVal d_bolt As Double, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal x As Double, ByVal y As Double)
		Dim DXFData As DXFData

		DXFData = New DXFData

		' bolt shank
		DXFData.Clear()
		DXFData.color = 1
		DXFData.point.X = x
		DXFData.point.Y = y
		DXFData.radius = d_bolt / 2
		vDXF.AddCircle(DXFData)

		' bolt head/nut
		DXFData.Clear()
		DXFData.color = 1
		DXFData.point.X = x
		DXFData.point.Y = y
		DXFData.radius = dw_bolt / 2
		vDXF.AddCircle(DXFData)

		' The six hexagon edges skip Clear, because each one resets color, point and point1.
		DXFData.color = 1
		' Vertex offsets come from the across-flats size dn: the corner radius is dn/√3 and the
		' half side is dn/2/√3. For dn_bolt = 24, the corners sit at (±6.93, ±12) and (±13.86, 0)
		' relative to (x, y).
		DXFData.point.X = x - dn_bolt / 2 / Sqrt(3)
		DXFData.point.Y = y - dn_bolt / 2
		DXFData.point1.X = x + dn_bolt / 2 / Sqrt(3)
		DXFData.point1.Y = y - dn_bolt / 2
		vDXF.AddLine(DXFData)

		DXFData.color = 1
		DXFData.point.X = x + dn_bolt / 2 / Sqrt(3)
		DXFData.point.Y = y - dn_bolt / 2
		' 2 * (dn_bolt / 2) / Sqrt(3) is the full corner radius, which places this vertex level
		' with the center.
		DXFData.point1.X = x + 2 * (dn_bolt / 2) / Sqrt(3)
		DXFData.point1.Y = y
		vDXF.AddLine(DXFData)

		DXFData.color = 1
		DXFData.point.X = x + 2 * (dn_bolt / 2) / Sqrt(3)
		DXFData.point.Y = y
		DXFData.point1.X = x + dn_bolt / 2 / Sqrt(3)
		DXFData.point1.Y = y + dn_bolt / 2
		vDXF.AddLine(DXFData)

		DXFData.color = 1
		DXFData.point.X = x + dn_bolt / 2 / Sqrt(3)
		DXFData.point.Y = y + dn_bolt / 2
		DXFData.point1.X = x - dn_bolt / 2 / Sqrt(3)
		DXFData.point1.Y = y + dn_bolt / 2
		vDXF.AddLine(DXFData)

		DXFData.color = 1
		DXFData.point.X = x - dn_bolt / 2 / Sqrt(3)
		DXFData.point.Y = y + dn_bolt / 2
		DXFData.point1.X = x - 2 * (dn_bolt / 2) / Sqrt(3)
		DXFData.point1.Y = y
		vDXF.AddLine(DXFData)

		DXFData.color = 1
		DXFData.point.X = x - 2 * (dn_bolt / 2) / Sqrt(3)
		DXFData.point.Y = y
		DXFData.point1.X = x - dn_bolt / 2 / Sqrt(3)
		DXFData.point1.Y = y - dn_bolt / 2
		vDXF.AddLine(DXFData)
	End Sub


End Class
