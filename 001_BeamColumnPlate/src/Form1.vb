' Writes a horizontal dimension annotation into a DXF export. The annotation has a line between
' two points at the same height, an overhanging line, tick strokes, a centered label below, and a
' filled yellow disc at each end. HorDimLine appends everything to a DXFExport supplied by the
' caller, so the caller creates that export beforehand and writes it out afterwards. Outline
' entities are added between BeginBlock and EndBlock, and the fill triangles are added after
' EndBlock. A single DXFData record carries the fields of every entity in turn, with Clear called
' between uses.
Imports DXF

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws nothing unless y1 equals y2 exactly, so a sloped or vertical pair returns without
    ''' touching vDXF and without opening a block. Heights that differ only by floating-point
    ''' rounding, such as 50 and 50.0000001, are also skipped. text must not be Nothing, because its
    ''' Length is read when the label is centered.
    ''' </summary>
    Private Sub HorDimLine(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' Exact Double comparison; callers that compute the two heights separately should pass the
        ' same value for both to reach this branch.
        If y1 = y2 Then
            Dim DXFEN As DXFData
            Dim p1 As Object
            ' d is the overhang length. The long line runs d past each end, and each end tick
            ' reaches d above and d below the line, so each end carries a vertical bar 2 * 10.2 =
            ' 20.4 units tall.
            Dim d As Double = 10.2
            ' r is the radius of each end circle and of the filled disc built later from
            ' triangles. The triangles use r only for their four axis points. The in-between rim
            ' offsets (2 and 5.8, 4 and 4.5, 5.5 and 2.5) are literal numbers lying about 6 units
            ' from the center, so they follow the circle only while r stays near 6.1.
            Dim r As Double = 6.1

            ' The outline entities below are written between this call and the EndBlock further
            ' down, and the two calls must stay paired. An exception raised in between, for
            ' example from text.Length when text is Nothing, leaves EndBlock uncalled.
            vDXF.BeginBlock("")
            ' This one DXFData instance is reused for every entity in the method, with Clear
            ' called after each Add before the next entity's fields are set.
            DXFEN = New DXFData
            ' Outline entities take color 2 as a raw number, while the hatches further down get
            ' their color from DXFExport.ColorToDXF applied to System.Drawing.Color.Yellow.
            DXFEN.color = 2
            DXFEN.point.X = x1
            DXFEN.point.Y = y1
            DXFEN.point1.X = x2
            DXFEN.point1.Y = y2
            ' The main dimension line joins the two given points and is horizontal because y1 =
            ' y2, for example from (0, 50) to (200, 50).
            vDXF.AddLine(DXFEN)
            DXFEN.Clear()

            ' Circle centered on the first point with radius r = 6.1; the first group of fill
            ' triangles after EndBlock covers the inside of this same circle.
            DXFEN.color = 2
            DXFEN.point.X = x1
            DXFEN.point.Y = y1
            DXFEN.radius = r
            vDXF.AddCircle(DXFEN)
            DXFEN.Clear()

            ' Matching circle at the second point, filled later by the second group of triangles.
            DXFEN.color = 2
            DXFEN.point.X = x2
            DXFEN.point.Y = y2
            DXFEN.radius = r
            vDXF.AddCircle(DXFEN)
            DXFEN.Clear()

            ' A second line runs d beyond each end at the same height. With x1 = 0 and x2 = 200 it
            ' spans -10.2 to 210.2 and covers the main line. The overhang depends on x1 being left
            ' of x2: with x1 = 200 and x2 = 0 this line spans 189.8 to 10.2 and lies inside the
            ' main line.
            DXFEN.color = 2
            DXFEN.point.X = x1 - d
            DXFEN.point.Y = y1
            DXFEN.point1.X = x2 + d
            DXFEN.point1.Y = y2
            vDXF.AddLine(DXFEN)
            DXFEN.Clear()

            ' Four tick strokes follow, one up and one down from each endpoint, each d long. For a
            ' first point at (0, 50) this one goes from (0, 50) to (0, 60.2).
            DXFEN.color = 2
            DXFEN.point.X = x1
            DXFEN.point.Y = y1
            DXFEN.point1.X = x1
            DXFEN.point1.Y = y1 + d
            vDXF.AddLine(DXFEN)
            DXFEN.Clear()

            ' Downward tick at the first point, ending at y1 - d, which is 39.8 in the example
            ' above.
            DXFEN.color = 2
            DXFEN.point.X = x1
            DXFEN.point.Y = y1
            DXFEN.point1.X = x1
            DXFEN.point1.Y = y1 - d
            vDXF.AddLine(DXFEN)
            DXFEN.Clear()

            ' Upward tick at the second point, mirroring the first point's pair.
            DXFEN.color = 2
            DXFEN.point.X = x2
            DXFEN.point.Y = y2
            DXFEN.point1.X = x2
            DXFEN.point1.Y = y2 + d
            vDXF.AddLine(DXFEN)
            DXFEN.Clear()

            ' Downward tick at the second point, completing the 20.4-unit bar through that end.
            DXFEN.color = 2
            DXFEN.point.X = x2
            DXFEN.point.Y = y2
            DXFEN.point1.X = x2
            DXFEN.point1.Y = y2 - d
            vDXF.AddLine(DXFEN)
            DXFEN.Clear()

            ' No Clear follows the label, so DXFEN still holds the text and height values until
            ' the Clear that comes after EndBlock.
            DXFEN.color = 2
            ' Centering assumes 14 units per character and places half the string left of the
            ' midpoint. For text "250" between x = 0 and x = 200 the start is 100 - 3 / 2 * 14 =
            ' 79. Visual Basic's / is floating-point division, so odd lengths give half-character
            ' offsets instead of truncating. The 14 is not tied to the height of 12, so changing
            ' one does not adjust the other.
            DXFEN.point.X = (x1 + x2) / 2 - text.Length / 2 * 14
            ' The label is placed a fixed 30 units below the dimension line, for example at y = 20
            ' for a line at y = 50, lower than the tick ends at 39.8.
            DXFEN.point.Y = (y1 + y2) / 2 - 30
            DXFEN.text = text
            DXFEN.height = 12
            vDXF.AddText(DXFEN)

            ' Closes the block opened above. Every entity added from here on comes after this
            ' call, outside the BeginBlock and EndBlock pair.
            vDXF.EndBlock()

            'collect points for hatch
            'element rect
            p1 = New DXFPoint
            ' Sixteen filled triangles are now added around each endpoint. Each triangle has the
            ' endpoint as its first vertex and two neighbouring rim points about r away as the
            ' others. Four triangles per quadrant sweep upper-left, upper-right, lower-left and
            ' lower-right in turn. Together they fill a sixteen-sided polygon inscribed in the
            ' circle drawn earlier.
            DXFEN.Clear()
            ' Hatch color is computed through ColorToDXF from the .NET Yellow color instead of the
            ' raw number used for the outline entities.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            ' count is set to 1, and points gets exactly one inner ArrayList, at index 0, to which
            ' the three vertices are appended. The count and the number of inner lists are kept in
            ' step for every hatch below.
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            ' The center is appended first in every triangle, then two rim points in sweep order,
            ' so consecutive triangles share a rim point.
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1
            ' The top of the circle, straight above the center at distance r.
            p1.Y = y1 + r
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 2
            p1.Y = y1 + r - 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            ' style is set to 0 on every hatch in this method before it is added.
            DXFEN.style = 0
            ' First upper-left triangle: center, top of the circle, and (x1 - 2, y1 + 5.8), which
            ' lies about 6.13 from the center.
            vDXF.AddHatch(DXFEN)

            'arrowtolowerleft
            DXFEN.Clear()
            ' Continues from (x1 - 2, y1 + 5.8) to (x1 - 4, y1 + 4.5), about 6.02 from the center.
            ' Each triangle's rim edge starts where the previous one ended, so the fan leaves no
            ' gaps inside the polygon.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 2
            p1.Y = y1 + r - 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 4
            p1.Y = y1 + r - 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'upperrectangle
            DXFEN.Clear()
            ' Next step to (x1 - 5.5, y1 + 2.5), about 6.04 from the center.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 4
            p1.Y = y1 + r - 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 5.5
            p1.Y = y1 + 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtoupperleft
            DXFEN.Clear()
            ' Closes the upper-left quadrant at (x1 - r, y1), the leftmost point of the circle,
            ' which lies on the dimension line itself.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 5.5
            p1.Y = y1 + 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - r
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolower
            DXFEN.Clear()
            ' Upper-right quadrant: the same four triangles mirrored across the vertical through
            ' x1, using x offsets +2, +4, +5.5 and +r with unchanged heights.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1 + r
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 2
            p1.Y = y1 + r - 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerright
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 2
            p1.Y = y1 + r - 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 4
            p1.Y = y1 + r - 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtoupperright
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 4
            p1.Y = y1 + r - 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 5.5
            p1.Y = y1 + 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtoupper
            DXFEN.Clear()
            ' Last upper-right triangle, ending at (x1 + r, y1) on the dimension line. The top
            ' half of the first disc is now complete.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 5.5
            p1.Y = y1 + 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + r
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolower
            DXFEN.Clear()
            ' Lower-left quadrant: the upper-left triangles mirrored across the dimension line,
            ' with y offsets negated. For example, y1 - r + 0.3 gives y1 - 5.8 when r = 6.1.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1 - r
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 2
            p1.Y = y1 - r + 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerleft
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 2
            p1.Y = y1 - r + 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 4
            p1.Y = y1 - r + 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'lowerrectangle
            DXFEN.Clear()
            ' Third lower-left step to (x1 - 5.5, y1 - 2.5), the mirror of the upper-left point at
            ' (x1 - 5.5, y1 + 2.5).
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 4
            p1.Y = y1 - r + 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 5.5
            p1.Y = y1 - 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerleft
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - 5.5
            p1.Y = y1 - 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 - r
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolow
            DXFEN.Clear()
            ' Lower-right quadrant: both offsets negated relative to upper-left, sweeping from the
            ' bottom of the circle to (x1 + r, y1).
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1 - r
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 2
            p1.Y = y1 - r + 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerright
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 2
            p1.Y = y1 - r + 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 4
            p1.Y = y1 - r + 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'upperrectangle
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 4
            p1.Y = y1 - r + 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 5.5
            p1.Y = y1 - 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerright
            DXFEN.Clear()
            ' Sixteenth and last triangle around the first point; after this hatch the disc at
            ' (x1, y1) is fully covered.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x1
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + 5.5
            p1.Y = y1 - 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x1 + r
            p1.Y = y1
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'element rect
            DXFEN.Clear()
            ' The same sixteen triangles are repeated around (x2, y2), using identical offsets
            ' with x2 and y2 in place of x1 and y1. A change to the marker shape has to be made in
            ' both groups to keep the two ends alike. Because y2 equals y1 in this branch, all
            ' heights match the first group.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2 + r
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 2
            p1.Y = y2 + r - 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerleft
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 2
            p1.Y = y2 + r - 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 4
            p1.Y = y2 + r - 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'upperrectangle
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 4
            p1.Y = y2 + r - 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 5.5
            p1.Y = y2 + 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtoupperleft
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 5.5
            p1.Y = y2 + 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - r
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolower
            DXFEN.Clear()
            ' Upper-right quadrant of the second disc, with x offsets +2, +4, +5.5 and +r from x2.
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2 + r
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 2
            p1.Y = y2 + r - 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerright
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 2
            p1.Y = y2 + r - 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 4
            p1.Y = y2 + r - 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'upperrectangle
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 4
            p1.Y = y2 + r - 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 5.5
            p1.Y = y2 + 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtoupperright
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 5.5
            p1.Y = y2 + 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + r
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolower
            DXFEN.Clear()
            ' Lower-left quadrant of the second disc, starting from the bottom point (x2, y2 - r).
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2 - r
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 2
            p1.Y = y2 - r + 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerleft
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 2
            p1.Y = y2 - r + 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 4
            p1.Y = y2 - r + 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'lowerrectangle
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 4
            p1.Y = y2 - r + 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 5.5
            p1.Y = y2 - 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerleft
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - 5.5
            p1.Y = y2 - 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 - r
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolow
            DXFEN.Clear()
            ' Lower-right quadrant of the second disc, sweeping from (x2, y2 - r) toward (x2 + r,
            ' y2).
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2 - r
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 2
            p1.Y = y2 - r + 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerright
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 2
            p1.Y = y2 - r + 0.3
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 4
            p1.Y = y2 - r + 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'upperrectangle
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 4
            p1.Y = y2 - r + 1.6
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 5.5
            p1.Y = y2 - 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            vDXF.AddHatch(DXFEN)

            'arrowtolowerright
            DXFEN.Clear()
            DXFEN.color = DXF.DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
            DXFEN.count = 1
            DXFEN.points = New ArrayList
            DXFEN.points.Add(New ArrayList)
            p1 = New DXFPoint
            p1.X = x2
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + 5.5
            p1.Y = y2 - 2.5
            CType(DXFEN.points(0), ArrayList).Add(p1)
            p1 = New DXFPoint
            p1.X = x2 + r
            p1.Y = y2
            CType(DXFEN.points(0), ArrayList).Add(p1)
            DXFEN.style = 0
            ' Final hatch. A call that passes the y1 = y2 test adds nine outline entities inside
            ' the block (six lines, two circles, one text) and thirty-two hatches after it.
            vDXF.AddHatch(DXFEN)

        End If
    End Sub

End Class
