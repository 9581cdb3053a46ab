' Writes a vertical dimension into a DXF export that the caller passes in. It draws a shaft
' between two points with the same X, a circle and three tick arms at each end, and a label to the
' left of the midpoint. The shaft, circles, ticks and label all go between one BeginBlock and
' EndBlock pair, so they form a single block. After the block is closed, each end circle is filled
' with sixteen solid yellow triangles fanned around its centre, thirty-two hatches in all. No form
' fields are read or written; every value comes from the arguments and two local constants.
Imports EvlaVo.CBeam
Imports UILibrary.CUILibrary
Imports DXF
Imports DXF.DXFExport
Imports System.Drawing.Drawing2D
Imports System.Math
Imports EvlaVo
Imports LicenseValidator


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Emits nothing unless both points share the same X. vDXF is passed ByRef, but only its
    ''' methods are called, and the reference is never reassigned. text must not be Nothing, because
    ''' its Length sets the label offset. The vertical tick arms stick out past the shaft only when
    ''' y1 is below y2; with the points the other way round they lie back along the shaft.
    ''' </summary>
    Private Sub VerDimLine(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        ' The comparison is exact, so X values that differ only by rounding skip the whole
        ' dimension, including the block and the fills.
        If x1 <> x2 Then
            Exit Sub
        End If
        ' Length of every tick arm, measured from the end point.
        Dim dist As Double = 10.2
        ' Radius of both end circles; the fill triangles below also use it as the distance of
        ' their on-axis vertices from the centre.
        Dim a As Double = 6.1
        vDXF.BeginBlock("")
        ' One DXFData instance is reused for every entity in the method: it is filled, added, then
        ' Clear is called before the fields for the next entity are set.
        Dim vObj As New DXFData
        vObj.color = 2
        vObj.point.X = x1
        vObj.point.Y = y1
        vObj.point1.X = x2
        vObj.point1.Y = y2
        ' Shaft of the dimension, from the first point straight to the second.
        vDXF.AddLine(vObj)
        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x1
        vObj.point.Y = y1
        ' Circle of radius a around the first end point; the same circle is drawn around the
        ' second end next.
        vObj.radius = a
        vDXF.AddCircle(vObj)
        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x2
        vObj.point.Y = y2
        vObj.radius = a
        vDXF.AddCircle(vObj)
        vObj.Clear()
        'Засечки
        vObj.color = 2
        ' Each end gets three arms of length dist: left and right at both ends, plus down at the
        ' first point and up at the second. With x1 = x2 = 100, y1 = 0, y2 = 200 the arms reach
        ' (89.8, 0), (110.2, 0), (100, -10.2) and (100, 210.2), (89.8, 200), (110.2, 200).
        vObj.point.X = x1
        vObj.point.Y = y1
        vObj.point1.X = x1 - dist
        vObj.point1.Y = y1
        vDXF.AddLine(vObj)
        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x1
        vObj.point.Y = y1
        vObj.point1.X = x1 + dist
        vObj.point1.Y = y1
        vDXF.AddLine(vObj)
        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x1
        vObj.point.Y = y1
        vObj.point1.X = x1
        ' The only downward arm, and it belongs to the first point, which is why that point has to
        ' be the lower one for the arm to point away from the shaft.
        vObj.point1.Y = y1 - dist
        vDXF.AddLine(vObj)
        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x2
        vObj.point.Y = y2
        vObj.point1.X = x2
        ' The only upward arm, at the second point, mirroring the downward arm at the first.
        vObj.point1.Y = y2 + dist
        vDXF.AddLine(vObj)
        vObj.Clear()
        vObj.color = 2
        vObj.point.X = x2
        vObj.point.Y = y2
        vObj.point1.X = x2 - dist
        vObj.point1.Y = y2
        vDXF.AddLine(vObj)
        vObj.Clear()

        vObj.color = 2
        vObj.point.X = x2
        vObj.point.Y = y2
        vObj.point1.X = x2 + dist
        vObj.point1.Y = y2
        vDXF.AddLine(vObj)
        vObj.Clear()


        vObj.color = 2
        ' The label's X is moved left of the shaft by 10 plus 10 per character, so longer text
        ' starts further left. For example, x1 = x2 = 100 with text "250" gives X = 100 - 10 - 3 *
        ' 10 = 60, at the vertical midpoint of the two points.
        vObj.point.X = (x1 + x2) / 2 - 10 - text.Length * 10
        vObj.point.Y = (y1 + y2) / 2
        vObj.text = text
        vObj.height = 12

        vDXF.AddText(vObj)
        ' Closes the block; every hatch added after this line lies outside it.
        vDXF.EndBlock()

        'Оформление пределов

        Dim b As Object = New DXFPoint
        vObj.Clear()
        ' Each hatch is one triangle. Its colour comes from Color.Yellow through ColorToDXF,
        ' unlike the numeric colour used inside the block. count = 1 matches the single inner
        ' ArrayList holding the boundary, and the circle centre is always the first of the three
        ' vertices.
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        ' points holds plain Objects, so the inner list has to be cast back to ArrayList before
        ' each vertex is appended.
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1
        b.Y = y1 + a
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        ' The outer vertices lie close to the circle of radius a. (x1-2, y1+5.8) is about 6.13
        ' from the centre, (x1-4, y1+4.5) about 6.02, and (x1-5.5, y1+2.5) about 6.04, so the fan
        ' follows the circle with short chords.
        b.X = x1 - 2
        b.Y = y1 + a - 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        ' Consecutive triangles share an edge. This one starts where the previous one ended, at
        ' (x1-2, y1+a-0.3), so the four triangles running from (x1, y1+a) round to (x1-a, y1)
        ' cover the upper-left quarter without gaps.
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 2
        b.Y = y1 + a - 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 4
        b.Y = y1 + a - 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 4
        b.Y = y1 + a - 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 5.5
        b.Y = y1 + 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 5.5
        b.Y = y1 + 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - a
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        ' Upper-right quarter of the first circle: the same four triangles mirrored in X, running
        ' from straight up round to (x1+a, y1).
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1
        b.Y = y1 + a
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 2
        b.Y = y1 + a - 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 2
        b.Y = y1 + a - 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 4
        b.Y = y1 + a - 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 4
        b.Y = y1 + a - 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 5.5
        b.Y = y1 + 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)


        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 5.5
        b.Y = y1 + 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + a
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)


        ' Lower-left quarter: the upper-left offsets mirrored in Y, so the signs on a, 0.3, 1.6
        ' and 2.5 are flipped.
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1
        b.Y = y1 - a
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 2
        b.Y = y1 - a + 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 2
        b.Y = y1 - a + 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 4
        b.Y = y1 - a + 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 4
        b.Y = y1 - a + 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 5.5
        b.Y = y1 - 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - 5.5
        b.Y = y1 - 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 - a
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        ' Lower-right quarter, the last four of the sixteen triangles that fill the first circle.
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1
        b.Y = y1 - a
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 2
        b.Y = y1 - a + 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 2
        b.Y = y1 - a + 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 4
        b.Y = y1 - a + 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 4
        b.Y = y1 - a + 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 5.5
        b.Y = y1 - 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x1
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + 5.5
        b.Y = y1 - 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x1 + a
        b.Y = y1
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        ' The same sixteen triangles are repeated around (x2, y2) in the same quarter order:
        ' upper-left, upper-right, lower-left, lower-right. Any change to the vertex offsets has
        ' to be made in both halves, or the two end circles will be filled differently.
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2
        b.Y = y2 + a
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 2
        b.Y = y2 + a - 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 2
        b.Y = y2 + a - 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 4
        b.Y = y2 + a - 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 4
        b.Y = y2 + a - 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 5.5
        b.Y = y2 + 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 5.5
        b.Y = y2 + 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - a
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        ' Upper-right quarter of the second circle, mirrored in X from the upper-left one.
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2
        b.Y = y2 + a
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 2
        b.Y = y2 + a - 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 2
        b.Y = y2 + a - 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 4
        b.Y = y2 + a - 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 4
        b.Y = y2 + a - 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 5.5
        b.Y = y2 + 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)


        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 5.5
        b.Y = y2 + 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + a
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        ' Lower-left quarter of the second circle, with the Y offsets below the centre.
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2
        b.Y = y2 - a
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 2
        b.Y = y2 - a + 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 2
        b.Y = y2 - a + 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 4
        b.Y = y2 - a + 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 4
        b.Y = y2 - a + 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 5.5
        b.Y = y2 - 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - 5.5
        b.Y = y2 - 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 - a
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        ' Lower-right quarter of the second circle, starting from straight down at (x2, y2-a).
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2
        b.Y = y2 - a
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 2
        b.Y = y2 - a + 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)

        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 2
        b.Y = y2 - a + 0.3
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 4
        b.Y = y2 - a + 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 4
        b.Y = y2 - a + 1.6
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 5.5
        b.Y = y2 - 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)
        ' Last triangle of the whole fill, closing the fan from (x2+5.5, y2-2.5) back onto the
        ' horizontal axis at (x2+a, y2).
        vObj.Clear()
        vObj.color = DXFExport.ColorToDXF(Color.Yellow)
        vObj.count = 1
        vObj.points = New ArrayList
        vObj.points.Add(New ArrayList)
        b = New DXFPoint
        b.X = x2
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + 5.5
        b.Y = y2 - 2.5
        CType(vObj.points(0), ArrayList).Add(b)
        b = New DXFPoint
        b.X = x2 + a
        b.Y = y2
        CType(vObj.points(0), ArrayList).Add(b)
        vObj.style = 0
        vDXF.AddHatch(vObj)


    End Sub

#End Region

End Class
