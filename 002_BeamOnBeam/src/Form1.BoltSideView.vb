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
		' lRise–helixY5 hold the thread-end table; they are filled and read only inside the first Select.
		Dim lRise, lDx1, lDy1, lDx2, lDy2, lRise2, lDx3, lDy3, lDx4, lDy4, lRise4, lDx5 As Double
		' lDy5 and lDy6 close the left chain, and rRise through rDy3 open the right chain in the
		' same step order: rise, diagonal in, diagonal out, rise. Each Case assigns every one of
		' these before the first AddLine that reads it. Their zero start values therefore never
		' reach the drawing for a matched Type.
		Dim lDy5, lDx6, lDy6, a16, rRise, rDx1, rDy1, rDx2, rDy2, rRise2, rDx3, rDy3 As Double
		' rDx4 through rDy6 finish the right chain. hatchX, hatchLen and hatchDrop size the short
		' wedge near the bolt end. crestDx2 and crestDy2 are the run and drop of the pair of
		' slanted lines that leave the upper vertical step on the left edge.
		Dim rDx4, rDy4, rRise4, rDx5, rDy5, rDx6, rDy6, hatchX, hatchLen, hatchDrop, crestDx2, crestDy2 As Double
		' crestDrop2 finishes that upper pair, and crestDx1, crestDy1 and crestDrop1 size the
		' lower pair. rootDx1 and rootDx2 place the two lines cut off at the nut top, and helixDx
		' with helixY1 to helixY5 place the five short stubs on the right. All are absolute
		' lengths in drawing units.
		Dim crestDrop2, crestDx1, crestDy1, crestDrop1, rootDx1, rootDx2, helixDx, helixY1, helixY2, helixY3, helixY4, helixY5 As Double
		' One DXFData is refilled for every entity. Each block runs Clear, sets the colour, sets
		' the points and angles, and then passes the object to vDXF, so the values are read at the
		' moment of each Add call.
		Dim shape As New DXF.DXFData
		shape.Clear()
		shape.color = 1
		' The nut-side washer has corners (x - dw_bolt/2, y + tw_bolt) and (x + dw_bolt/2, y). It
		' stands on y, and every nut and thread coordinate below starts from its top, y + tw_bolt.
		shape.point.X = x - dw_bolt / 2
		' This first corner is the washer top. With dw_bolt = 24 and tw_bolt = 3, the rectangle
		' runs from x - 12 to x + 12 and from y up to y + 3, and every nut-side Y below is counted
		' from that y + 3.
		shape.point.Y = y + tw_bolt
		shape.point1.X = x + dw_bolt / 2
		shape.point1.Y = y
		' The nut hexagon below is placed from y + tw_bolt, not from this rectangle. A change to
		' the washer height therefore has to go through tw_bolt for the nut to follow it.
		vDXF.AddRectangle(shape)
		' Type selects the per-size radii, cap angles and thread table. There is no Case Else: an
		' unmatched Type draws no nut and no thread, and the head Select below then draws no head
		' either, leaving just the two washers and the shank.
		Select Case Connection.Data.Bolts.Type
			' This Case adds six arcs and thirty-nine lines: three upper and three lower caps, the
			' flat top, four vertical edge lines, and thirty-four lines for the thread end. The
			' later Cases keep the same order of entities and change only the numbers they use.
			Case "M12"
				' Fixed cap radii for this size: leftArcR for the two outer hexagon faces and
				' midArcR for the middle face. They do not scale with dn_bolt, so the caps meet the
				' edge lines only for the nut width these values were set for.
				leftArcR = 3.8
				' Only the two middle caps read midArcR. The four outer caps read leftArcR or
				' rightArcR, and all four edge lines, the right pair included, take their end
				' heights from leftArcR alone.
				midArcR = 13.8
				' rightArcR is always set equal to leftArcR, so the right outer face is the exact
				' mirror of the left. Changing only one of them makes the nut drawing lopsided.
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The outer-face cap is centred at dn_bolt/(2·√3) + dn_bolt/(4·√3) =
				' 3·dn_bolt/(4·√3) ≈ 0.433·dn_bolt, midway between the inner and outer edge lines.
				' Its two ends land on those lines only when leftArcR·Sin(θ/2) equals the half face
				' width dn_bolt/(4·√3). For example, 3.8·sin 43° ≈ 2.59, which holds for dn_bolt ≈
				' 18: the centre is at 7.79 and the ends are at 5.20 and 10.39. Any radius or
				' angle change for a size needs the same check.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The centre sits one radius under the nut top. With tw_bolt = 3 and tn_bolt = 10
				' that is y + 13 - 3.8 = y + 9.2, and the arc's 90° point comes back up to y + 13.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR
				shape.radius = leftArcR
				' Arc angles are in degrees, counter-clockwise from the +X axis as in DXF arcs. 47
				' to 133 is therefore the upper cap of the circle, symmetric about 90°, and its
				' highest point lies exactly on the nut top y + tw_bolt + tn_bolt.
				shape.startAngle = 47
				shape.endAngle = 133
				' This is the first of the six nut arcs. The order upper-left, upper-middle,
				' upper-right, lower-left, lower-middle, lower-right is kept in every Case of this
				' Select, so sizes can be compared block by block.
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The middle face gets one flatter cap of radius midArcR, centred on x, spanning
				' 68°–112° (44°). For M12 its ends lie ±13.8·sin 22° ≈ ±5.17 from x and 13.8·(1 -
				' cos 22°) ≈ 1.00 below the top. That is close to the inner edge lines (±5.20 for
				' dn_bolt 18) and to the 1.02 drop of the outer caps, so all three caps end at
				' about the same height. midArcR and these two angles must change together.
				shape.point.X = x
				' The middle cap's centre lies 13.8 under the nut top, which is below the washer
				' whenever tw_bolt + tn_bolt is under 13.8. Only the short 44° arc near the top is
				' emitted, so the low centre does not show.
				shape.point.Y = y + tw_bolt + tn_bolt - midArcR
				shape.startAngle = 68
				shape.endAngle = 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The right outer cap mirrors the left one about x. Its centre is at x +
				' 3·dn_bolt/(4·√3), x + 7.79 for dn_bolt = 18, so its two ends land on x + 5.20
				' and x + 10.39.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				' rightArcR holds the same 3.8 as leftArcR here, so this centre is at the same
				' height as the left one and both caps peak on the same top line.
				shape.point.Y = y + tw_bolt + tn_bolt - rightArcR
				shape.startAngle = 47
				shape.endAngle = 133
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' With tw_bolt = 3 the centre is at y + 6.8. The lowest point of the 227°–313°
				' arc, at 270°, lands on y + 3, the washer top.
				shape.point.Y = y + tw_bolt + leftArcR
				' The lower outer cap is the same circle mirrored to the nut bottom. Its centre is
				' leftArcR above y + tw_bolt and its angles are shifted by 180, so the cap hangs
				' down and its lowest point touches the washer top.
				shape.startAngle = 180 + 47
				shape.endAngle = 180 + 133
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The lower middle cap is the mirror of the upper one; it touches y + tw_bolt at
				' x.
				shape.point.X = x
				' The lower middle cap is the upper one turned over. Its ends lie ±5.17 from x and
				' about 1.00 above y + tw_bolt, close to where the inner edge lines stop.
				shape.point.Y = y + tw_bolt + midArcR
				shape.startAngle = 180 + 68
				shape.endAngle = 180 + 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The lower right cap mirrors the lower left about x and uses rightArcR for both
				' its centre height and its radius.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + rightArcR
				shape.startAngle = 180 + 47
				shape.endAngle = 180 + 133
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The flat top face runs between the two outer cap centres at ±3·dn_bolt/(4·√3).
				' Those are the points where the outer caps reach the nut top, and the middle cap
				' touches this line at x.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The line stops at the two outer cap centres, not at the silhouette. For dn_bolt
				' = 18 it runs from x - 7.79 to x + 7.79, 15.59 long, and the outer caps carry the
				' outline on out to ±10.39.
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				' The four vertical edge lines sit at ±dn_bolt/√3 and ±dn_bolt/(2·√3) from x.
				' These are the corner positions of a regular hexagon with width across flats
				' dn_bolt, seen across its corners. The outer pair is the silhouette and the inner
				' pair bounds the middle face. For dn_bolt = 18 they fall at ±10.39 and ±5.20.
				shape.point.X = x - dn_bolt / Sqrt(3)
				' The fraction Sin(θ) / (Sqrt(2) * Sqrt(1 - Cos(θ))) reduces to Cos(θ/2), because
				' 1 - Cos θ = 2·Sin²(θ/2) and Sin θ = 2·Sin(θ/2)·Cos(θ/2). This Y is therefore the
				' nut top minus leftArcR plus leftArcR·Cos(θ/2), which is exactly the height where
				' the 47°–133° outer cap ends. θ must equal endAngle - startAngle of those caps
				' (133 - 47 = 86). With leftArcR = 3.8 the cap end, and so the top of this edge
				' line, sits 3.8·(1 - cos 43°) ≈ 1.02 below the nut top.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				' Both ends share one X, so the edge line is vertical and its length depends only
				' on the two Y expressions.
				shape.point1.X = x - dn_bolt / Sqrt(3)
				' This is the mirror of the upper end. The lower caps are centred leftArcR above
				' the washer top y + tw_bolt and run 227°–313°, so their ends sit leftArcR·(1 -
				' Cos(θ/2)) above it and the edge line stops there. For M12 that is about 1.02
				' above y + tw_bolt, so each edge line spans the nut height minus about 2.04.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left edge sits at x - dn_bolt/(2·√3), x - 5.20 for dn_bolt = 18. The
				' left outer cap's inner end lands here, and the middle cap's left end at x - 5.17
				' comes within about 0.03 of it.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3))
				' The Y values repeat the outer line's exactly, so all four edge lines start and
				' stop at the same heights, even though the middle cap ends slightly higher, about
				' 1.00 rather than 1.02 below the top.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x - dn_bolt / (2 * Sqrt(3))
				' tn_bolt must be larger than twice the cap drop, about 2.04 for M12. With a
				' thinner nut this lower end lies above the upper end, and the line reaches past
				' the caps instead of joining them.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right edge at x + 5.20 for dn_bolt = 18 bounds the middle face on the
				' right, mirroring the inner left edge.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right silhouette is at x + dn_bolt/√3, x + 10.39 for dn_bolt = 18,
				' where the right caps' outer ends land.
				shape.point.X = x + dn_bolt / Sqrt(3)
				' Like the other three edge lines, this one reads leftArcR, not rightArcR. Because
				' the Case sets rightArcR equal to leftArcR, the right caps still end exactly at
				' this height.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x + dn_bolt / Sqrt(3)
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)

				' This is the per-size table for the thread end above the nut. lRise–lDy6 are the
				' steps of the left outline and rRise–rDy6 the steps of the right outline; each is
				' added to the previous point, starting at the nut top y + tw_bolt + tn_bolt.
				' hatchX–helixY5 size the slanted thread lines and the right-side stubs. The values are
				' absolute drawing lengths, so they do not scale with d_bolt or dn_bolt.
				lRise = 0.4
				' lDx1 = lDx2 and lDx3 = lDx4 (0.9 here), so each left notch steps in and comes straight
				' back to x - d_bolt/2. The right side keeps rDx1 = rDx2 and rDx3 = rDx4 for the same
				' reason. If one of these pairs differs, the outline drifts off the shank edge and
				' the shank lines drawn last no longer meet it.
				lDx1 = 0.9
				' lDy1 = 0.7 is the rise of each inward diagonal and lDy2 = 1.1 the rise of each
				' outward one. One left notch therefore climbs 1.8 in total, and a notch plus its
				' vertical step climbs 2.3.
				lDy1 = 0.7
				lDx2 = 0.9
				lDy2 = 1.1
				' lRise2 is the straight piece of shank edge between the first and second left
				' notches. lRise4 plays the same part between the second notch and the final
				' inward steps.
				lRise2 = 0.5
				lDx3 = 0.9
				lDy3 = 0.7
				lDx4 = 0.9
				lDy4 = 1.1
				lRise4 = 0.5
				lDx5 = 0.9
				lDy5 = 0.7
				' lDx6 and lDy6 give the left chamfer a slope of 1.2 over 0.7. That is steeper
				' than the notch diagonals' 0.7 over 0.9, so the end of the bolt narrows faster
				' than the thread.
				lDx6 = 0.7
				lDy6 = 1.2
				a16 = 8.7
				' rRise = 0.2 is half of lRise, so the right chain starts lower than the left and
				' its notches sit at different heights. The two crest lines that cross the shank
				' rely on that offset to fall from left to right.
				rRise = 0.2
				rDx1 = 0.9
				' rDy1 = 1.1 and rDy2 = 0.7 are lDy2 and lDy1 in reverse order. On the right the
				' inward diagonal is the steep one and the outward diagonal the gentle one.
				rDy1 = 1.1
				rDx2 = 0.9
				rDy2 = 0.7
				rRise2 = 0.5
				rDx3 = 0.9
				rDy3 = 1.1
				rDx4 = 0.9
				rDy4 = 0.7
				rRise4 = 0.5
				rDx5 = 1
				rDy5 = 1.1
				rDx6 = 0.6
				rDy6 = 1
				hatchX = 4.2
				hatchLen = 2.6
				hatchDrop = 0.5
				crestDx2 = 7.7
				crestDy2 = 1.6
				crestDrop2 = 0.5
				crestDx1 = 7.7
				crestDy1 = 1.6
				crestDrop1 = 0.5
				' rootDx1 = 1.9 sets where the lowest clipped thread line meets the nut top, 1.9
				' right of the shank edge. rootDx2 is added on top of rootDx1, not to the shank
				' edge alone, for the second clipped line.
				rootDx1 = 1.9
				rootDx2 = 4.2
				' helixDx = 1.8 is twice rDx1, so the inner stub ends lie 0.9 further inside the
				' shank than the deepest right notch vertex.
				helixDx = 1.8
				helixY1 = 0.5
				helixY2 = 2.3
				helixY3 = 2.8
				helixY4 = 4.5
				helixY5 = 5

				' The left outline starts on the shank edge at the nut top and climbs as a chain:
				' each segment starts where the previous one ended, written out as a running sum.
				' For M12 the vertices lie 0.4, 1.1, 2.2, 2.7, 3.4, 4.5, 5.0, 5.7 and 6.9 above
				' the nut top.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x - d_bolt / 2
				' For M12 this first vertical is 0.4 long, and the lowest clipped thread line
				' below starts from its top end.
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise
				vDXF.AddLine(shape)

				' This is the inward diagonal of the first notch, lDx1 in and lDy1 up. The next
				' segment (lDx2 back, lDy2 up) returns to the shank edge, and then a vertical of lRise2
				' follows.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + lDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				vDXF.AddLine(shape)

				shape.Clear()
				' The outward diagonal of the first notch goes back lDx2 to x - d_bolt/2 and up
				' lDy2, reaching 2.2 above the nut top for M12.
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				vDXF.AddLine(shape)

				shape.Clear()
				' The lRise2 vertical step on the shank edge runs from 2.2 to 2.7 for M12. Its
				' bottom and top are the start points of the first crest pair.
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				vDXF.AddLine(shape)

				shape.Clear()
				' The second notch repeats the first with lDx3 and lDy3: it goes 0.9 in and climbs
				' from 2.7 to 3.4 for M12. Its inner vertex starts the first line that crosses the
				' shank.
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				vDXF.AddLine(shape)

				shape.Clear()
				' This goes back out by lDx4 to the shank edge, reaching 4.5 for M12. That vertex
				' is the bottom of the lRise4 step.
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				vDXF.AddLine(shape)

				shape.Clear()
				' The lRise4 step runs from 4.5 to 5.0 for M12, and its two ends start the second
				' crest pair.
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				vDXF.AddLine(shape)

				shape.Clear()
				' lDx5 and lDy5 take the chain 0.9 in and from 5.0 to 5.7 for M12. The chain does
				' not return to the edge after this; the chamfer continues inward. This vertex
				' also starts the second crossing line and the wedge.
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				' The last left segment leans inward by lDx6 while rising lDy6, forming the left
				' chamfer of the bolt end. For M12 it ends 1.6 inside x - d_bolt/2, 6.9 above the
				' nut top.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				vDXF.AddLine(shape)

				' The right outline is built the same way from x + d_bolt/2 with rRise–rDy6, with the
				' X steps mirrored. For M12 its vertices lie 0.2, 1.3, 2.0, 2.5, 3.6, 4.3, 4.8,
				' 5.9 and 6.9 above the nut top.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise
				vDXF.AddLine(shape)

				shape.Clear()
				' The first right notch goes in rDx1 and up rDy1, to 1.3 above the nut top for
				' M12. The first crossing line ends at this inner vertex.
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				' This goes out by rDx2 back to x + d_bolt/2 at 2.0 for M12. The second right stub
				' starts here.
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				vDXF.AddLine(shape)

				shape.Clear()
				' The rRise2 step on the right edge runs from 2.0 to 2.5 for M12, and its top
				' starts the third stub.
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				vDXF.AddLine(shape)

				shape.Clear()
				' The second right notch goes in rDx3 and reaches 3.6 for M12. The second crossing
				' line ends at this vertex.
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				' This goes out by rDx4 to the shank edge at 4.3 for M12, where the fourth stub
				' starts.
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				vDXF.AddLine(shape)

				shape.Clear()
				' The rRise4 step runs from 4.3 to 4.8 for M12, and its top starts the fifth stub.
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				vDXF.AddLine(shape)

				shape.Clear()
				' This goes in by rDx5 = 1.0 and up rDy5 to 5.9 for M12. Like lDx5 on the left,
				' the step is not undone, and the chamfer follows from this vertex.
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				vDXF.AddLine(shape)

				' The last right segment goes rDx6 in and rDy6 up, forming the right chamfer. For
				' M12 it ends 1.6 inside x + d_bolt/2, 6.9 above the nut top.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' This is the bolt end face, joining the last left vertex to the last right
				' vertex. It is level only when lRise+lDy1+lDy2+lRise2+lDy3+lDy4+lRise4+lDy5+lDy6 equals
				' rRise+rDy1+rDy2+rRise2+rDy3+rDy4+rRise4+rDy5+rDy6; for M12 both give 6.9 above the nut top. It
				' is centred only when lDx5+lDx6 equals rDx5+rDx6, both 1.6 for M12. Otherwise the
				' face tilts or shifts by the difference.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' A thread line that would start below the nut top is drawn only from the left
				' edge, lRise above the nut top, down to the nut top rootDx1 further right. For M12 its
				' rise over run is 0.4/1.9 ≈ 0.21, the same as crestDy1/crestDx1 = 1.6/7.7 and crestDy2/crestDx2 =
				' 1.6/7.7, so all clipped and partial thread lines stay parallel. Editing one of
				' these values without the others breaks that.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + rootDx1
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' The line from the first notch point (lDx1 in, lRise + lDy1 up) is clipped at the nut
				' top in the same way. Its end is measured from the shank edge, rootDx1 + rootDx2 = 6.1
				' for M12, which gives a slope of 1.1/5.2 ≈ 0.21 like the others. rootDx2 equals hatchX
				' in every table.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + rootDx1 + rootDx2
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' This is the first of two parallel lines leaving the ends of the lRise2 vertical step
				' on the left edge. Each runs crestDx1 to the right and drops crestDy1; for M12 this one
				' goes from 2.7 to 1.1 above the nut top, ending 7.7 right of the shank edge. crestDx1
				' equals crestDx2 and crestDy1 equals crestDy2 in every table, so this pair matches the pair
				' drawn from the lRise4 step.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1
				vDXF.AddLine(shape)

				' The second line starts lRise2 lower, at the bottom of the step, and also subtracts
				' crestDrop1, so its end stays lRise2 below the first line's end. The two stay parallel only
				' because crestDrop1 equals lRise2 in every table (0.5 for M12).
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1
				vDXF.AddLine(shape)

				' This crest line crosses the shank from the left vertex 3.4 above the nut top to
				' the right vertex 1.3 above it (M12), so it falls 2.1 from left to right. Both
				' ends are running sums of the chain steps, so changing any earlier step moves
				' this line.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				' This is the first line of the pair from the lRise4 step, running crestDx2 right and
				' dropping crestDy2. For M12 it goes from 5.0 to 3.4 above the nut top.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2
				vDXF.AddLine(shape)

				' The second line of the lRise4 pair starts lRise4 lower and subtracts crestDrop2. It stays
				' parallel to the first because crestDrop2 equals lRise4 in every table (0.5 for M12, giving
				' ends at 3.4 and 2.9 above the nut top).
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2
				vDXF.AddLine(shape)

				' This second crest line runs from the left vertex 5.7 to the right vertex 3.6
				' (M12). It is again 2.1 lower on the right, so it stays parallel to the first one
				' as long as the two chains advance by the same amounts between them.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				' This is the upper edge of a short wedge near the end. Both lines start hatchX to
				' the right of the left notch point at the lDy5 level: this one stays level for
				' hatchLen, and the next one drops hatchDrop over the same run. For M12 both start 5.1 right
				' of the shank edge, 5.7 above the nut top, and end at 7.7.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				' The lower edge of the wedge starts at the same point as the level line and drops
				' hatchDrop over the run hatchLen; for M12 that is 0.5 over 2.6.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop
				vDXF.AddLine(shape)

				' Each right-side stub starts at a right-outline point on the shank edge and ends
				' helixDx inwards. Unlike lRise–rDy6, the end heights helixY1–helixY5 are measured straight from
				' the nut top, not chained. For M12 the stubs start at 0.2, 2.0, 2.5, 4.3 and 4.8
				' and end at 0.5, 2.3, 2.8, 4.5 and 5.0, all on x + d_bolt/2 - 1.8. Changing a
				' chain step moves a stub's start but not its end.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY1
				vDXF.AddLine(shape)

				' The start X, x + d_bolt/2 - rDx1 + rDx2, lies on the shank edge only because rDx1
				' equals rDx2 in every table. The start height 2.0 (M12) is the right-outline
				' vertex after rDy2.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY2
				vDXF.AddLine(shape)

				shape.Clear()
				' The third stub starts at the top of the rRise2 step, 2.5 above the nut top for
				' M12, and ends at helixY3 = 2.8.
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY3
				vDXF.AddLine(shape)

				shape.Clear()
				' The fourth stub starts at the right-edge vertex after rDy4, 4.3 for M12, and
				' ends at helixY4 = 4.5.
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY4
				vDXF.AddLine(shape)

				' The last stub starts at the right vertex after rRise4 and ends at height helixY5; for
				' M12 that is from 4.8 to 5.0.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY5
				vDXF.AddLine(shape)

			' M16 uses the same drawing as M12. Only leftArcR, midArcR and the table change; the cap
			' angles stay 47°–133° and 68°–112°, so θ below stays 86.
			Case "M16"
				' With the same 86° span as M12, the outer cap ends lie 5.1·sin 43° ≈ 3.48 either
				' side of the centre. That equals the half face width dn_bolt/(4·√3) when dn_bolt
				' ≈ 24.1.
				leftArcR = 5.1
				' midArcR = 18.3 over 68°–112° puts the middle cap's ends ±6.86 from x and about
				' 1.33 below the top, close to the 1.37 drop of the M16 outer caps.
				midArcR = 18.3
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The outer cap centre is at x - 0.433·dn_bolt, about x - 10.39 for dn_bolt = 24.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The centre is 5.1 under the nut top, so the cap's peak touches y + tw_bolt +
				' tn_bolt.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR
				shape.radius = leftArcR
				shape.startAngle = 47
				shape.endAngle = 133
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The middle cap centre is 18.3 under the nut top; only its flat 44° arc near the
				' top is drawn.
				shape.point.Y = y + tw_bolt + tn_bolt - midArcR
				shape.startAngle = 68
				shape.endAngle = 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The right outer cap mirrors the left one at about x + 10.39 for dn_bolt = 24.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - rightArcR
				shape.startAngle = 47
				shape.endAngle = 133
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower left cap centre is 5.1 above the washer top, so its lowest point rests
				' on y + tw_bolt.
				shape.point.Y = y + tw_bolt + leftArcR
				shape.startAngle = 180 + 47
				shape.endAngle = 180 + 133
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The lower middle cap centre is 18.3 above the washer top, and its ends lie about
				' 1.33 above that top.
				shape.point.Y = y + tw_bolt + midArcR
				shape.startAngle = 180 + 68
				shape.endAngle = 180 + 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + rightArcR
				shape.startAngle = 180 + 47
				shape.endAngle = 180 + 133
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' For dn_bolt = 24 the flat top spans about x - 10.39 to x + 10.39.
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				' θ = 86 matches the 47°–133° outer caps of this size.
				shape.point.X = x - dn_bolt / Sqrt(3)
				' The upper end lies 5.1·(1 - cos 43°) ≈ 1.37 under the nut top, at the ends of
				' the M16 outer caps.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x - dn_bolt / Sqrt(3)
				' The lower end lies 1.37 above y + tw_bolt. Each M16 edge line is therefore
				' tn_bolt - 2.74 long, and tn_bolt must exceed 2.74.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left edge is at x - dn_bolt/(2·√3), x - 6.93 for dn_bolt = 24, within
				' about 0.07 of the middle cap's end at x - 6.86.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right edge is at x + 6.93 for dn_bolt = 24.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right silhouette is at x + dn_bolt/√3, x + 13.86 for dn_bolt = 24.
				shape.point.X = x + dn_bolt / Sqrt(3)
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x + dn_bolt / Sqrt(3)
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)

				' The M16 table has the same layout. lDx1 = lDx2, lDx3 = lDx4, rDx1 = rDx2 and rDx3 = rDx4 are
				' all 1.3; crestDrop1 = lRise2 and crestDrop2 = lRise4 are 0.6; and the thread-line slope crestDy1/crestDx1 =
				' 2.1/10.3 ≈ 0.20.
				lRise = 0.5
				' lDx1 = 1.3, against 0.9 for M12, makes each M16 notch reach 1.3 inside the shank
				' edge.
				lDx1 = 1.3
				lDy1 = 1
				lDx2 = 1.3
				lDy2 = 1.4
				lRise2 = 0.6
				lDx3 = 1.3
				lDy3 = 1
				lDx4 = 1.3
				lDy4 = 1.4
				lRise4 = 0.6
				lDx5 = 1.3
				lDy5 = 1
				lDx6 = 0.9
				lDy6 = 1.6
				a16 = 11.7
				' rRise stays at 0.2 as for M12 while lRise grows to 0.5, so here the right chain
				' starts 0.3 lower than the left one.
				rRise = 0.2
				rDx1 = 1.3
				rDy1 = 1.4
				rDx2 = 1.3
				rDy2 = 1
				rRise2 = 0.6
				rDx3 = 1.3
				rDy3 = 1.4
				rDx4 = 1.3
				rDy4 = 1
				rRise4 = 0.6
				rDx5 = 1.3
				rDy5 = 1.5
				rDx6 = 0.8
				rDy6 = 1.3
				hatchX = 5.6
				hatchLen = 3.4
				hatchDrop = 0.6
				crestDx2 = 10.3
				crestDy2 = 2.1
				crestDrop2 = 0.6
				crestDx1 = 10.3
				crestDy1 = 2.1
				crestDrop1 = 0.6
				' rootDx1 = 2.6 gives the lowest clipped thread line a fall of 0.5 over 2.6, a
				' slope of about 0.19.
				rootDx1 = 2.6
				rootDx2 = 5.6
				' helixDx = 2.3 places the inner stub ends at x + d_bolt/2 - 2.3, 1.0 inside the
				' deepest right notch vertex at rDx1 = 1.3.
				helixDx = 2.3
				helixY1 = 0.6
				helixY2 = 3
				helixY3 = 3.7
				helixY4 = 6.1
				helixY5 = 6.7

				' For M16 the left chain vertices lie 0.5, 1.5, 2.9, 3.5, 4.5, 5.9 and 6.5 above
				' the nut top, before the lDx5 step to 7.5 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x - d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + lDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				vDXF.AddLine(shape)

				' For M16 the right chain vertices lie 0.2, 1.6, 2.6, 3.2, 4.6, 5.6 and 6.2 above
				' the nut top, before the rDx5 step to 7.7 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' For M16 this clipped line falls 0.5 over 2.6, from the top of the first left
				' vertical to the nut top.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + rootDx1
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' It starts at the first notch vertex, 1.3 right of the shank edge and 1.5 up, and
				' ends on the nut top 8.2 right of the edge, a slope of about 0.22.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + rootDx1 + rootDx2
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' The first crest line runs from 3.5 down to 1.4 above the nut top, over a run of
				' 10.3 from the shank edge.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1
				vDXF.AddLine(shape)

				' The second line of that pair runs from 2.9 down to 0.8, staying 0.6 below the
				' first.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1
				vDXF.AddLine(shape)

				' This crossing line falls from the left vertex at 4.5 to the right vertex at 1.6
				' above the nut top, 2.9 in all.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				' The upper crest pair starts at the top of the lRise4 step, 6.5 above the nut
				' top, and ends at 4.4.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2
				vDXF.AddLine(shape)

				' Its partner starts at 5.9 and ends at 3.8.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2
				vDXF.AddLine(shape)

				' The second crossing line runs from 7.5 on the left to 4.6 on the right, again
				' falling 2.9, so it stays parallel to the first.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				' The wedge's level edge is 7.5 above the nut top and runs from 6.9 to 10.3 right
				' of the shank edge.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				' Its lower edge ends 0.6 below the level one, at 6.9 above the nut top.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop
				vDXF.AddLine(shape)

				' For M16 the stubs start at 0.2, 2.6, 3.2, 5.6 and 6.2 and end at 0.6, 3.0, 3.7,
				' 6.1 and 6.7 above the nut top.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY5
				vDXF.AddLine(shape)

			' For M20 the outer caps widen to 48°–132°, so the edge-line term below uses θ = 84.
			' The middle cap keeps 68°–112°, now with radius 23.2.
			Case "M20"
				' With 48°–132°, the outer cap ends lie 6.4·sin 42° ≈ 4.28 from the centre. That
				' matches dn_bolt/(4·√3) when dn_bolt ≈ 29.7.
				leftArcR = 6.4
				' midArcR = 23.2 keeps the 68°–112° span of the two smaller sizes. Its ends lie
				' ±8.69 from x and about 1.69 below the top, near the 1.64 drop of the outer caps.
				midArcR = 23.2
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The outer cap centre is at x - 0.433·dn_bolt, about x - 12.99 for dn_bolt = 30.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR
				shape.radius = leftArcR
				' The angles here must stay in step with the 84 used in the edge-line Y values of
				' this size.
				shape.startAngle = 48
				shape.endAngle = 132
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The middle cap centre is 23.2 under the nut top.
				shape.point.Y = y + tw_bolt + tn_bolt - midArcR
				shape.startAngle = 68
				shape.endAngle = 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The right outer cap mirrors the left one at about x + 12.99 for dn_bolt = 30.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - rightArcR
				shape.startAngle = 48
				shape.endAngle = 132
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower left cap centre is 6.4 above the washer top, and its 228°–312° arc
				' bottoms out on y + tw_bolt.
				shape.point.Y = y + tw_bolt + leftArcR
				shape.startAngle = 180 + 48
				shape.endAngle = 180 + 132
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The lower middle cap centre is 23.2 above the washer top, and its ends lie about
				' 1.69 above it.
				shape.point.Y = y + tw_bolt + midArcR
				shape.startAngle = 180 + 68
				shape.endAngle = 180 + 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + rightArcR
				shape.startAngle = 180 + 48
				shape.endAngle = 180 + 132
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' For dn_bolt = 30 the flat top spans about x - 12.99 to x + 12.99.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / Sqrt(3)
				' θ = 84 = 132 - 48, the span of this size's outer caps.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				shape.point1.X = x - dn_bolt / Sqrt(3)
				' With θ = 84 the cap drop is 6.4·(1 - cos 42°) ≈ 1.64. Each M20 edge line is
				' therefore tn_bolt - 3.29 long and needs tn_bolt above 3.29.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left edge is at x - 8.66 for dn_bolt = 30, near the middle cap's end
				' at x - 8.69.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				shape.point1.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right edge is at x + 8.66 for dn_bolt = 30.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right silhouette is at x + 17.32 for dn_bolt = 30.
				shape.point.X = x + dn_bolt / Sqrt(3)
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				shape.point1.X = x + dn_bolt / Sqrt(3)
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(shape)

				' The M20 table has the same layout, with the paired steps at 1.6, crestDrop1 = lRise2 and
				' crestDrop2 = lRise4 at 0.8, and slope crestDy1/crestDx1 = 2.6/12.8 ≈ 0.20.
				lRise = 0.6
				' The paired inward steps of 1.6 make each M20 notch reach 1.6 inside the shank
				' edge.
				lDx1 = 1.6
				lDy1 = 1.2
				lDx2 = 1.6
				lDy2 = 1.8
				lRise2 = 0.8
				lDx3 = 1.6
				lDy3 = 1.2
				lDx4 = 1.6
				lDy4 = 1.8
				lRise4 = 0.8
				lDx5 = 1.6
				lDy5 = 1.2
				lDx6 = 1.1
				lDy6 = 2
				a16 = 14.6
				' rRise = 0.3 against lRise = 0.6 starts the right chain 0.3 lower than the left
				' one.
				rRise = 0.3
				rDx1 = 1.6
				rDy1 = 1.8
				rDx2 = 1.6
				rDy2 = 1.2
				rRise2 = 0.8
				rDx3 = 1.6
				rDy3 = 1.8
				rDx4 = 1.6
				rDy4 = 1.2
				rRise4 = 0.8
				rDx5 = 1.7
				rDy5 = 1.9
				rDx6 = 1
				rDy6 = 1.7
				hatchX = 7
				hatchLen = 4.3
				hatchDrop = 0.8
				crestDx2 = 12.8
				crestDy2 = 2.6
				crestDrop2 = 0.8
				crestDx1 = 12.8
				crestDy1 = 2.6
				crestDrop1 = 0.8
				' rootDx1 = 3.2 gives the lowest clipped line a fall of 0.6 over 3.2, a slope of
				' about 0.19.
				rootDx1 = 3.2
				rootDx2 = 7
				' helixDx = 2.9 puts the stub ends 1.3 inside the deepest right notch vertex at
				' rDx1 = 1.6.
				helixDx = 2.9
				helixY1 = 0.8
				helixY2 = 3.8
				helixY3 = 4.6
				helixY4 = 7.6
				helixY5 = 8.4

				' For M20 the left chain vertices lie 0.6, 1.8, 3.6, 4.4, 5.6, 7.4 and 8.2 above
				' the nut top, before the lDx5 step to 9.4 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x - d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + lDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				vDXF.AddLine(shape)

				' For M20 the right chain vertices lie 0.3, 2.1, 3.3, 4.1, 5.9, 7.1 and 7.9 above
				' the nut top, before the rDx5 step to 9.8 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' This clipped line falls 0.6 over 3.2 for M20.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + rootDx1
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' It runs from the first notch vertex, 1.6 in and 1.8 up, to the nut top 10.2
				' right of the shank edge, a slope of about 0.21.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + rootDx1 + rootDx2
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' The lower crest pair starts at 4.4 and ends at 1.8, over a run of 12.8.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1
				vDXF.AddLine(shape)

				' Its partner runs from 3.6 to 1.0.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1
				vDXF.AddLine(shape)

				' This crossing line falls from 5.6 on the left to 2.1 on the right, 3.5 in all.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				' The upper crest pair runs from 8.2 to 5.6.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2
				vDXF.AddLine(shape)

				' Its partner runs from 7.4 to 4.8.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2
				vDXF.AddLine(shape)

				' The second crossing line runs from 9.4 to 5.9, also falling 3.5.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				' The wedge's level edge is 9.4 above the nut top and runs from 8.6 to 12.9 right
				' of the shank edge.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				' Its lower edge ends 0.8 below, at 8.6.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop
				vDXF.AddLine(shape)

				' For M20 the stubs start at 0.3, 3.3, 4.1, 7.1 and 7.9 and end at 0.8, 3.8, 4.6,
				' 7.6 and 8.4 above the nut top, all at x + d_bolt/2 - 2.9.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY5
				vDXF.AddLine(shape)

			' M22 uses outer caps of 52°–128° (θ = 76) and a middle cap of 70°–110° with radius
			' 32.2.
			Case "M22"
				' With 52°–128°, the outer cap ends lie 8.8·sin 38° ≈ 5.42 from the centre. That
				' matches dn_bolt/(4·√3) when dn_bolt ≈ 37.5.
				leftArcR = 8.8
				' midArcR = 32.2 with the narrower 70°–110° span puts the middle cap ends ±11.01
				' from x and about 1.94 below the top, near the 1.87 drop of the outer caps.
				midArcR = 32.2
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The outer cap centre is at x - 0.433·dn_bolt, about x - 16.24 for dn_bolt =
				' 37.5.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR
				' These angles must stay in step with the 76 used in the edge-line Y values of
				' this size.
				shape.startAngle = 52
				shape.endAngle = 128
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The middle cap centre is 32.2 under the nut top.
				shape.point.Y = y + tw_bolt + tn_bolt - midArcR
				shape.startAngle = 70
				shape.endAngle = 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The right outer cap mirrors the left one at about x + 16.24 for dn_bolt = 37.5.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - rightArcR
				shape.startAngle = 52
				shape.endAngle = 128
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower left cap centre is 8.8 above the washer top, and its 232°–308° arc
				' bottoms out on y + tw_bolt.
				shape.point.Y = y + tw_bolt + leftArcR
				shape.startAngle = 180 + 52
				shape.endAngle = 180 + 128
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The lower middle cap spans 250°–290°, which is the 70°–110° span turned over.
				shape.point.Y = y + tw_bolt + midArcR
				shape.startAngle = 180 + 70
				shape.endAngle = 180 + 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + rightArcR
				shape.startAngle = 180 + 52
				shape.endAngle = 180 + 128
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' For dn_bolt = 37.5 the flat top spans about x - 16.24 to x + 16.24.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / Sqrt(3)
				' θ = 76 = 128 - 52.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				shape.point1.X = x - dn_bolt / Sqrt(3)
				' With θ = 76 the cap drop is 8.8·(1 - cos 38°) ≈ 1.87, so each M22 edge line is
				' tn_bolt - 3.73 long.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left edge is at x - 10.83 for dn_bolt = 37.5, near the middle cap's
				' end at x - 11.01.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				shape.point1.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right edge is at x + 10.83 for dn_bolt = 37.5.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right silhouette is at x + 21.65 for dn_bolt = 37.5.
				shape.point.X = x + dn_bolt / Sqrt(3)
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				shape.point1.X = x + dn_bolt / Sqrt(3)
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(shape)

				' The M22 table has the same layout, with the paired steps at 1.7, crestDrop1 = lRise2 and
				' crestDrop2 = lRise4 at 0.9, and slope crestDy1/crestDx1 = 2.8/14.1 ≈ 0.20.
				lRise = 0.7
				' The paired inward steps of 1.7 make each M22 notch reach 1.7 inside the shank
				' edge.
				lDx1 = 1.7
				lDy1 = 1.3
				lDx2 = 1.7
				lDy2 = 2
				lRise2 = 0.9
				lDx3 = 1.7
				lDy3 = 1.3
				lDx4 = 1.7
				lDy4 = 2
				lRise4 = 0.9
				lDx5 = 1.7
				lDy5 = 1.3
				lDx6 = 1.2
				lDy6 = 2.2
				a16 = 16.1
				' rRise = 0.3 against lRise = 0.7 starts the right chain 0.4 lower than the left.
				rRise = 0.3
				rDx1 = 1.7
				rDy1 = 2
				rDx2 = 1.7
				rDy2 = 1.3
				rRise2 = 0.9
				rDx3 = 1.7
				rDy3 = 2
				rDx4 = 1.7
				rDy4 = 1.3
				rRise4 = 0.9
				rDx5 = 1.8
				rDy5 = 2.1
				rDx6 = 1.1
				rDy6 = 1.9
				hatchX = 7.7
				hatchLen = 4.7
				hatchDrop = 0.9
				crestDx2 = 14.1
				crestDy2 = 2.8
				crestDrop2 = 0.9
				crestDx1 = 14.1
				crestDy1 = 2.8
				crestDrop1 = 0.9
				' rootDx1 = 3.6 gives the lowest clipped line a fall of 0.7 over 3.6, a slope of
				' about 0.19.
				rootDx1 = 3.6
				rootDx2 = 7.7
				' helixDx = 3.2 puts the stub ends 1.5 inside the deepest right notch vertex at
				' rDx1 = 1.7.
				helixDx = 3.2
				helixY1 = 0.9
				helixY2 = 4.2
				helixY3 = 5.1
				helixY4 = 8.3
				helixY5 = 9.2

				' For M22 the left chain vertices lie 0.7, 2.0, 4.0, 4.9, 6.2, 8.2 and 9.1 above
				' the nut top, before the lDx5 step to 10.4 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x - d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + lDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				vDXF.AddLine(shape)

				' For M22 the right chain vertices lie 0.3, 2.3, 3.6, 4.5, 6.5, 7.8 and 8.7 above
				' the nut top, before the rDx5 step to 10.8 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' This clipped line falls 0.7 over 3.6 for M22.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + rootDx1
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' It runs from the first notch vertex, 1.7 in and 2.0 up, to the nut top 11.3
				' right of the shank edge, a slope of about 0.21.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + rootDx1 + rootDx2
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' The lower crest pair starts at 4.9 and ends at 2.1, over a run of 14.1.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1
				vDXF.AddLine(shape)

				' Its partner runs from 4.0 to 1.2.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1
				vDXF.AddLine(shape)

				' The crossing line falls from 6.2 on the left to 2.3 on the right, 3.9 in all.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				' The upper crest pair runs from 9.1 to 6.3.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2
				vDXF.AddLine(shape)

				' Its partner runs from 8.2 to 5.4.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2
				vDXF.AddLine(shape)

				' The second crossing line runs from 10.4 to 6.5, also falling 3.9.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				' The wedge's level edge is 10.4 above the nut top and runs from 9.4 to 14.1 right
				' of the shank edge.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				' Its lower edge ends 0.9 below, at 9.5.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop
				vDXF.AddLine(shape)

				' For M22 the stubs start at 0.3, 3.6, 4.5, 7.8 and 8.7 and end at 0.9, 4.2, 5.1,
				' 8.3 and 9.2, all at x + d_bolt/2 - 3.2.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY5
				vDXF.AddLine(shape)

			' M24 uses outer caps of 50°–130° (θ = 80) and a middle cap of 70°–110° with radius
			' 32.1.
			Case "M24"
				' leftArcR = 8.8 is the same as for M22, but the wider 50°–130° span moves the cap
				' ends to 8.8·sin 40° ≈ 5.66 from the centre. That matches dn_bolt/(4·√3) when
				' dn_bolt ≈ 39.2.
				leftArcR = 8.8
				' midArcR = 32.1 over 70°–110° puts the middle cap ends ±10.98 from x and about
				' 1.94 below the top.
				midArcR = 32.1
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The outer cap centre is at about x - 16.97 for dn_bolt = 39.2.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR
				' These angles must stay in step with the 80 used in the edge-line Y values of
				' this size.
				shape.startAngle = 50
				shape.endAngle = 130
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The middle cap centre is 32.1 under the nut top.
				shape.point.Y = y + tw_bolt + tn_bolt - midArcR
				shape.startAngle = 70
				shape.endAngle = 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The right outer cap mirrors the left one at about x + 16.97 for dn_bolt = 39.2.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - rightArcR
				shape.startAngle = 50
				shape.endAngle = 130
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower left cap centre is 8.8 above the washer top, and its 230°–310° arc
				' bottoms out on y + tw_bolt.
				shape.point.Y = y + tw_bolt + leftArcR
				shape.startAngle = 180 + 50
				shape.endAngle = 180 + 130
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The lower middle cap is centred 32.1 above the washer top, with its ends about
				' 1.94 above it.
				shape.point.Y = y + tw_bolt + midArcR
				shape.startAngle = 180 + 70
				shape.endAngle = 180 + 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + rightArcR
				shape.startAngle = 180 + 50
				shape.endAngle = 180 + 130
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' For dn_bolt = 39.2 the flat top spans about x - 16.97 to x + 16.97.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / Sqrt(3)
				' θ = 80 = 130 - 50.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x - dn_bolt / Sqrt(3)
				' With θ = 80 the cap drop is 8.8·(1 - cos 40°) ≈ 2.06, so each M24 edge line is
				' tn_bolt - 4.12 long.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left edge is at x - 11.31 for dn_bolt = 39.2, and the middle cap ends
				' a little inside it, at x - 10.98.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right edge is at x + 11.31 for dn_bolt = 39.2.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right silhouette is at x + 22.63 for dn_bolt = 39.2.
				shape.point.X = x + dn_bolt / Sqrt(3)
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x + dn_bolt / Sqrt(3)
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)

				' The M24 table has the same layout, with the paired steps at 1.9, crestDrop1 = lRise2 and
				' crestDrop2 = lRise4 at 1, and slope crestDy1/crestDx1 = 3.1/14.1 ≈ 0.22.
				lRise = 0.7
				' The paired inward steps of 1.9 make each M24 notch reach 1.9 inside the shank
				' edge.
				lDx1 = 1.9
				lDy1 = 1.4
				lDx2 = 1.9
				lDy2 = 2.1
				lRise2 = 1
				lDx3 = 1.9
				lDy3 = 1.4
				lDx4 = 1.9
				lDy4 = 2.1
				lRise4 = 1
				lDx5 = 1.9
				lDy5 = 1.4
				lDx6 = 1.4
				lDy6 = 2.4
				a16 = 17.5
				' rRise = 0.3 against lRise = 0.7 starts the right chain 0.4 lower than the left.
				rRise = 0.3
				rDx1 = 1.9
				rDy1 = 2.1
				rDx2 = 1.9
				rDy2 = 1.4
				rRise2 = 1
				rDx3 = 1.9
				rDy3 = 2.1
				rDx4 = 1.9
				rDy4 = 1.4
				rRise4 = 1
				rDx5 = 2
				rDy5 = 2.3
				rDx6 = 1.2
				rDy6 = 2
				hatchX = 8.3
				' hatchLen = 3.9 is shorter than the 4.7 used for M22, so the M24 wedge is drawn
				' shorter even though the rest of this table grows.
				hatchLen = 3.9
				hatchDrop = 1
				crestDx2 = 14.1
				crestDy2 = 3.1
				crestDrop2 = 1
				crestDx1 = 14.1
				crestDy1 = 3.1
				crestDrop1 = 1
				' rootDx1 = 3.9 gives the lowest clipped line a fall of 0.7 over 3.9, a slope of
				' about 0.18.
				rootDx1 = 3.9
				rootDx2 = 8.3
				' helixDx = 3.5 puts the stub ends 1.6 inside the deepest right notch vertex at
				' rDx1 = 1.9.
				helixDx = 3.5
				helixY1 = 1
				helixY2 = 4.5
				helixY3 = 5.5
				helixY4 = 9.1
				helixY5 = 10

				' For M24 the left chain vertices lie 0.7, 2.1, 4.2, 5.2, 6.6, 8.7 and 9.7 above
				' the nut top, before the lDx5 step to 11.1 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x - d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + lDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				vDXF.AddLine(shape)

				' For M24 the right chain vertices lie 0.3, 2.4, 3.8, 4.8, 6.9, 8.3 and 9.3 above
				' the nut top, before the rDx5 step to 11.6 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' This clipped line falls 0.7 over 3.9 for M24.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + rootDx1
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' It runs from the first notch vertex, 1.9 in and 2.1 up, to the nut top 12.2
				' right of the shank edge, a slope of about 0.20.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + rootDx1 + rootDx2
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' The lower crest pair runs from 5.2 to 2.1 over a run of 14.1, a slope of about
				' 0.22.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1
				vDXF.AddLine(shape)

				' Its partner runs from 4.2 to 1.1.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1
				vDXF.AddLine(shape)

				' The crossing line falls from 6.6 on the left to 2.4 on the right, 4.2 in all.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				' The upper crest pair runs from 9.7 to 6.6.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2
				vDXF.AddLine(shape)

				' Its partner runs from 8.7 to 5.6.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2
				vDXF.AddLine(shape)

				' The second crossing line runs from 11.1 to 6.9, also falling 4.2.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				' The wedge's level edge is 11.1 above the nut top and runs from 10.2 to 14.1
				' right of the shank edge.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				' Its lower edge ends 1.0 below, at 10.1.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop
				vDXF.AddLine(shape)

				' For M24 the stubs start at 0.3, 3.8, 4.8, 8.3 and 9.3 and end at 1.0, 4.5, 5.5,
				' 9.1 and 10.0, all at x + d_bolt/2 - 3.5.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY5
				vDXF.AddLine(shape)

			' M27 uses outer caps of 51°–129° (θ = 78) and a middle cap of 70°–110° with radius
			' 36.6.
			Case "M27"
				' With 51°–129°, the outer cap ends lie 10·sin 39° ≈ 6.29 from the centre. That
				' matches dn_bolt/(4·√3) when dn_bolt ≈ 43.6.
				leftArcR = 10
				' midArcR = 36.6 over 70°–110° puts the middle cap ends ±12.52 from x and about
				' 2.21 below the top, near the 2.23 drop of the outer caps.
				midArcR = 36.6
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The outer cap centre is at about x - 18.88 for dn_bolt = 43.6.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR
				' The 78° span makes leftArcR·Sin(39°) the half chord. Changing it means
				' rechecking both the 78 used in the edge lines below and this radius against
				' dn_bolt.
				shape.startAngle = 51
				shape.endAngle = 129
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The middle cap centre is 36.6 under the nut top.
				shape.point.Y = y + tw_bolt + tn_bolt - midArcR
				shape.startAngle = 70
				shape.endAngle = 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The right outer cap mirrors the left one at about x + 18.88 for dn_bolt = 43.6.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - rightArcR
				shape.startAngle = 51
				shape.endAngle = 129
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower left cap centre is 10 above the washer top, and its 231°–309° arc
				' bottoms out on y + tw_bolt.
				shape.point.Y = y + tw_bolt + leftArcR
				shape.startAngle = 180 + 51
				shape.endAngle = 180 + 129
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The lower middle cap centre is 36.6 above the washer top.
				shape.point.Y = y + tw_bolt + midArcR
				shape.startAngle = 180 + 70
				shape.endAngle = 180 + 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + rightArcR
				shape.startAngle = 180 + 51
				shape.endAngle = 180 + 129
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' For dn_bolt = 43.6 the flat top spans about x - 18.88 to x + 18.88.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / Sqrt(3)
				' θ = 78 = 129 - 51.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				shape.point1.X = x - dn_bolt / Sqrt(3)
				' With θ = 78 the cap drop is 10·(1 - cos 39°) ≈ 2.23, so each M27 edge line is
				' tn_bolt - 4.46 long.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left edge is at x - 12.59 for dn_bolt = 43.6, near the middle cap's
				' end at x - 12.52.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				shape.point1.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right edge is at x + 12.59 for dn_bolt = 43.6.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right silhouette is at x + 25.17 for dn_bolt = 43.6.
				shape.point.X = x + dn_bolt / Sqrt(3)
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				shape.point1.X = x + dn_bolt / Sqrt(3)
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(shape)

				' The M27 table has the same layout, with the paired steps at 2.1, crestDrop1 = lRise2 and
				' crestDrop2 = lRise4 at 1.1, and slope crestDy1/crestDx1 = 3.5/17.3 ≈ 0.20.
				lRise = 0.8
				' The paired inward steps of 2.1 make each M27 notch reach 2.1 inside the shank
				' edge.
				lDx1 = 2.1
				lDy1 = 1.6
				lDx2 = 2.1
				lDy2 = 2.4
				lRise2 = 1.1
				lDx3 = 2.1
				lDy3 = 1.6
				lDx4 = 2.1
				lDy4 = 2.4
				lRise4 = 1.1
				lDx5 = 2.1
				lDy5 = 1.6
				lDx6 = 1.5
				lDy6 = 2.7
				a16 = 19.7
				' rRise = 0.4 against lRise = 0.8 starts the right chain 0.4 lower than the left.
				rRise = 0.4
				rDx1 = 2.1
				rDy1 = 2.4
				rDx2 = 2.1
				rDy2 = 1.6
				rRise2 = 1.1
				rDx3 = 2.1
				rDy3 = 2.4
				rDx4 = 2.1
				rDy4 = 1.6
				rRise4 = 1.1
				rDx5 = 2.2
				rDy5 = 2.5
				rDx6 = 1.4
				rDy6 = 2.3
				hatchX = 9.4
				hatchLen = 5.8
				hatchDrop = 1.1
				crestDx2 = 17.3
				crestDy2 = 3.5
				crestDrop2 = 1.1
				crestDx1 = 17.3
				crestDy1 = 3.5
				crestDrop1 = 1.1
				' rootDx1 = 4.4 gives the lowest clipped line a fall of 0.8 over 4.4, a slope of
				' about 0.18.
				rootDx1 = 4.4
				rootDx2 = 9.4
				' helixDx = 3.9 puts the stub ends 1.8 inside the deepest right notch vertex at
				' rDx1 = 2.1.
				helixDx = 3.9
				helixY1 = 1.1
				helixY2 = 5.1
				helixY3 = 6.2
				helixY4 = 10.2
				helixY5 = 11.3

				' For M27 the left chain vertices lie 0.8, 2.4, 4.8, 5.9, 7.5, 9.9 and 11.0 above
				' the nut top, before the lDx5 step to 12.6 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x - d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + lDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				vDXF.AddLine(shape)

				' For M27 the right chain vertices lie 0.4, 2.8, 4.4, 5.5, 7.9, 9.5 and 10.6 above
				' the nut top, before the rDx5 step to 13.1 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' This clipped line falls 0.8 over 4.4 for M27.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + rootDx1
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' It runs from the first notch vertex, 2.1 in and 2.4 up, to the nut top 13.8
				' right of the shank edge, a slope of about 0.21.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + rootDx1 + rootDx2
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' The lower crest pair runs from 5.9 to 2.4, over a run of 17.3.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1
				vDXF.AddLine(shape)

				' Its partner runs from 4.8 to 1.3.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1
				vDXF.AddLine(shape)

				' The crossing line falls from 7.5 on the left to 2.8 on the right, 4.7 in all.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				' The upper crest pair runs from 11.0 to 7.5.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2
				vDXF.AddLine(shape)

				' Its partner runs from 9.9 to 6.4.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2
				vDXF.AddLine(shape)

				' The second crossing line runs from 12.6 to 7.9, also falling 4.7.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				' The wedge's level edge is 12.6 above the nut top and runs from 11.5 to 17.3
				' right of the shank edge.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				' Its lower edge ends 1.1 below, at 11.5.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop
				vDXF.AddLine(shape)

				' For M27 the stubs start at 0.4, 4.4, 5.5, 9.5 and 10.6 and end at 1.1, 5.1, 6.2,
				' 10.2 and 11.3, all at x + d_bolt/2 - 3.9.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY5
				vDXF.AddLine(shape)

			' M30 uses outer caps of 50°–130° (θ = 80) and a narrower middle cap of 71°–109° with
			' radius 45.7.
			Case "M30"
				' With 50°–130° and radius 10.8, the outer cap ends lie 10.8·sin 40° ≈ 6.94 from
				' the centre. That matches dn_bolt/(4·√3) when dn_bolt ≈ 48.1.
				leftArcR = 10.8
				' midArcR = 45.7 over the 38° span 71°–109° puts the middle cap ends ±14.88 from x
				' and about 2.49 below the top, near the 2.53 drop of the outer caps.
				midArcR = 45.7
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The outer cap centre is at about x - 20.83 for dn_bolt = 48.1.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR
				' This is the same 80° span as M24 but with a larger radius, so the cap is both
				' wider and deeper.
				shape.startAngle = 50
				shape.endAngle = 130
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				shape.point.Y = y + tw_bolt + tn_bolt - midArcR
				' The middle cap uses 71°–109°, one degree narrower on each side than the 70°–110°
				' of M22 to M27.
				shape.startAngle = 71
				shape.endAngle = 109
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The right outer cap mirrors the left one at about x + 20.83 for dn_bolt = 48.1.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - rightArcR
				shape.startAngle = 50
				shape.endAngle = 130
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower left cap centre is 10.8 above the washer top, and its 230°–310° arc
				' bottoms out on y + tw_bolt.
				shape.point.Y = y + tw_bolt + leftArcR
				shape.startAngle = 180 + 50
				shape.endAngle = 180 + 130
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The lower middle cap centre is 45.7 above the washer top, spanning 251°–289°.
				shape.point.Y = y + tw_bolt + midArcR
				shape.startAngle = 180 + 71
				shape.endAngle = 180 + 109
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + rightArcR
				shape.startAngle = 180 + 50
				shape.endAngle = 180 + 130
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' For dn_bolt = 48.1 the flat top spans about x - 20.83 to x + 20.83.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / Sqrt(3)
				' θ = 80 = 130 - 50.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x - dn_bolt / Sqrt(3)
				' With θ = 80 the cap drop is 10.8·(1 - cos 40°) ≈ 2.53, so each M30 edge line is
				' tn_bolt - 5.05 long.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left edge is at x - 13.89 for dn_bolt = 48.1.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right edge is at x + 13.89 for dn_bolt = 48.1.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right silhouette is at x + 27.77 for dn_bolt = 48.1.
				shape.point.X = x + dn_bolt / Sqrt(3)
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x + dn_bolt / Sqrt(3)
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)

				' The M30 table has the same layout, with the paired steps at 2.4, crestDrop1 = lRise2 and
				' crestDrop2 = lRise4 at 1.2, and slope crestDy1/crestDx1 = 3.9/19.2 ≈ 0.20.
				lRise = 0.9
				' The paired inward steps of 2.4 make each M30 notch reach 2.4 inside the shank
				' edge.
				lDx1 = 2.4
				lDy1 = 1.8
				lDx2 = 2.4
				lDy2 = 2.7
				lRise2 = 1.2
				lDx3 = 2.4
				lDy3 = 1.8
				lDx4 = 2.4
				lDy4 = 2.7
				lRise4 = 1.2
				lDx5 = 2.4
				lDy5 = 1.8
				lDx6 = 1.7
				lDy6 = 3.1
				a16 = 21.9
				' rRise = 0.4 against lRise = 0.9 starts the right chain 0.5 lower than the left.
				rRise = 0.4
				rDx1 = 2.4
				rDy1 = 2.7
				rDx2 = 2.4
				rDy2 = 1.8
				rRise2 = 1.2
				rDx3 = 2.4
				rDy3 = 2.7
				rDx4 = 2.4
				rDy4 = 1.8
				rRise4 = 1.2
				rDx5 = 2.5
				rDy5 = 2.8
				rDx6 = 1.6
				rDy6 = 2.5
				hatchX = 10.4
				hatchLen = 6.4
				hatchDrop = 1.2
				crestDx2 = 19.2
				crestDy2 = 3.9
				crestDrop2 = 1.2
				crestDx1 = 19.2
				crestDy1 = 3.9
				crestDrop1 = 1.2
				' rootDx1 = 4.8 gives the lowest clipped line a fall of 0.9 over 4.8, a slope of
				' about 0.19.
				rootDx1 = 4.8
				rootDx2 = 10.4
				' helixDx = 4.4 puts the stub ends 2.0 inside the deepest right notch vertex at
				' rDx1 = 2.4.
				helixDx = 4.4
				helixY1 = 1.2
				helixY2 = 5.7
				helixY3 = 6.9
				helixY4 = 11.4
				helixY5 = 12.6

				' For M30 the left chain vertices lie 0.9, 2.7, 5.4, 6.6, 8.4, 11.1 and 12.3 above
				' the nut top, before the lDx5 step to 14.1 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x - d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + lDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				vDXF.AddLine(shape)

				' For M30 the right chain vertices lie 0.4, 3.1, 4.9, 6.1, 8.8, 10.6 and 11.8
				' above the nut top, before the rDx5 step to 14.6 and the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' This clipped line falls 0.9 over 4.8 for M30.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + rootDx1
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' It runs from the first notch vertex, 2.4 in and 2.7 up, to the nut top 15.2
				' right of the shank edge, a slope of about 0.21.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + rootDx1 + rootDx2
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				' The lower crest pair runs from 6.6 to 2.7, over a run of 19.2.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1
				vDXF.AddLine(shape)

				' Its partner runs from 5.4 to 1.5.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1
				vDXF.AddLine(shape)

				' The crossing line falls from 8.4 on the left to 3.1 on the right, 5.3 in all.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				' The upper crest pair runs from 12.3 to 8.4.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2
				vDXF.AddLine(shape)

				' Its partner runs from 11.1 to 7.2.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2
				vDXF.AddLine(shape)

				' The second crossing line runs from 14.1 to 8.8, also falling 5.3.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				' The wedge's level edge is 14.1 above the nut top and runs from 12.8 to 19.2
				' right of the shank edge.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				' Its lower edge ends 1.2 below, at 12.9.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop
				vDXF.AddLine(shape)

				' For M30 the stubs start at 0.4, 4.9, 6.1, 10.6 and 11.8 and end at 1.2, 5.7,
				' 6.9, 11.4 and 12.6, all at x + d_bolt/2 - 4.4.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY5
				vDXF.AddLine(shape)

			' M36 uses outer caps of 55°–125° (θ = 70) and a middle cap of 72°–108° with radius
			' 52.9.
			Case "M36"
				' With 55°–125° and radius 14.2, the outer cap ends lie 14.2·sin 35° ≈ 8.14 from
				' the centre. That matches dn_bolt/(4·√3) when dn_bolt ≈ 56.4.
				leftArcR = 14.2
				' midArcR = 52.9 over 72°–108° puts the middle cap ends ±16.35 from x and about
				' 2.59 below the top, near the 2.57 drop of the outer caps.
				midArcR = 52.9
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The outer cap centre is at about x - 24.42 for dn_bolt = 56.4.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR
				' θ = 70 is the narrowest outer-cap span of all the sizes. The larger radius still
				' gives a chord wide enough for the outer face.
				shape.startAngle = 55
				shape.endAngle = 125
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				shape.point.Y = y + tw_bolt + tn_bolt - midArcR
				' The middle cap narrows again, to 72°–108°, against the 71°–109° of M30.
				shape.startAngle = 72
				shape.endAngle = 108
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The right outer cap mirrors the left one at about x + 24.42 for dn_bolt = 56.4.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - rightArcR
				shape.startAngle = 55
				shape.endAngle = 125
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower left cap centre is 14.2 above the washer top, and its 235°–305° arc
				' bottoms out on y + tw_bolt.
				shape.point.Y = y + tw_bolt + leftArcR
				shape.startAngle = 180 + 55
				shape.endAngle = 180 + 125
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x
				' The lower middle cap centre is 52.9 above the washer top, spanning 252°–288°.
				shape.point.Y = y + tw_bolt + midArcR
				shape.startAngle = 180 + 72
				shape.endAngle = 180 + 108
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + rightArcR
				shape.startAngle = 180 + 55
				shape.endAngle = 180 + 125
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' For dn_bolt = 56.4 the flat top spans about x - 24.42 to x + 24.42.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - dn_bolt / Sqrt(3)
				' θ = 70 = 125 - 55.
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				shape.point1.X = x - dn_bolt / Sqrt(3)
				' With θ = 70 the cap drop is 14.2·(1 - cos 35°) ≈ 2.57, so each M36 edge line is
				' tn_bolt - 5.14 long.
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left edge is at x - 16.28 for dn_bolt = 56.4, near the middle cap's
				' end at x - 16.35.
				shape.point.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				shape.point1.X = x - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right edge is at x + 16.28 for dn_bolt = 56.4.
				shape.point.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				shape.point1.X = x + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right silhouette is at x + 32.56 for dn_bolt = 56.4.
				shape.point.X = x + dn_bolt / Sqrt(3)
				shape.point.Y = y + tw_bolt + tn_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				shape.point1.X = x + dn_bolt / Sqrt(3)
				shape.point1.Y = y + tw_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(shape)

				' The M36 table has the same layout as the other sizes, and its thread-line slope
				' crestDy1/crestDx1 = 3.9/19.2 ≈ 0.20.
				lRise = 0.9
				' Every value from lRise to helixY5 equals the M30 table. An M36 thread end is
				' therefore drawn at the M30 size while its hexagon is larger, and editing one
				' table leaves the other as it is.
				lDx1 = 2.4
				lDy1 = 1.8
				lDx2 = 2.4
				lDy2 = 2.7
				lRise2 = 1.2
				lDx3 = 2.4
				lDy3 = 1.8
				lDx4 = 2.4
				lDy4 = 2.7
				lRise4 = 1.2
				lDx5 = 2.4
				lDy5 = 1.8
				lDx6 = 1.7
				lDy6 = 3.1
				a16 = 21.9
				' rRise = 0.4 against lRise = 0.9 starts the right chain 0.5 lower, as for M30.
				rRise = 0.4
				rDx1 = 2.4
				rDy1 = 2.7
				rDx2 = 2.4
				rDy2 = 1.8
				rRise2 = 1.2
				rDx3 = 2.4
				rDy3 = 2.7
				rDx4 = 2.4
				rDy4 = 1.8
				rRise4 = 1.2
				rDx5 = 2.5
				rDy5 = 2.8
				rDx6 = 1.6
				rDy6 = 2.5
				hatchX = 10.4
				hatchLen = 6.4
				hatchDrop = 1.2
				crestDx2 = 19.2
				crestDy2 = 3.9
				crestDrop2 = 1.2
				crestDx1 = 19.2
				crestDy1 = 3.9
				crestDrop1 = 1.2
				rootDx1 = 4.8
				rootDx2 = 10.4
				helixDx = 4.4
				helixY1 = 1.2
				helixY2 = 5.7
				helixY3 = 6.9
				helixY4 = 11.4
				helixY5 = 12.6

				' The left chain vertices are the M30 ones: 0.9, 2.7, 5.4, 6.6, 8.4, 11.1 and 12.3
				' above the nut top, then 14.1 before the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x - d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + lDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				vDXF.AddLine(shape)

				' The right chain vertices are the M30 ones: 0.4, 3.1, 4.9, 6.1, 8.8, 10.6 and
				' 11.8, then 14.6 before the chamfer.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt
				shape.point1.X = x + d_bolt / 2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + lDx6
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 + lDy6
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4 - rDx5 - rDx6
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4 + rDy5 + rDy6
				vDXF.AddLine(shape)

				' From here to the end of this Case, the thread lines read only the table plus x,
				' y, d_bolt, tw_bolt and tn_bolt, so they repeat the M30 coordinates for the same
				' inputs.
				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise
				shape.point1.X = x - d_bolt / 2 + rootDx1
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1
				shape.point1.X = x - d_bolt / 2 + rootDx1 + rootDx2
				shape.point1.Y = y + tw_bolt + tn_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + crestDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 - crestDy1 - crestDrop1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3
				shape.point1.X = x + d_bolt / 2 - rDx1
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + crestDx2
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 - crestDy2 - crestDrop2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3
				shape.point1.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX
				shape.point.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5
				shape.point1.X = x - d_bolt / 2 + lDx1 - lDx2 + lDx3 - lDx4 + lDx5 + hatchX + hatchLen
				shape.point1.Y = y + tw_bolt + tn_bolt + lRise + lDy1 + lDy2 + lRise2 + lDy3 + lDy4 + lRise4 + lDy5 - hatchDrop
				vDXF.AddLine(shape)

				' The stubs repeat the M30 ones: they start at 0.4, 4.9, 6.1, 10.6 and 11.8 and
				' end at 1.2, 5.7, 6.9, 11.4 and 12.6, on x + d_bolt/2 - 4.4.
				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY1
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY2
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY3
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY4
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x + d_bolt / 2 - rDx1 + rDx2 - rDx3 + rDx4
				shape.point.Y = y + tw_bolt + tn_bolt + rRise + rDy1 + rDy2 + rRise2 + rDy3 + rDy4 + rRise4
				shape.point1.X = x + d_bolt / 2 - helixDx
				shape.point1.Y = y + tw_bolt + tn_bolt + helixY5
				vDXF.AddLine(shape)

		End Select

		' The head-side washer hangs below y1 (from y1 down to y1 - tw_bolt), mirroring the
		' nut-side washer that stands on y. With y1 below y, both washers lie outside the band
		' between y1 and y that the shank lines cover.
		shape.Clear()
		' This washer is drawn after the nut Select has finished, so it is emitted even when Type
		' matched no nut Case.
		shape.color = 1
		' The head washer is centred on x1, and so is every head hexagon entity below; both follow
		' x1 while the shank lines stay at x.
		shape.point.X = x1 - dw_bolt / 2
		shape.point.Y = y1
		shape.point1.X = x1 + dw_bolt / 2
		' This corner makes the rectangle tw_bolt tall below y1. For tw_bolt = 3 it spans y1 - 3
		' to y1, and the head Select starts its hexagon at y1 - 3.
		shape.point1.Y = y1 - tw_bolt
		vDXF.AddRectangle(shape)

		' This is a second pass over the same Type for the head side; only the hexagon is drawn
		' here, without a thread. Its list of sizes must match the first Select, or a size will
		' get a nut without a head or a head without a nut.
		Select Case Connection.Data.Bolts.Type
			' The radii repeat those of the nut case for this size; a change to one Select needs
			' the same change in the other.
			Case "M12"
				' These assignments repeat the values the nut Select left in the variables. The
				' head geometry therefore does not depend on whether a nut Case ran.
				leftArcR = 3.8
				midArcR = 13.8
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				' The head hexagon uses the same construction as the nut, flipped. The 47°–133°
				' caps hang from the washer underside y1 - tw_bolt, and the lower caps and the
				' flat line sit on the free face y1 - tw_bolt - th_bolt. The width also comes from
				' dn_bolt, so head and nut are drawn equally wide; only the heights differ
				' (th_bolt against tn_bolt).
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The upper cap is centred leftArcR below the washer underside, so its top at 90°
				' touches y1 - tw_bolt.
				shape.point.Y = y1 - tw_bolt - leftArcR
				shape.radius = leftArcR
				shape.startAngle = 47
				shape.endAngle = 133
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				' The middle cap is centred midArcR below the washer underside with the same
				' 68°–112° span as the nut's middle cap.
				shape.point.Y = y1 - tw_bolt - midArcR
				shape.startAngle = 68
				shape.endAngle = 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				' The right upper cap mirrors the left one about x1 and sits rightArcR under the
				' washer underside.
				shape.point.Y = y1 - tw_bolt - rightArcR
				shape.startAngle = 47
				shape.endAngle = 133
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred leftArcR (or midArcR) above the head bottom and shifted
				' by 180, so they touch y1 - tw_bolt - th_bolt.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				shape.startAngle = 180 + 47
				shape.endAngle = 180 + 133
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				' The lower middle cap is centred 13.8 above the head bottom. Its ends lie about
				' 1.00 above that bottom and ±5.17 from x1.
				shape.point.Y = y1 - tw_bolt - th_bolt + midArcR
				shape.startAngle = 180 + 68
				shape.endAngle = 180 + 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				' The lower right cap mirrors the lower left about x1.
				shape.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				shape.startAngle = 180 + 47
				shape.endAngle = 180 + 133
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				' The flat face lies on the bottom of the head, the side away from the washer,
				' just as the nut's flat face lies on its top.
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / Sqrt(3)
				' This uses the same Cos(θ/2) term as the nut side with the signs flipped. The
				' edge line runs from the lower cap end, leftArcR·(1 - Cos(θ/2)) above the head
				' bottom y1 - tw_bolt - th_bolt, up to the upper cap end the same distance below
				' y1 - tw_bolt. θ = 86 again matches 133 - 47 of this size's caps.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / Sqrt(3)
				' The upper end lies about 1.02 below y1 - tw_bolt for M12. th_bolt has to exceed
				' about 2.04 for this line to run from the lower caps up to the upper ones.
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner left head edge sits at x1 - dn_bolt/(2·√3), which lines up with the
				' nut's inner edge when x1 equals x.
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The inner right head edge sits at x1 + dn_bolt/(2·√3).
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				' The outer right head silhouette is at x1 + dn_bolt/√3, and like the nut it takes
				' both end heights from leftArcR.
				shape.point.X = x1 + dn_bolt / Sqrt(3)
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / Sqrt(3)
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
			' The M16 head uses the same cap angles and θ = 86 as M12; only the radii differ.
			Case "M16"
				' The M16 head uses the nut's radii 5.1 and 18.3, so its cap ends sit about 1.37
				' from each face.
				leftArcR = 5.1
				midArcR = 18.3
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The upper cap centre is 5.1 under the washer underside y1 - tw_bolt.
				shape.point.Y = y1 - tw_bolt - leftArcR
				shape.radius = leftArcR
				shape.startAngle = 47
				shape.endAngle = 133
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - midArcR
				shape.startAngle = 68
				shape.endAngle = 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - rightArcR
				shape.startAngle = 47
				shape.endAngle = 133
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred 5.1 above the head bottom y1 - tw_bolt - th_bolt.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				shape.startAngle = 180 + 47
				shape.endAngle = 180 + 133
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - th_bolt + midArcR
				shape.startAngle = 180 + 68
				shape.endAngle = 180 + 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				shape.startAngle = 180 + 47
				shape.endAngle = 180 + 133
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The flat face on the head bottom spans x1 ± 0.433·dn_bolt, about ±10.39 for
				' dn_bolt = 24.
				shape.point.Y = y1 - tw_bolt - th_bolt
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / Sqrt(3)
				' The lower end lies 1.37 above the head bottom.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / Sqrt(3)
				' The upper end lies 1.37 below the washer underside, so th_bolt must exceed 2.74
				' for M16.
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / Sqrt(3)
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / Sqrt(3)
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(86 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(86 / 180 * PI)))
				vDXF.AddLine(shape)
			' For the M20 head, the outer caps are 48°–132°, so the edge lines use θ = 84.
			Case "M20"
				' The M20 head radii 6.4 and 23.2 repeat the nut case of this size.
				leftArcR = 6.4
				midArcR = 23.2
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - leftArcR
				shape.radius = leftArcR
				' The 48°–132° caps give a drop of about 1.64, the same as on the nut.
				shape.startAngle = 48
				shape.endAngle = 132
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - midArcR
				shape.startAngle = 68
				shape.endAngle = 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - rightArcR
				shape.startAngle = 48
				shape.endAngle = 132
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred 6.4 above the head bottom.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				shape.startAngle = 180 + 48
				shape.endAngle = 180 + 132
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - th_bolt + midArcR
				shape.startAngle = 180 + 68
				shape.endAngle = 180 + 112
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				shape.startAngle = 180 + 48
				shape.endAngle = 180 + 132
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' For dn_bolt = 30 the flat head face spans about x1 ± 12.99.
				shape.point.Y = y1 - tw_bolt - th_bolt
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 84 = 132 - 48, as on the nut side.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / Sqrt(3)
				' The upper end lies 1.64 below the washer underside, so th_bolt must exceed about
				' 3.29 for M20.
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / Sqrt(3)
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / Sqrt(3)
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(84 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(84 / 180 * PI)))
				vDXF.AddLine(shape)
			' For the M22 head, the caps are 52°–128° (θ = 76) and the middle cap is 70°–110°.
			Case "M22"
				' The M22 head radii 8.8 and 32.2 repeat the nut case of this size.
				leftArcR = 8.8
				midArcR = 32.2
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - leftArcR
				shape.radius = leftArcR
				' The 52°–128° caps give a drop of about 1.87 from each head face.
				shape.startAngle = 52
				shape.endAngle = 128
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - midArcR
				' The 70°–110° middle cap ends ±11.01 from x1.
				shape.startAngle = 70
				shape.endAngle = 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - rightArcR
				shape.startAngle = 52
				shape.endAngle = 128
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred 8.8 above the head bottom.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				shape.startAngle = 180 + 52
				shape.endAngle = 180 + 128
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - th_bolt + midArcR
				shape.startAngle = 180 + 70
				shape.endAngle = 180 + 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				shape.startAngle = 180 + 52
				shape.endAngle = 180 + 128
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 76 = 128 - 52.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / Sqrt(3)
				' The upper end lies 1.87 below the washer underside, so th_bolt must exceed about
				' 3.73 for M22.
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / Sqrt(3)
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / Sqrt(3)
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(76 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(76 / 180 * PI)))
				vDXF.AddLine(shape)
			' For the M24 head, the caps are 50°–130° (θ = 80) and the middle cap is 70°–110°.
			Case "M24"
				' The M24 head shares leftArcR = 8.8 with M22, but its 50°–130° span and midArcR =
				' 32.1 differ.
				leftArcR = 8.8
				midArcR = 32.1
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - leftArcR
				shape.radius = leftArcR
				' The 50°–130° caps give a drop of about 2.06 from each head face.
				shape.startAngle = 50
				shape.endAngle = 130
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - midArcR
				' The middle cap of radius 32.1 ends ±10.98 from x1.
				shape.startAngle = 70
				shape.endAngle = 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - rightArcR
				shape.startAngle = 50
				shape.endAngle = 130
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred 8.8 above the head bottom.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				shape.startAngle = 180 + 50
				shape.endAngle = 180 + 130
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - th_bolt + midArcR
				shape.startAngle = 180 + 70
				shape.endAngle = 180 + 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				shape.startAngle = 180 + 50
				shape.endAngle = 180 + 130
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 80 = 130 - 50.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / Sqrt(3)
				' The upper end lies 2.06 below the washer underside, so th_bolt must exceed about
				' 4.12 for M24.
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / Sqrt(3)
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / Sqrt(3)
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
			' For the M27 head, the caps are 51°–129° (θ = 78) and the middle cap is 70°–110°.
			Case "M27"
				' The M27 head radii 10 and 36.6 repeat the nut case of this size.
				leftArcR = 10
				midArcR = 36.6
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - leftArcR
				shape.radius = leftArcR
				' The 51°–129° caps give a drop of about 2.23 from each head face.
				shape.startAngle = 51
				shape.endAngle = 129
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - midArcR
				' The middle cap of radius 36.6 ends ±12.52 from x1.
				shape.startAngle = 70
				shape.endAngle = 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - rightArcR
				shape.startAngle = 51
				shape.endAngle = 129
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred 10 above the head bottom.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				shape.startAngle = 180 + 51
				shape.endAngle = 180 + 129
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - th_bolt + midArcR
				shape.startAngle = 180 + 70
				shape.endAngle = 180 + 110
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				shape.startAngle = 180 + 51
				shape.endAngle = 180 + 129
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 78 = 129 - 51.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / Sqrt(3)
				' The upper end lies 2.23 below the washer underside, so th_bolt must exceed about
				' 4.46 for M27.
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / Sqrt(3)
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / Sqrt(3)
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(78 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(78 / 180 * PI)))
				vDXF.AddLine(shape)
			' For the M30 head, the caps are 50°–130° (θ = 80) and the middle cap is 71°–109°.
			Case "M30"
				' The M30 head radii 10.8 and 45.7 repeat the nut case of this size.
				leftArcR = 10.8
				midArcR = 45.7
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - leftArcR
				shape.radius = leftArcR
				' The 50°–130° caps give a drop of about 2.53 from each head face.
				shape.startAngle = 50
				shape.endAngle = 130
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - midArcR
				' The 71°–109° middle cap ends ±14.88 from x1.
				shape.startAngle = 71
				shape.endAngle = 109
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - rightArcR
				shape.startAngle = 50
				shape.endAngle = 130
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred 10.8 above the head bottom.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				shape.startAngle = 180 + 50
				shape.endAngle = 180 + 130
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - th_bolt + midArcR
				shape.startAngle = 180 + 71
				shape.endAngle = 180 + 109
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				shape.startAngle = 180 + 50
				shape.endAngle = 180 + 130
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 80 = 130 - 50.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / Sqrt(3)
				' The upper end lies 2.53 below the washer underside, so th_bolt must exceed about
				' 5.05 for M30.
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / Sqrt(3)
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / Sqrt(3)
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(80 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(80 / 180 * PI)))
				vDXF.AddLine(shape)
			' For the M36 head, the caps are 55°–125° (θ = 70) and the middle cap is 72°–108°.
			Case "M36"
				' The M36 head radii 14.2 and 52.9 repeat the nut case of this size.
				leftArcR = 14.2
				midArcR = 52.9
				rightArcR = leftArcR
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - leftArcR
				shape.radius = leftArcR
				' The 55°–125° caps give a drop of about 2.57 from each head face.
				shape.startAngle = 55
				shape.endAngle = 125
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - midArcR
				' The 72°–108° middle cap ends ±16.35 from x1.
				shape.startAngle = 72
				shape.endAngle = 108
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - rightArcR
				shape.startAngle = 55
				shape.endAngle = 125
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				' The lower caps are centred 14.2 above the head bottom.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR
				shape.startAngle = 180 + 55
				shape.endAngle = 180 + 125
				shape.radius = leftArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1
				shape.point.Y = y1 - tw_bolt - th_bolt + midArcR
				shape.startAngle = 180 + 72
				shape.endAngle = 180 + 108
				shape.radius = midArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + rightArcR
				shape.startAngle = 180 + 55
				shape.endAngle = 180 + 125
				shape.radius = rightArcR
				vDXF.AddArc(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3)) - dn_bolt / (4 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3)) + dn_bolt / (4 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - th_bolt
				vDXF.AddLine(shape)

				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / Sqrt(3)
				' θ = 70 = 125 - 55.
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / Sqrt(3)
				' The upper end lies 2.57 below the washer underside, so th_bolt must exceed about
				' 5.14 for M36.
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				shape.point1.X = x1 - dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / (2 * Sqrt(3))
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(shape)
				shape.Clear()
				shape.color = 1
				shape.point.X = x1 + dn_bolt / Sqrt(3)
				shape.point.Y = y1 - tw_bolt - th_bolt + leftArcR - leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				shape.point1.X = x1 + dn_bolt / Sqrt(3)
				shape.point1.Y = y1 - tw_bolt - leftArcR + leftArcR * Sin(70 / 180 * PI) / (Sqrt(2) * Sqrt(1 - Cos(70 / 180 * PI)))
				vDXF.AddLine(shape)
		End Select

		' These are the shank outline lines at x ± d_bolt/2, from y to y1. Both ends use x, not
		' x1, so the head drawn at x1 lines up with the shank only when x1 = x. These two lines
		' and both washers are drawn for every Type, including one that matches no Case.
		shape.Clear()
		shape.color = 1
		shape.point.X = x - d_bolt / 2
		' The left shank line starts at y, the lower edge of the nut-side washer rectangle.
		shape.point.Y = y
		shape.point1.X = x - d_bolt / 2
		' It ends at y1, the top edge of the head-side washer; when y1 equals y the line has zero
		' length.
		shape.point1.Y = y1
		vDXF.AddLine(shape)

		' This is the right shank line, at the same X on both ends as the left one, so the shank
		' is drawn straight and vertical whatever x1 is.
		shape.Clear()
		shape.color = 1
		' The right shank line lies d_bolt from the left one, so d_bolt alone sets the drawn shank
		' width, whatever dn_bolt and dw_bolt are.
		shape.point.X = x + d_bolt / 2
		shape.point.Y = y
		shape.point1.X = x + d_bolt / 2
		' Like the left line it ends at y1, and no value set inside either Select changes these
		' two lines.
		shape.point1.Y = y1
		vDXF.AddLine(shape)
	End Sub
#End Region
End Class
