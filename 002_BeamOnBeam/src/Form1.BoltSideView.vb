Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Bolt2 (Bolts)"
	''' <summary>
	''' Draws one bolt assembly into vDXF, all entities in colour 1. On the nut side, the washer
	''' stands on y and the nut and thread end build upward from it around x. On the head side, the
	''' washer hangs from y1 and the head builds downward around x1. The shank lines at x ± d_bolt/2
	''' join y and y1. dw_bolt and tw_bolt size both washers, dn_bolt sizes both hexagons, tn_bolt
	''' and th_bolt are the nut and head heights, and d_bolt is the shank width.
	''' </summary>
	Private Sub Bolt2(ByRef vDXF As DXF.DXFExport, _
			ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, ByVal tw_bolt As Double, _
			ByVal tn_bolt As Double, ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, _
			ByVal x1 As Double, ByVal y1 As Double)
		' These radii are locals set by the matching Case of each Select. An unmatched Type leaves
		' them at 0, but then nothing reads them.
		Dim leftArcR, rightArcR, midArcR As Double
		' a1–a48 hold the thread-end table; they are filled and read only inside the first Select.
		Dim a1, a2, a3, a4, a5, a6, a7, a8, a9, a10, a11, a12 As Double
		Dim a13, a14, a15, a16, a17, a18, a19, a20, a21, a22, a23, a24 As Double
		Dim a25, a26, a27, a28, a29, a30, a31, a32, a33, a34, a35, a36 As Double
		Dim a37, a38, a39, a40, a41, a42, a43, a44, a45, a46, a47, a48 As Double
		' One DXFData is refilled for every entity. Each block runs Clear, sets the colour, sets
		' the points and angles, and then passes the object to vDXF, so the values are read at the
		' moment of each Add call.
		Dim Dxf As New DXF.DXFData
		Dxf.Clear()
		Dxf.color = 1
		' The nut-side washer has corners (x - dw_bolt/2, y + tw_bolt) and (x + dw_bolt/2, y). It
		' stands on y, and every nut and thread coordinate below starts from its top, y + tw_bolt.
		Dxf.point.X = x - dw_bolt / 2
		Dxf.point.Y = y + tw_bolt
		Dxf.point1.X = x + dw_bolt / 2
		Dxf.point1.Y = y
		vDXF.AddRectangle(Dxf)
		' Type selects the per-size radii, cap angles and thread table. There is no Case Else: an
		' unmatched Type draws no nut and no thread, and the head Select below then draws no head
		' either, leaving just the two washers and the shank.
		Select Case Connection.Data.Bolts.Type
			Case "M12"
				' Fixed cap radii for this size: leftArcR for the two outer hexagon faces and
				' midArcR for the middle face. They do not scale with dn_bolt, so the caps meet the
				' edge lines only for the nut width these values were set for.
				leftArcR = 3.8
				midArcR = 13.8
				' rightArcR is always set equal to leftArcR, so the right outer face is the exact
				' mirror of the left. Changing only one of them makes the nut drawing lopsided.
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				' The outer-face cap is centred at dn_bolt/(2·√3) + dn_bolt/(4·√3) =
				' 3·dn_bolt/(4·√3) ≈ 0.433·dn_bolt, midway between the inner and outer edge lines.
				' Its two ends land on those lines only when leftArcR·Sin(θ/2) equals the half face
				' width dn_bolt/(4·√3). For example, 3.8·sin 43° ≈ 2.59, which holds for dn_bolt ≈
				' 18: the centre is at 7.79 and the ends are at 5.20 and 10.39. Any radius or
				' angle change for a size needs the same check.
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR
				Dxf.radius = leftArcR
				' Arc angles are in degrees, counter-clockwise from the +X axis as in DXF arcs. 47
				' to 133 is therefore the upper cap of the circle, symmetric about 90°, and its
				' highest point lies exactly on the nut top y + tw_bolt + tn_bolt.
				Dxf.startAngle = 47
				Dxf.endAngle = 133
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				' The middle face gets one flatter cap of radius midArcR, centred on x, spanning
				' 68°–112° (44°). For M12 its ends lie ±13.8·sin 22° ≈ ±5.17 from x and 13.8·(1 -
				' cos 22°) ≈ 1.00 below the top. That is close to the inner edge lines (±5.20 for
				' dn_bolt 18) and to the 1.02 drop of the outer caps, so all three caps end at
				' about the same height. midArcR and these two angles must change together.
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + tn_bolt - midArcR
				Dxf.startAngle = 68
				Dxf.endAngle = 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - rightArcR
				Dxf.startAngle = 47
				Dxf.endAngle = 133
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + leftArcR
				' The lower outer cap is the same circle mirrored to the nut bottom. Its centre is
				' leftArcR above y + tw_bolt and its angles are shifted by 180, so the cap hangs
				' down and its lowest point touches the washer top.
				Dxf.startAngle = 180 + 47
				Dxf.endAngle = 180 + 133
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				' The lower middle cap is the mirror of the upper one; it touches y + tw_bolt at
				' x.
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + midArcR
				Dxf.startAngle = 180 + 68
				Dxf.endAngle = 180 + 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + rightArcR
				Dxf.startAngle = 180 + 47
				Dxf.endAngle = 180 + 133
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				' The flat top face runs between the two outer cap centres at ±3·dn_bolt/(4·√3).
				' Those are the points where the outer caps reach the nut top, and the middle cap
				' touches this line at x.
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				' The four vertical edge lines sit at ±dn_bolt/√3 and ±dn_bolt/(2·√3) from x.
				' These are the corner positions of a regular hexagon with width across flats
				' dn_bolt, seen across its corners. The outer pair is the silhouette and the inner
				' pair bounds the middle face. For dn_bolt = 18 they fall at ±10.39 and ±5.20.
				Dxf.point.X = x - dn_bolt / Sqrt(3)
				' The fraction Sin(θ) / (Sqrt(2) * Sqrt(1 - Cos(θ))) reduces to Cos(θ/2), because
				' 1 - Cos θ = 2·Sin²(θ/2) and Sin θ = 2·Sin(θ/2)·Cos(θ/2). This Y is therefore the
				' nut top minus leftArcR plus leftArcR·Cos(θ/2), which is exactly the height where
				' the 47°–133° outer cap ends. θ must equal endAngle - startAngle of those caps
				' (133 - 47 = 86). With leftArcR = 3.8 the cap end, and so the top of this edge
				' line, sits 3.8·(1 - cos 43°) ≈ 1.02 below the nut top.
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / Sqrt(3)
				' This is the mirror of the upper end. The lower caps are centred leftArcR above
				' the washer top y + tw_bolt and run 227°–313°, so their ends sit leftArcR·(1 -
				' Cos(θ/2)) above it and the edge line stops there. For M12 that is about 1.02
				' above y + tw_bolt, so each edge line spans the nut height minus about 2.04.
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)

				' This is the per-size table for the thread end above the nut. a1–a15 are the
				' steps of the left outline and a17–a31 the steps of the right outline; each is
				' added to the previous point, starting at the nut top y + tw_bolt + tn_bolt.
				' a32–a48 size the slanted thread lines and the right-side stubs. The values are
				' absolute drawing lengths, so they do not scale with d_bolt or dn_bolt.
				a1 = 0.4
				' a2 = a4 and a7 = a9 (0.9 here), so each left notch steps in and comes straight
				' back to x - d_bolt/2. The right side keeps a18 = a20 and a23 = a25 for the same
				' reason. If one of these pairs differs, the outline drifts off the shank edge and
				' the shank lines drawn last no longer meet it.
				a2 = 0.9
				a3 = 0.7
				a4 = 0.9
				a5 = 1.1
				a6 = 0.5
				a7 = 0.9
				a8 = 0.7
				a9 = 0.9
				a10 = 1.1
				a11 = 0.5
				a12 = 0.9
				a13 = 0.7
				a14 = 0.7
				a15 = 1.2
				a16 = 8.7
				a17 = 0.2
				a18 = 0.9
				a19 = 1.1
				a20 = 0.9
				a21 = 0.7
				a22 = 0.5
				a23 = 0.9
				a24 = 1.1
				a25 = 0.9
				a26 = 0.7
				a27 = 0.5
				a28 = 1
				a29 = 1.1
				a30 = 0.6
				a31 = 1
				a32 = 4.2
				a33 = 2.6
				a34 = 0.5
				a35 = 7.7
				a36 = 1.6
				a37 = 0.5
				a38 = 7.7
				a39 = 1.6
				a40 = 0.5
				a41 = 1.9
				a42 = 4.2
				a43 = 1.8
				a44 = 0.5
				a45 = 2.3
				a46 = 2.8
				a47 = 4.5
				a48 = 5

				' The left outline starts on the shank edge at the nut top and climbs as a chain:
				' each segment starts where the previous one ended, written out as a running sum.
				' For M12 the vertices lie 0.4, 1.1, 2.2, 2.7, 3.4, 4.5, 5.0, 5.7 and 6.9 above
				' the nut top.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x - d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1
				vDXF.AddLine(Dxf)

				' This is the inward diagonal of the first notch, a2 in and a3 up. The next
				' segment (a4 back, a5 up) returns to the shank edge, and then a vertical of a6
				' follows.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				' The last left segment leans inward by a14 while rising a15, forming the left
				' chamfer of the bolt end. For M12 it ends 1.6 inside x - d_bolt/2, 6.9 above the
				' nut top.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				vDXF.AddLine(Dxf)

				' The right outline is built the same way from x + d_bolt/2 with a17–a31, with the
				' X steps mirrored. For M12 its vertices lie 0.2, 1.3, 2.0, 2.5, 3.6, 4.3, 4.8,
				' 5.9 and 6.9 above the nut top.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				vDXF.AddLine(Dxf)

				' The last right segment goes a30 in and a31 up, forming the right chamfer. For
				' M12 it ends 1.6 inside x + d_bolt/2, 6.9 above the nut top.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				' This is the bolt end face, joining the last left vertex to the last right
				' vertex. It is level only when a1+a3+a5+a6+a8+a10+a11+a13+a15 equals
				' a17+a19+a21+a22+a24+a26+a27+a29+a31; for M12 both give 6.9 above the nut top. It
				' is centred only when a12+a14 equals a28+a30, both 1.6 for M12. Otherwise the
				' face tilts or shifts by the difference.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				' A thread line that would start below the nut top is drawn only from the left
				' edge, a1 above the nut top, down to the nut top a41 further right. For M12 its
				' rise over run is 0.4/1.9 ≈ 0.21, the same as a39/a38 = 1.6/7.7 and a36/a35 =
				' 1.6/7.7, so all clipped and partial thread lines stay parallel. Editing one of
				' these values without the others breaks that.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a41
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				' The line from the first notch point (a2 in, a1 + a3 up) is clipped at the nut
				' top in the same way. Its end is measured from the shank edge, a41 + a42 = 6.1
				' for M12, which gives a slope of 1.1/5.2 ≈ 0.21 like the others. a42 equals a32
				' in every table.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a41 + a42
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				' This is the first of two parallel lines leaving the ends of the a6 vertical step
				' on the left edge. Each runs a38 to the right and drops a39; for M12 this one
				' goes from 2.7 to 1.1 above the nut top, ending 7.7 right of the shank edge. a38
				' equals a35 and a39 equals a36 in every table, so this pair matches the pair
				' drawn from the a11 step.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39
				vDXF.AddLine(Dxf)

				' The second line starts a6 lower, at the bottom of the step, and also subtracts
				' a40, so its end stays a6 below the first line's end. The two stay parallel only
				' because a40 equals a6 in every table (0.5 for M12).
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39 - a40
				vDXF.AddLine(Dxf)

				' This crest line crosses the shank from the left vertex 3.4 above the nut top to
				' the right vertex 1.3 above it (M12), so it falls 2.1 from left to right. Both
				' ends are running sums of the chain steps, so changing any earlier step moves
				' this line.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				' This is the first line of the pair from the a11 step, running a35 right and
				' dropping a36. For M12 it goes from 5.0 to 3.4 above the nut top.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36
				vDXF.AddLine(Dxf)

				' The second line of the a11 pair starts a11 lower and subtracts a37. It stays
				' parallel to the first because a37 equals a11 in every table (0.5 for M12, giving
				' ends at 3.4 and 2.9 above the nut top).
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36 - a37
				vDXF.AddLine(Dxf)

				' This second crest line runs from the left vertex 5.7 to the right vertex 3.6
				' (M12). It is again 2.1 lower on the right, so it stays parallel to the first one
				' as long as the two chains advance by the same amounts between them.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				' This is the upper edge of a short wedge near the end. Both lines start a32 to
				' the right of the left notch point at the a13 level: this one stays level for
				' a33, and the next one drops a34 over the same run. For M12 both start 5.1 right
				' of the shank edge, 5.7 above the nut top, and end at 7.7.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				' The lower edge of the wedge starts at the same point as the level line and drops
				' a34 over the run a33; for M12 that is 0.5 over 2.6.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 - a34
				vDXF.AddLine(Dxf)

				' Each right-side stub starts at a right-outline point on the shank edge and ends
				' a43 inwards. Unlike a1–a31, the end heights a44–a48 are measured straight from
				' the nut top, not chained. For M12 the stubs start at 0.2, 2.0, 2.5, 4.3 and 4.8
				' and end at 0.5, 2.3, 2.8, 4.5 and 5.0, all on x + d_bolt/2 - 1.8. Changing a
				' chain step moves a stub's start but not its end.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a44
				vDXF.AddLine(Dxf)

				' The start X, x + d_bolt/2 - a18 + a20, lies on the shank edge only because a18
				' equals a20 in every table. The start height 2.0 (M12) is the right-outline
				' vertex after a21.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a45
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a46
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a47
				vDXF.AddLine(Dxf)

				' The last stub starts at the right vertex after a27 and ends at height a48; for
				' M12 that is from 4.8 to 5.0.
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a48
				vDXF.AddLine(Dxf)

			' M16 uses the same drawing as M12. Only leftArcR, midArcR and the table change; the cap
			' angles stay 47°–133° and 68°–112°, so θ below stays 86.
			Case "M16"
				leftArcR = 5.1
				midArcR = 18.3
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 47
				Dxf.endAngle = 133
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + tn_bolt - midArcR
				Dxf.startAngle = 68
				Dxf.endAngle = 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - rightArcR
				Dxf.startAngle = 47
				Dxf.endAngle = 133
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + leftArcR
				Dxf.startAngle = 180 + 47
				Dxf.endAngle = 180 + 133
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + midArcR
				Dxf.startAngle = 180 + 68
				Dxf.endAngle = 180 + 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + rightArcR
				Dxf.startAngle = 180 + 47
				Dxf.endAngle = 180 + 133
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				' θ = 86 matches the 47°–133° outer caps of this size.
				Dxf.point.X = x - dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)

				' The M16 table has the same layout. a2 = a4, a7 = a9, a18 = a20 and a23 = a25 are
				' all 1.3; a40 = a6 and a37 = a11 are 0.6; and the thread-line slope a39/a38 =
				' 2.1/10.3 ≈ 0.20.
				a1 = 0.5
				a2 = 1.3
				a3 = 1
				a4 = 1.3
				a5 = 1.4
				a6 = 0.6
				a7 = 1.3
				a8 = 1
				a9 = 1.3
				a10 = 1.4
				a11 = 0.6
				a12 = 1.3
				a13 = 1
				a14 = 0.9
				a15 = 1.6
				a16 = 11.7
				a17 = 0.2
				a18 = 1.3
				a19 = 1.4
				a20 = 1.3
				a21 = 1
				a22 = 0.6
				a23 = 1.3
				a24 = 1.4
				a25 = 1.3
				a26 = 1
				a27 = 0.6
				a28 = 1.3
				a29 = 1.5
				a30 = 0.8
				a31 = 1.3
				a32 = 5.6
				a33 = 3.4
				a34 = 0.6
				a35 = 10.3
				a36 = 2.1
				a37 = 0.6
				a38 = 10.3
				a39 = 2.1
				a40 = 0.6
				a41 = 2.6
				a42 = 5.6
				a43 = 2.3
				a44 = 0.6
				a45 = 3
				a46 = 3.7
				a47 = 6.1
				a48 = 6.7

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x - d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a41
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a41 + a42
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39 - a40
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36 - a37
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 - a34
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a44
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a45
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a46
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a47
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a48
				vDXF.AddLine(Dxf)

			' For M20 the outer caps widen to 48°–132°, so the edge-line term below uses θ = 84.
			' The middle cap keeps 68°–112°, now with radius 23.2.
			Case "M20"
				leftArcR = 6.4
				midArcR = 23.2
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR
				Dxf.radius = leftArcR
				' The angles here must stay in step with the 84 used in the edge-line Y values of
				' this size.
				Dxf.startAngle = 48
				Dxf.endAngle = 132
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + tn_bolt - midArcR
				Dxf.startAngle = 68
				Dxf.endAngle = 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - rightArcR
				Dxf.startAngle = 48
				Dxf.endAngle = 132
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + leftArcR
				Dxf.startAngle = 180 + 48
				Dxf.endAngle = 180 + 132
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + midArcR
				Dxf.startAngle = 180 + 68
				Dxf.endAngle = 180 + 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + rightArcR
				Dxf.startAngle = 180 + 48
				Dxf.endAngle = 180 + 132
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / Sqrt(3)
				' θ = 84 = 132 - 48, the span of this size's outer caps.
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(Dxf)

				' The M20 table has the same layout, with the paired steps at 1.6, a40 = a6 and
				' a37 = a11 at 0.8, and slope a39/a38 = 2.6/12.8 ≈ 0.20.
				a1 = 0.6
				a2 = 1.6
				a3 = 1.2
				a4 = 1.6
				a5 = 1.8
				a6 = 0.8
				a7 = 1.6
				a8 = 1.2
				a9 = 1.6
				a10 = 1.8
				a11 = 0.8
				a12 = 1.6
				a13 = 1.2
				a14 = 1.1
				a15 = 2
				a16 = 14.6
				a17 = 0.3
				a18 = 1.6
				a19 = 1.8
				a20 = 1.6
				a21 = 1.2
				a22 = 0.8
				a23 = 1.6
				a24 = 1.8
				a25 = 1.6
				a26 = 1.2
				a27 = 0.8
				a28 = 1.7
				a29 = 1.9
				a30 = 1
				a31 = 1.7
				a32 = 7
				a33 = 4.3
				a34 = 0.8
				a35 = 12.8
				a36 = 2.6
				a37 = 0.8
				a38 = 12.8
				a39 = 2.6
				a40 = 0.8
				a41 = 3.2
				a42 = 7
				a43 = 2.9
				a44 = 0.8
				a45 = 3.8
				a46 = 4.6
				a47 = 7.6
				a48 = 8.4

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x - d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a41
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a41 + a42
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39 - a40
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36 - a37
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 - a34
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a44
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a45
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a46
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a47
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a48
				vDXF.AddLine(Dxf)

			' M22 uses outer caps of 52°–128° (θ = 76) and a middle cap of 70°–110° with radius
			' 32.2.
			Case "M22"
				leftArcR = 8.8
				midArcR = 32.2
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR
				' These angles must stay in step with the 76 used in the edge-line Y values of
				' this size.
				Dxf.startAngle = 52
				Dxf.endAngle = 128
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + tn_bolt - midArcR
				Dxf.startAngle = 70
				Dxf.endAngle = 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - rightArcR
				Dxf.startAngle = 52
				Dxf.endAngle = 128
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + leftArcR
				Dxf.startAngle = 180 + 52
				Dxf.endAngle = 180 + 128
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + midArcR
				Dxf.startAngle = 180 + 70
				Dxf.endAngle = 180 + 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + rightArcR
				Dxf.startAngle = 180 + 52
				Dxf.endAngle = 180 + 128
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / Sqrt(3)
				' θ = 76 = 128 - 52.
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(Dxf)

				' The M22 table has the same layout, with the paired steps at 1.7, a40 = a6 and
				' a37 = a11 at 0.9, and slope a39/a38 = 2.8/14.1 ≈ 0.20.
				a1 = 0.7
				a2 = 1.7
				a3 = 1.3
				a4 = 1.7
				a5 = 2
				a6 = 0.9
				a7 = 1.7
				a8 = 1.3
				a9 = 1.7
				a10 = 2
				a11 = 0.9
				a12 = 1.7
				a13 = 1.3
				a14 = 1.2
				a15 = 2.2
				a16 = 16.1
				a17 = 0.3
				a18 = 1.7
				a19 = 2
				a20 = 1.7
				a21 = 1.3
				a22 = 0.9
				a23 = 1.7
				a24 = 2
				a25 = 1.7
				a26 = 1.3
				a27 = 0.9
				a28 = 1.8
				a29 = 2.1
				a30 = 1.1
				a31 = 1.9
				a32 = 7.7
				a33 = 4.7
				a34 = 0.9
				a35 = 14.1
				a36 = 2.8
				a37 = 0.9
				a38 = 14.1
				a39 = 2.8
				a40 = 0.9
				a41 = 3.6
				a42 = 7.7
				a43 = 3.2
				a44 = 0.9
				a45 = 4.2
				a46 = 5.1
				a47 = 8.3
				a48 = 9.2

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x - d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a41
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a41 + a42
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39 - a40
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36 - a37
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 - a34
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a44
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a45
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a46
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a47
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a48
				vDXF.AddLine(Dxf)

			' M24 uses outer caps of 50°–130° (θ = 80) and a middle cap of 70°–110° with radius
			' 32.1.
			Case "M24"
				leftArcR = 8.8
				midArcR = 32.1
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR
				' These angles must stay in step with the 80 used in the edge-line Y values of
				' this size.
				Dxf.startAngle = 50
				Dxf.endAngle = 130
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + tn_bolt - midArcR
				Dxf.startAngle = 70
				Dxf.endAngle = 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - rightArcR
				Dxf.startAngle = 50
				Dxf.endAngle = 130
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + leftArcR
				Dxf.startAngle = 180 + 50
				Dxf.endAngle = 180 + 130
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + midArcR
				Dxf.startAngle = 180 + 70
				Dxf.endAngle = 180 + 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + rightArcR
				Dxf.startAngle = 180 + 50
				Dxf.endAngle = 180 + 130
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / Sqrt(3)
				' θ = 80 = 130 - 50.
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)

				' The M24 table has the same layout, with the paired steps at 1.9, a40 = a6 and
				' a37 = a11 at 1, and slope a39/a38 = 3.1/14.1 ≈ 0.22.
				a1 = 0.7
				a2 = 1.9
				a3 = 1.4
				a4 = 1.9
				a5 = 2.1
				a6 = 1
				a7 = 1.9
				a8 = 1.4
				a9 = 1.9
				a10 = 2.1
				a11 = 1
				a12 = 1.9
				a13 = 1.4
				a14 = 1.4
				a15 = 2.4
				a16 = 17.5
				a17 = 0.3
				a18 = 1.9
				a19 = 2.1
				a20 = 1.9
				a21 = 1.4
				a22 = 1
				a23 = 1.9
				a24 = 2.1
				a25 = 1.9
				a26 = 1.4
				a27 = 1
				a28 = 2
				a29 = 2.3
				a30 = 1.2
				a31 = 2
				a32 = 8.3
				a33 = 3.9
				a34 = 1
				a35 = 14.1
				a36 = 3.1
				a37 = 1
				a38 = 14.1
				a39 = 3.1
				a40 = 1
				a41 = 3.9
				a42 = 8.3
				a43 = 3.5
				a44 = 1
				a45 = 4.5
				a46 = 5.5
				a47 = 9.1
				a48 = 10

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x - d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a41
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a41 + a42
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39 - a40
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36 - a37
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 - a34
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a44
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a45
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a46
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a47
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a48
				vDXF.AddLine(Dxf)

			' M27 uses outer caps of 51°–129° (θ = 78) and a middle cap of 70°–110° with radius
			' 36.6.
			Case "M27"
				leftArcR = 10
				midArcR = 36.6
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR
				Dxf.startAngle = 51
				Dxf.endAngle = 129
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + tn_bolt - midArcR
				Dxf.startAngle = 70
				Dxf.endAngle = 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - rightArcR
				Dxf.startAngle = 51
				Dxf.endAngle = 129
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + leftArcR
				Dxf.startAngle = 180 + 51
				Dxf.endAngle = 180 + 129
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + midArcR
				Dxf.startAngle = 180 + 70
				Dxf.endAngle = 180 + 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + rightArcR
				Dxf.startAngle = 180 + 51
				Dxf.endAngle = 180 + 129
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / Sqrt(3)
				' θ = 78 = 129 - 51.
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(Dxf)

				' The M27 table has the same layout, with the paired steps at 2.1, a40 = a6 and
				' a37 = a11 at 1.1, and slope a39/a38 = 3.5/17.3 ≈ 0.20.
				a1 = 0.8
				a2 = 2.1
				a3 = 1.6
				a4 = 2.1
				a5 = 2.4
				a6 = 1.1
				a7 = 2.1
				a8 = 1.6
				a9 = 2.1
				a10 = 2.4
				a11 = 1.1
				a12 = 2.1
				a13 = 1.6
				a14 = 1.5
				a15 = 2.7
				a16 = 19.7
				a17 = 0.4
				a18 = 2.1
				a19 = 2.4
				a20 = 2.1
				a21 = 1.6
				a22 = 1.1
				a23 = 2.1
				a24 = 2.4
				a25 = 2.1
				a26 = 1.6
				a27 = 1.1
				a28 = 2.2
				a29 = 2.5
				a30 = 1.4
				a31 = 2.3
				a32 = 9.4
				a33 = 5.8
				a34 = 1.1
				a35 = 17.3
				a36 = 3.5
				a37 = 1.1
				a38 = 17.3
				a39 = 3.5
				a40 = 1.1
				a41 = 4.4
				a42 = 9.4
				a43 = 3.9
				a44 = 1.1
				a45 = 5.1
				a46 = 6.2
				a47 = 10.2
				a48 = 11.3

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x - d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a41
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a41 + a42
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39 - a40
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36 - a37
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 - a34
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a44
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a45
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a46
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a47
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a48
				vDXF.AddLine(Dxf)

			' M30 uses outer caps of 50°–130° (θ = 80) and a narrower middle cap of 71°–109° with
			' radius 45.7.
			Case "M30"
				leftArcR = 10.8
				midArcR = 45.7
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR
				Dxf.startAngle = 50
				Dxf.endAngle = 130
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + tn_bolt - midArcR
				Dxf.startAngle = 71
				Dxf.endAngle = 109
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - rightArcR
				Dxf.startAngle = 50
				Dxf.endAngle = 130
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + leftArcR
				Dxf.startAngle = 180 + 50
				Dxf.endAngle = 180 + 130
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + midArcR
				Dxf.startAngle = 180 + 71
				Dxf.endAngle = 180 + 109
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + rightArcR
				Dxf.startAngle = 180 + 50
				Dxf.endAngle = 180 + 130
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / Sqrt(3)
				' θ = 80 = 130 - 50.
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)

				' The M30 table has the same layout, with the paired steps at 2.4, a40 = a6 and
				' a37 = a11 at 1.2, and slope a39/a38 = 3.9/19.2 ≈ 0.20.
				a1 = 0.9
				a2 = 2.4
				a3 = 1.8
				a4 = 2.4
				a5 = 2.7
				a6 = 1.2
				a7 = 2.4
				a8 = 1.8
				a9 = 2.4
				a10 = 2.7
				a11 = 1.2
				a12 = 2.4
				a13 = 1.8
				a14 = 1.7
				a15 = 3.1
				a16 = 21.9
				a17 = 0.4
				a18 = 2.4
				a19 = 2.7
				a20 = 2.4
				a21 = 1.8
				a22 = 1.2
				a23 = 2.4
				a24 = 2.7
				a25 = 2.4
				a26 = 1.8
				a27 = 1.2
				a28 = 2.5
				a29 = 2.8
				a30 = 1.6
				a31 = 2.5
				a32 = 10.4
				a33 = 6.4
				a34 = 1.2
				a35 = 19.2
				a36 = 3.9
				a37 = 1.2
				a38 = 19.2
				a39 = 3.9
				a40 = 1.2
				a41 = 4.8
				a42 = 10.4
				a43 = 4.4
				a44 = 1.2
				a45 = 5.7
				a46 = 6.9
				a47 = 11.4
				a48 = 12.6

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x - d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a41
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a41 + a42
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39 - a40
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36 - a37
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 - a34
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a44
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a45
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a46
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a47
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a48
				vDXF.AddLine(Dxf)

			' M36 uses outer caps of 55°–125° (θ = 70) and a middle cap of 72°–108° with radius
			' 52.9.
			Case "M36"
				leftArcR = 14.2
				midArcR = 52.9
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR
				Dxf.startAngle = 55
				Dxf.endAngle = 125
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + tn_bolt - midArcR
				Dxf.startAngle = 72
				Dxf.endAngle = 108
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - rightArcR
				Dxf.startAngle = 55
				Dxf.endAngle = 125
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + leftArcR
				Dxf.startAngle = 180 + 55
				Dxf.endAngle = 180 + 125
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x
				Dxf.point.Y = y + tw_bolt + midArcR
				Dxf.startAngle = 180 + 72
				Dxf.endAngle = 180 + 108
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + rightArcR
				Dxf.startAngle = 180 + 55
				Dxf.endAngle = 180 + 125
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / Sqrt(3)
				' θ = 70 = 125 - 55.
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				Dxf.point1.X = x - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + dn_bolt / Sqrt(3)
				Dxf.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				Dxf.point1.X = x + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(Dxf)

				' The M36 table has the same layout as the other sizes, and its thread-line slope
				' a39/a38 = 3.9/19.2 ≈ 0.20.
				a1 = 0.9
				a2 = 2.4
				a3 = 1.8
				a4 = 2.4
				a5 = 2.7
				a6 = 1.2
				a7 = 2.4
				a8 = 1.8
				a9 = 2.4
				a10 = 2.7
				a11 = 1.2
				a12 = 2.4
				a13 = 1.8
				a14 = 1.7
				a15 = 3.1
				a16 = 21.9
				a17 = 0.4
				a18 = 2.4
				a19 = 2.7
				a20 = 2.4
				a21 = 1.8
				a22 = 1.2
				a23 = 2.4
				a24 = 2.7
				a25 = 2.4
				a26 = 1.8
				a27 = 1.2
				a28 = 2.5
				a29 = 2.8
				a30 = 1.6
				a31 = 2.5
				a32 = 10.4
				a33 = 6.4
				a34 = 1.2
				a35 = 19.2
				a36 = 3.9
				a37 = 1.2
				a38 = 19.2
				a39 = 3.9
				a40 = 1.2
				a41 = 4.8
				a42 = 10.4
				a43 = 4.4
				a44 = 1.2
				a45 = 5.7
				a46 = 6.9
				a47 = 11.4
				a48 = 12.6

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x - d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt
				Dxf.point1.X = x + d_bolt / 2
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a14
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 + a15
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23 + a25 - a28 - a30
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27 + a29 + a31
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1
				Dxf.point1.X = x - d_bolt / 2 + a41
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3
				Dxf.point1.X = x - d_bolt / 2 + a41 + a42
				Dxf.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a38
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 - a39 - a40
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8
				Dxf.point1.X = x + d_bolt / 2 - a18
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a35
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 - a36 - a37
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x + d_bolt / 2 - a18 + a20 - a23
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32
				Dxf.point.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13
				Dxf.point1.X = x - d_bolt / 2 + a2 - a4 + a7 - a9 + a12 + a32 + a33
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a1 + a3 + a5 + a6 + a8 + a10 + a11 + a13 - a34
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a44
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a45
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a46
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a47
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x + d_bolt / 2 - a18 + a20 - a23 + a25
				Dxf.point.Y = y + tw_bolt + tn_bolt + a17 + a19 + a21 + a22 + a24 + a26 + a27
				Dxf.point1.X = x + d_bolt / 2 - a43
				Dxf.point1.Y = y + tw_bolt + tn_bolt + a48
				vDXF.AddLine(Dxf)

		End Select

		' The head-side washer hangs below y1 (from y1 down to y1 - tw_bolt), mirroring the
		' nut-side washer that stands on y. With y1 below y, both washers lie outside the band
		' between y1 and y that the shank lines cover.
		Dxf.Clear()
		Dxf.color = 1
		Dxf.point.X = x1 - dw_bolt / 2
		Dxf.point.Y = y1
		Dxf.point1.X = x1 + dw_bolt / 2
		Dxf.point1.Y = y1 - tw_bolt
		vDXF.AddRectangle(Dxf)

		' This is a second pass over the same Type for the head side; only the hexagon is drawn
		' here, without a thread. Its list of sizes must match the first Select, or a size will
		' get a nut without a head or a head without a nut.
		Select Case Connection.Data.Bolts.Type
			' The radii repeat those of the nut case for this size; a change to one Select needs
			' the same change in the other.
			Case "M12"
				leftArcR = 3.8
				midArcR = 13.8
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				' The head hexagon uses the same construction as the nut, flipped. The 47°–133°
				' caps hang from the washer underside y1 - tw_bolt, and the lower caps and the
				' flat line sit on the free face y1 - tw_bolt - th_bolt. The width also comes from
				' dn_bolt, so head and nut are drawn equally wide; only the heights differ
				' (th_bolt against tn_bolt).
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The upper cap is centred leftArcR below the washer underside, so its top at 90°
				' touches y1 - tw_bolt.
				Dxf.point.Y = y1 - tw_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 47
				Dxf.endAngle = 133
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				' The middle cap is centred midArcR below the washer underside with the same
				' 68°–112° span as the nut's middle cap.
				Dxf.point.Y = y1 - tw_bolt - midArcR
				Dxf.startAngle = 68
				Dxf.endAngle = 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - rightArcR
				Dxf.startAngle = 47
				Dxf.endAngle = 133
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred leftArcR (or midArcR) above the head bottom and shifted
				' by 180, so they touch y1 - tw_bolt - th_bolt.
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				Dxf.startAngle = 180 + 47
				Dxf.endAngle = 180 + 133
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - th_bolt + midArcR
				Dxf.startAngle = 180 + 68
				Dxf.endAngle = 180 + 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				Dxf.startAngle = 180 + 47
				Dxf.endAngle = 180 + 133
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				' The flat face lies on the bottom of the head, the side away from the washer,
				' just as the nut's flat face lies on its top.
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / Sqrt(3)
				' This uses the same Cos(θ/2) term as the nut side with the signs flipped. The
				' edge line runs from the lower cap end, leftArcR·(1 - Cos(θ/2)) above the head
				' bottom y1 - tw_bolt - th_bolt, up to the upper cap end the same distance below
				' y1 - tw_bolt. θ = 86 again matches 133 - 47 of this size's caps.
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
			' The M16 head uses the same cap angles and θ = 86 as M12; only the radii differ.
			Case "M16"
				leftArcR = 5.1
				midArcR = 18.3
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 47
				Dxf.endAngle = 133
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - midArcR
				Dxf.startAngle = 68
				Dxf.endAngle = 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - rightArcR
				Dxf.startAngle = 47
				Dxf.endAngle = 133
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				Dxf.startAngle = 180 + 47
				Dxf.endAngle = 180 + 133
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - th_bolt + midArcR
				Dxf.startAngle = 180 + 68
				Dxf.endAngle = 180 + 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				Dxf.startAngle = 180 + 47
				Dxf.endAngle = 180 + 133
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(Dxf)
			' For the M20 head, the outer caps are 48°–132°, so the edge lines use θ = 84.
			Case "M20"
				leftArcR = 6.4
				midArcR = 23.2
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 48
				Dxf.endAngle = 132
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - midArcR
				Dxf.startAngle = 68
				Dxf.endAngle = 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - rightArcR
				Dxf.startAngle = 48
				Dxf.endAngle = 132
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				Dxf.startAngle = 180 + 48
				Dxf.endAngle = 180 + 132
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - th_bolt + midArcR
				Dxf.startAngle = 180 + 68
				Dxf.endAngle = 180 + 112
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				Dxf.startAngle = 180 + 48
				Dxf.endAngle = 180 + 132
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 84 = 132 - 48, as on the nut side.
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(Dxf)
			' For the M22 head, the caps are 52°–128° (θ = 76) and the middle cap is 70°–110°.
			Case "M22"
				leftArcR = 8.8
				midArcR = 32.2
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 52
				Dxf.endAngle = 128
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - midArcR
				Dxf.startAngle = 70
				Dxf.endAngle = 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - rightArcR
				Dxf.startAngle = 52
				Dxf.endAngle = 128
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				Dxf.startAngle = 180 + 52
				Dxf.endAngle = 180 + 128
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - th_bolt + midArcR
				Dxf.startAngle = 180 + 70
				Dxf.endAngle = 180 + 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				Dxf.startAngle = 180 + 52
				Dxf.endAngle = 180 + 128
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 76 = 128 - 52.
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(Dxf)
			' For the M24 head, the caps are 50°–130° (θ = 80) and the middle cap is 70°–110°.
			Case "M24"
				leftArcR = 8.8
				midArcR = 32.1
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 50
				Dxf.endAngle = 130
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - midArcR
				Dxf.startAngle = 70
				Dxf.endAngle = 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - rightArcR
				Dxf.startAngle = 50
				Dxf.endAngle = 130
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				Dxf.startAngle = 180 + 50
				Dxf.endAngle = 180 + 130
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - th_bolt + midArcR
				Dxf.startAngle = 180 + 70
				Dxf.endAngle = 180 + 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				Dxf.startAngle = 180 + 50
				Dxf.endAngle = 180 + 130
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 80 = 130 - 50.
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
			' For the M27 head, the caps are 51°–129° (θ = 78) and the middle cap is 70°–110°.
			Case "M27"
				leftArcR = 10
				midArcR = 36.6
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 51
				Dxf.endAngle = 129
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - midArcR
				Dxf.startAngle = 70
				Dxf.endAngle = 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - rightArcR
				Dxf.startAngle = 51
				Dxf.endAngle = 129
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				Dxf.startAngle = 180 + 51
				Dxf.endAngle = 180 + 129
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - th_bolt + midArcR
				Dxf.startAngle = 180 + 70
				Dxf.endAngle = 180 + 110
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				Dxf.startAngle = 180 + 51
				Dxf.endAngle = 180 + 129
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 78 = 129 - 51.
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(Dxf)
			' For the M30 head, the caps are 50°–130° (θ = 80) and the middle cap is 71°–109°.
			Case "M30"
				leftArcR = 10.8
				midArcR = 45.7
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 50
				Dxf.endAngle = 130
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - midArcR
				Dxf.startAngle = 71
				Dxf.endAngle = 109
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - rightArcR
				Dxf.startAngle = 50
				Dxf.endAngle = 130
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				Dxf.startAngle = 180 + 50
				Dxf.endAngle = 180 + 130
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - th_bolt + midArcR
				Dxf.startAngle = 180 + 71
				Dxf.endAngle = 180 + 109
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				Dxf.startAngle = 180 + 50
				Dxf.endAngle = 180 + 130
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 80 = 130 - 50.
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(Dxf)
			' For the M36 head, the caps are 55°–125° (θ = 70) and the middle cap is 72°–108°.
			Case "M36"
				leftArcR = 14.2
				midArcR = 52.9
				rightArcR = leftArcR
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - leftArcR
				Dxf.radius = leftArcR
				Dxf.startAngle = 55
				Dxf.endAngle = 125
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - midArcR
				Dxf.startAngle = 72
				Dxf.endAngle = 108
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - rightArcR
				Dxf.startAngle = 55
				Dxf.endAngle = 125
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				Dxf.startAngle = 180 + 55
				Dxf.endAngle = 180 + 125
				Dxf.radius = leftArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1
				Dxf.point.Y = y1 - tw_bolt - th_bolt + midArcR
				Dxf.startAngle = 180 + 72
				Dxf.endAngle = 180 + 108
				Dxf.radius = midArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				Dxf.startAngle = 180 + 55
				Dxf.endAngle = 180 + 125
				Dxf.radius = rightArcR
				vDXF.AddArc(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(Dxf)

				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 70 = 125 - 55.
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				Dxf.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(Dxf)
				Dxf.Clear()
				Dxf.color = 1
				Dxf.point.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				Dxf.point1.X = x1 + dn_bolt / Sqrt(3)
				Dxf.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(Dxf)
		End Select

		' These are the shank outline lines at x ± d_bolt/2, from y to y1. Both ends use x, not
		' x1, so the head drawn at x1 lines up with the shank only when x1 = x. These two lines
		' and both washers are drawn for every Type, including one that matches no Case.
		Dxf.Clear()
		Dxf.color = 1
		Dxf.point.X = x - d_bolt / 2
		Dxf.point.Y = y
		Dxf.point1.X = x - d_bolt / 2
		Dxf.point1.Y = y1
		vDXF.AddLine(Dxf)

		' This is the right shank line, at the same X on both ends as the left one, so the shank
		' is drawn straight and vertical whatever x1 is.
		Dxf.Clear()
		Dxf.color = 1
		Dxf.point.X = x + d_bolt / 2
		Dxf.point.Y = y
		Dxf.point1.X = x + d_bolt / 2
		Dxf.point1.Y = y1
		vDXF.AddLine(Dxf)
	End Sub
#End Region
End Class
