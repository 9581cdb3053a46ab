Option Strict Off
Option Explicit On
Imports System.io
Imports System.Math
Imports InputBoxWithDefaults
Imports ColumnDrawing
Imports DXF
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one horizontal dimension into vDXF. A block holds the measured line, a circle of
    ''' the local radius at each end, a longer line that runs past both ends, a vertical tick through each
    ''' end and the centred label. After the block come 32 yellow triangles, 16 per end, that fill
    ''' the end circles.
    ''' </summary>
    Private Sub HorDimLine(ByRef vDXF As DXFExport, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String)
        'this is procedure for drawing horizontal dimension lines

        Dim tmp As DXFData
        ' msize sets both how far the long line runs past each end and the half-height of each tick.
        ' radius sets the circle radius and the size of the yellow fill.
        Dim msize, radius As Double
        msize = 10.2
        ' radius is used in two ways: as the radius of both end circles, and as the axis corners of
        ' the yellow fill. The other fill corners are fixed literals (2, 4, 5.5, 0.3, 1.6, 2.5)
        ' that only lie near a circle of radius 6.1. If radius changes, those literals must be
        ' rescaled with it, or the fill will no longer match the circles.
        radius = 6.1
        ' The test is exact equality on Double. Y values that differ only by rounding make the
        ' call return without writing anything, not even an empty block. Because y1 = y2 from here
        ' on, y1 and y2 are interchangeable below.
        If y1 <> y2 Then
            Exit Sub
        End If
        ' hatchpoint is declared As Object, so its X and Y assignments are late bound under Option
        ' Strict Off. A misspelt member name here fails only at run time, not at compile time.
        Dim hatchpoint As Object ' hatch and selected point
        ' Everything from here to EndBlock, that is the lines, circles, ticks and label, is
        ' grouped into one block.
        vDXF.BeginBlock("") ' block name
        tmp = New DXFData
        tmp.color = 2
        ' The main line spans exactly the measured distance. The longer line added below overlaps
        ' it completely.
        tmp.point.X = x1 : tmp.point.Y = y1 : tmp.point1.X = x2 : tmp.point1.Y = y2 ' points left_low, right_up
        vDXF.AddLine(tmp) ' horizontal line
        tmp.Clear() ' clean the data for next object

        tmp.color = 2
        tmp.point.X = x1 : tmp.point.Y = y1 : tmp.radius = radius
        vDXF.AddCircle(tmp) ' left circle

        tmp.Clear() ' clean the data for next object
        tmp.color = 2
        tmp.point.X = x2 : tmp.point.Y = y2 : tmp.radius = radius
        vDXF.AddCircle(tmp) ' right circle

        tmp.Clear() ' clean the data for next object
        tmp.color = 2
        ' This second, longer line lies on the same y, from x1 - msize to x2 + msize, so it runs 10.2
        ' past each end. Example: x1 = 0, x2 = 100 gives a line from -10.2 to 110.2. This depends
        ' on x1 <= x2. With x1 > x2 the line falls inside the main one and shows no overshoot.
        tmp.point.X = x1 - msize : tmp.point.Y = y1 : tmp.point1.X = x2 + msize : tmp.point1.Y = y2 ' points left_low, right_up
        vDXF.AddLine(tmp) ' horizontal line


        tmp.Clear() ' clean the data for next object
        tmp.color = 2
        ' The ticks: each end gets one segment of length msize upwards and one downwards. Together
        ' they form a vertical mark 20.4 tall, centred on the end point.
        tmp.point.X = x1 : tmp.point.Y = y1 : tmp.point1.X = x1 : tmp.point1.Y = y1 + msize ' points left_low, right_up
        vDXF.AddLine(tmp) ' vertical line

        tmp.Clear() ' clean the data for next object
        tmp.color = 2
        tmp.point.X = x1 : tmp.point.Y = y1 : tmp.point1.X = x1 : tmp.point1.Y = y1 - msize ' points left_low, right_up
        vDXF.AddLine(tmp) ' vertical line

        tmp.Clear() ' clean the data for next object
        tmp.color = 2
        tmp.point.X = x2 : tmp.point.Y = y2 : tmp.point1.X = x2 : tmp.point1.Y = y2 + msize ' points left_low, right_up
        vDXF.AddLine(tmp) ' vertical line

        tmp.Clear()
        tmp.color = 2
        tmp.point.X = x2 : tmp.point.Y = y2 : tmp.point1.X = x2 : tmp.point1.Y = y2 - msize ' points left_low, right_up
        vDXF.AddLine(tmp) ' vertical line

        tmp.Clear() ' clean the data for next object
        tmp.color = 2
        ' The label is centred by allowing about 14 drawing units per character, and it sits 30
        ' below the line. Example: x1 = 0, x2 = 100 and text "250" give X = 50 - 3 / 2 * 14 = 29
        ' and Y = y1 - 30. An empty text starts exactly at the midpoint. text must not be Nothing,
        ' because its Length is read here.
        tmp.point.X = (x1 + x2) / 2 - text.Length / 2 * 14 : tmp.point.Y = (y1 + y2) / 2 - 30
        tmp.text = text
        tmp.height = 12
        vDXF.AddText(tmp) ' one row of text 
        ' All the hatches below are added after EndBlock, outside the BeginBlock/EndBlock pair.
        ' They are not grouped with the lines, circles and text above. Keep any new member of the
        ' dimension above this call if it must be in the block.
        vDXF.EndBlock()


        ' Each end point gets a fan of 16 solid triangles that all share the end point as one
        ' corner. Relative to that point, their outer corners run (0, radius), (±2, radius-0.3), (±4,
        ' radius-1.6), (±5.5, ±2.5) and (±radius, 0), mirrored below the line. With radius = 6.1 all of
        ' them lie 6.0 to 6.14 from the centre, so the fan fills a 16-sided disc inside the end
        ' circle. Each triangle starts on the outer corner where the previous one ended, which is
        ' what keeps the fill free of gaps. These first four fill the upper-left quarter around
        ' (x1, y1).
        hatchpoint = New DXFPoint
        tmp.Clear() ' clean the data for next object  ' left_low
        ' The fill colour comes from ColorToDXF, while the lines, circles and text are given the
        ' value 2 directly. Changing one does not change the other.
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        ' count gives the number of boundary lists held in points. Each hatch here has one list of
        ' three corners, so the two must be changed together.
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        ' This first outer corner, straight above the end point at distance radius, is also the first
        ' outer corner of the upper-right quarter.
        hatchpoint.X = x1 : hatchpoint.Y = y1 + radius
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 2 : hatchpoint.Y = y1 + radius - 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle


        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 2 : hatchpoint.Y = y1 + radius - 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 4 : hatchpoint.Y = y1 + radius - 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 4 : hatchpoint.Y = y1 + radius - 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 5.5 : hatchpoint.Y = y1 + 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 5.5 : hatchpoint.Y = y1 + 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        ' This closing corner lies on the line itself, at distance radius to the left. The last
        ' triangle of the lower-left quarter ends on the same point.
        hatchpoint.X = x1 - radius : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        ' Upper-right quarter around (x1, y1): the same offsets as the upper-left quarter, with x
        ' mirrored.
        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 : hatchpoint.Y = y1 + radius
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 2 : hatchpoint.Y = y1 + radius - 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 2 : hatchpoint.Y = y1 + radius - 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 4 : hatchpoint.Y = y1 + radius - 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 4 : hatchpoint.Y = y1 + radius - 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 5.5 : hatchpoint.Y = y1 + 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 5.5 : hatchpoint.Y = y1 + 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + radius : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle
        ' Lower-left quarter around (x1, y1): the upper-left offsets with the y offsets negated.
        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 : hatchpoint.Y = y1 - radius
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 2 : hatchpoint.Y = y1 - radius + 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle


        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 2 : hatchpoint.Y = y1 - radius + 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 4 : hatchpoint.Y = y1 - radius + 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 4 : hatchpoint.Y = y1 - radius + 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 5.5 : hatchpoint.Y = y1 - 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle


        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - 5.5 : hatchpoint.Y = y1 - 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 - radius : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        ' Lower-right quarter around (x1, y1), with both x and y mirrored from the upper-left.
        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 : hatchpoint.Y = y1 - radius
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 2 : hatchpoint.Y = y1 - radius + 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle


        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 2 : hatchpoint.Y = y1 - radius + 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 4 : hatchpoint.Y = y1 - radius + 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 4 : hatchpoint.Y = y1 - radius + 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 5.5 : hatchpoint.Y = y1 - 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x1 : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + 5.5 : hatchpoint.Y = y1 - 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x1 + radius : hatchpoint.Y = y1
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        ' The same 16 triangles around (x2, y2), in the same quarter order: upper-left,
        ' upper-right, lower-left, lower-right.
        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 : hatchpoint.Y = y2 + radius
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 2 : hatchpoint.Y = y2 + radius - 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle


        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 2 : hatchpoint.Y = y2 + radius - 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 4 : hatchpoint.Y = y2 + radius - 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 4 : hatchpoint.Y = y2 + radius - 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 5.5 : hatchpoint.Y = y2 + 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 5.5 : hatchpoint.Y = y2 + 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - radius : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        ' Upper-right quarter around (x2, y2).
        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 : hatchpoint.Y = y2 + radius
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 2 : hatchpoint.Y = y2 + radius - 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle


        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 2 : hatchpoint.Y = y2 + radius - 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 4 : hatchpoint.Y = y2 + radius - 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 4 : hatchpoint.Y = y2 + radius - 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 5.5 : hatchpoint.Y = y2 + 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 5.5 : hatchpoint.Y = y2 + 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + radius : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle
        ' Lower-left quarter around (x2, y2).
        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 : hatchpoint.Y = y2 - radius
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 2 : hatchpoint.Y = y2 - radius + 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle


        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 2 : hatchpoint.Y = y2 - radius + 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 4 : hatchpoint.Y = y2 - radius + 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 4 : hatchpoint.Y = y2 - radius + 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 5.5 : hatchpoint.Y = y2 - 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - 5.5 : hatchpoint.Y = y2 - 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 - radius : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        ' Lower-right quarter around (x2, y2).
        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 : hatchpoint.Y = y2 - radius
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 2 : hatchpoint.Y = y2 - radius + 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle


        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 2 : hatchpoint.Y = y2 - radius + 0.3
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 4 : hatchpoint.Y = y2 - radius + 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 4 : hatchpoint.Y = y2 - radius + 1.6
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 5.5 : hatchpoint.Y = y2 - 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle

        tmp.Clear() ' clean the data for next object  ' left_low
        tmp.color = DXFExport.ColorToDXF(System.Drawing.Color.Yellow)
        tmp.count = 1 ' one hatch border
        tmp.points = New ArrayList
        tmp.points.Add(New ArrayList)
        hatchpoint = New DXFPoint
        hatchpoint.X = x2 : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + 5.5 : hatchpoint.Y = y2 - 2.5
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        hatchpoint = New DXFPoint

        hatchpoint.X = x2 + radius : hatchpoint.Y = y2
        CType(tmp.points.Item(0), ArrayList).Add(hatchpoint)
        tmp.style = 0 ' solid hatch
        vDXF.AddHatch(tmp) ' hatch of triangle
    End Sub

End Class
