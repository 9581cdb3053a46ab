' Builds DXF entities for an I-shaped cross-section centred on a given point, in two orientations.
' Column1 lays the overall extent h along X with upright flanges and wraps its entities in a block
' opened with BeginBlock and closed with EndBlock. Column2 lays h along Y with horizontal flanges
' and opens no block, so its entities go wherever the exporter is currently writing. Both reuse
' one DXFData record for every entity, draw the outline as lines plus four quarter-circle fillet
' arcs, and then fill the two flanges and the web with yellow hatches. Points are late-bound
' Objects, which needs Option Strict Off.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "DXF Begin Block"
    ''' <summary>
    ''' From the code, h is the extent along X, b the extent along Y, tw the web thickness, tf the
    ''' flange thickness and r the fillet radius, all centred on (x, y); vDXF is only appended to.
    ''' </summary>
    Private Sub Column1(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal x As Double, ByVal y As Double)
        Dim vDxfD As New DXF.DXFData

        ' Opens the block that the EndBlock at the end of this method closes, so every line, arc
        ' and hatch below belongs to it.
        vDXF.BeginBlock("")
        vDxfD.Clear()
        vDxfD.color = 2
        ' The two web edges at y ± tw/2 stop r short of each flange's inner face so the fillet
        ' arcs can join them; with h=300, tf=15, r=20, x=0 they run from -115 to 115.
        vDxfD.point.X = x - (h / 2) + tf + r
        vDxfD.point.Y = y + (tw / 2)
        vDxfD.point1.X = x + (h / 2) - tf - r
        vDxfD.point1.Y = y + (tw / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x - (h / 2) + tf + r
        vDxfD.point.Y = y - (tw / 2)
        vDxfD.point1.X = x + (h / 2) - tf - r
        vDxfD.point1.Y = y - (tw / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        ' The outer faces of the flanges span the full height b.
        vDxfD.point.X = x - (h / 2)
        vDxfD.point.Y = y + (b / 2)
        vDxfD.point1.X = x - (h / 2)
        vDxfD.point1.Y = y - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x + (h / 2)
        vDxfD.point.Y = y + (b / 2)
        vDxfD.point1.X = x + (h / 2)
        vDxfD.point1.Y = y - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        ' Short caps of length tf close the top and bottom of the left flange.
        vDxfD.point.X = x - (h / 2)
        vDxfD.point.Y = y + (b / 2)
        vDxfD.point1.X = x - (h / 2) + tf
        vDxfD.point1.Y = y + (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x - (h / 2)
        vDxfD.point.Y = y - (b / 2)
        vDxfD.point1.X = x - (h / 2) + tf
        vDxfD.point1.Y = y - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        ' x - (h/2) + h - tf reduces to x + h/2 - tf and the other end to x + h/2, giving the caps
        ' of the right flange.
        vDxfD.point.X = x - (h / 2) + h - tf
        vDxfD.point.Y = y + (b / 2)
        vDxfD.point1.X = x - (h / 2) + tf + h - tf
        vDxfD.point1.Y = y + (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x - (h / 2) + h - tf
        vDxfD.point.Y = y - (b / 2)
        vDxfD.point1.X = x - (h / 2) + tf + h - tf
        vDxfD.point1.Y = y - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        ' The left flange's inner face is split around the web, leaving a gap of tw + 2r for the
        ' fillets; with b=150, tw=10, r=20, y=0 the upper piece runs from 75 down to 25.
        vDxfD.point.X = x - (h / 2) + tf
        vDxfD.point.Y = y + (b / 2)
        vDxfD.point1.X = x - (h / 2) + tf
        vDxfD.point1.Y = y + (tw / 2) + r
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x - (h / 2) + tf
        ' Reduces to y - tw/2 - r, and point1.Y to y - b/2, so this is the lower piece of the same
        ' face, for example -25 to -75.
        vDxfD.point.Y = y + (b / 2) - (tw / 2) - (b / 2) - r
        vDxfD.point1.X = x - (h / 2) + tf
        vDxfD.point1.Y = y + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        ' x - (h/2) + tf - 2*tf + h reduces to x + h/2 - tf, the right flange's inner face, split
        ' the same way.
        vDxfD.point.X = x - (h / 2) + tf - (2 * tf) + h
        vDxfD.point.Y = y + (b / 2)
        vDxfD.point1.X = x - (h / 2) + tf - (2 * tf) + h
        vDxfD.point1.Y = y + (tw / 2) + r
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x - (h / 2) + tf - (2 * tf) + h
        vDxfD.point.Y = y + (b / 2) - (tw / 2) - (b / 2) - r
        vDxfD.point1.X = x - (h / 2) + tf - (2 * tf) + h
        vDxfD.point1.Y = y + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        ' Each fillet centre sits r away from both the flange face and the web edge, so its
        ' quarter arc meets both line ends; with the numbers above the centre is (-115, 25).
        ' Angles are read counterclockwise as in DXF, so 270 to 0 below still spans 90 degrees.
        vDxfD.point.X = x - (h / 2) + tf + r
        vDxfD.point.Y = y + (tw / 2) + r
        vDxfD.startAngle = 180
        vDxfD.endAngle = 270
        vDxfD.radius = r
        vDXF.AddArc(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x - (h / 2) + tf + r
        vDxfD.point.Y = y - (tw / 2) - r
        vDxfD.startAngle = 90
        vDxfD.endAngle = 180
        vDxfD.radius = r
        vDXF.AddArc(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x + (h / 2) - tf - r
        vDxfD.point.Y = y - (tw / 2) - r
        vDxfD.startAngle = 0
        vDxfD.endAngle = 90
        vDxfD.radius = r
        vDXF.AddArc(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.X = x + (h / 2) - tf - r
        vDxfD.point.Y = y + (tw / 2) + r
        vDxfD.startAngle = 270
        vDxfD.endAngle = 0
        vDxfD.radius = r
        vDXF.AddArc(vDxfD)

        ' Declared as Object, so the X and Y assignments below are resolved late.
        Dim vPt As Object = New DXF.DXFPoint

        vDxfD.Clear()
        vDxfD.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        ' count = 1 and a single inner ArrayList give each hatch one boundary loop; its four
        ' corners are added in order around the rectangle.
        vDxfD.count = 1
        vDxfD.points = New ArrayList

        vDxfD.points.Add(New ArrayList)
        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2)
        vPt.Y = y + (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2) + tf
        vPt.Y = y + (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2) + tf
        vPt.Y = y - (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2)
        vPt.Y = y - (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vDxfD.style = 5
        ' fOffset is a property of the exporter, not of the record, so vDxfD.Clear does not reset
        ' it; it is assigned again before each hatch.
        vDXF.fOffset = 80
        vDXF.AddHatch(vDxfD)

        vDxfD.Clear()
        vDxfD.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vDxfD.count = 1
        vDxfD.points = New ArrayList

        vDxfD.points.Add(New ArrayList)
        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2) + h - tf
        vPt.Y = y + (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2) + tf + h - tf
        vPt.Y = y + (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2) + tf + h - tf
        vPt.Y = y - (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2) + h - tf
        vPt.Y = y - (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vDxfD.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vDxfD)

        vDxfD.Clear()
        vDxfD.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vDxfD.count = 1
        vDxfD.points = New ArrayList

        vDxfD.points.Add(New ArrayList)
        vPt = New DXF.DXFPoint
        ' The +r - r terms cancel, so the web hatch spans x ± (h/2 - tf) by y ± tw/2. The fillet
        ' areas between the web edges and the arcs lie outside it and stay unfilled.
        vPt.X = x - (h / 2) + tf + r - r
        vPt.Y = y + (tw / 2) + r - r
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x - (h / 2) + tf + r - r
        vPt.Y = y - (tw / 2) - r + r
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x + (h / 2) - tf - r + r
        vPt.Y = y - (tw / 2) - r + r
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.X = x + (h / 2) - tf - r + r
        vPt.Y = y + (tw / 2) + r - r
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vDxfD.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vDxfD)

        ' Closes the block opened at the start; nothing is added after it.
        vDXF.EndBlock()
    End Sub
    ''' <summary>
    ''' y comes before x in this signature, unlike Column1, so positional callers must pass the
    ''' centre's Y first. The shape is Column1 turned a quarter turn, with h along Y and b along X,
    ''' and no block is opened here.
    ''' </summary>
    Private Sub Column2(ByRef vDXF As DXF.DXFExport, ByVal h As Double, ByVal b As Double, ByVal tw As Double, ByVal tf As Double, ByVal r As Double, ByVal y As Double, ByVal x As Double)
        Dim vDxfD As New DXF.DXFData

        vDxfD.Clear()
        vDxfD.color = 2
        ' The web edges are vertical at x ± tw/2 and stop r short of each flange's inner face.
        vDxfD.point.Y = y - (h / 2) + tf + r
        vDxfD.point.X = x + (tw / 2)
        vDxfD.point1.Y = y + (h / 2) - tf - r
        vDxfD.point1.X = x + (tw / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2) + tf + r
        vDxfD.point.X = x - (tw / 2)
        vDxfD.point1.Y = y + (h / 2) - tf - r
        vDxfD.point1.X = x - (tw / 2)
        vDXF.AddLine(vDxfD)

        ' Outer faces of the bottom and top flanges span the full width b.
        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2)
        vDxfD.point.X = x + (b / 2)
        vDxfD.point1.Y = y - (h / 2)
        vDxfD.point1.X = x - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y + (h / 2)
        vDxfD.point.X = x + (b / 2)
        vDxfD.point1.Y = y + (h / 2)
        vDxfD.point1.X = x - (b / 2)
        vDXF.AddLine(vDxfD)

        ' Caps of height tf close each end of the bottom flange; the next pair does the same for
        ' the top flange, whose expressions reduce to y + h/2 - tf and y + h/2.
        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2)
        vDxfD.point.X = x + (b / 2)
        vDxfD.point1.Y = y - (h / 2) + tf
        vDxfD.point1.X = x + (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2)
        vDxfD.point.X = x - (b / 2)
        vDxfD.point1.Y = y - (h / 2) + tf
        vDxfD.point1.X = x - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2) + h - tf
        vDxfD.point.X = x + (b / 2)
        vDxfD.point1.Y = y - (h / 2) + tf + h - tf
        vDxfD.point1.X = x + (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2) + h - tf
        vDxfD.point.X = x - (b / 2)
        vDxfD.point1.Y = y - (h / 2) + tf + h - tf
        vDxfD.point1.X = x - (b / 2)
        vDXF.AddLine(vDxfD)

        ' The bottom flange's inner face runs from x + b/2 in to x + tw/2 + r, leaving room for
        ' the fillet.
        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2) + tf
        vDxfD.point.X = x + (b / 2)
        vDxfD.point1.Y = y - (h / 2) + tf
        vDxfD.point1.X = x + (tw / 2) + r
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2) + tf
        ' Reduces to x - tw/2 - r, and point1.X to x - b/2, so this is the left piece of the same
        ' face.
        vDxfD.point.X = x + (b / 2) - (tw / 2) - (b / 2) - r
        vDxfD.point1.Y = y - (h / 2) + tf
        vDxfD.point1.X = x + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        ' y - (h/2) + tf - 2*tf + h reduces to y + h/2 - tf, the top flange's inner face, split
        ' the same way.
        vDxfD.point.Y = y - (h / 2) + tf - (2 * tf) + h
        vDxfD.point.X = x + (b / 2)
        vDxfD.point1.Y = y - (h / 2) + tf - (2 * tf) + h
        vDxfD.point1.X = x + (tw / 2) + r
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2) + tf - (2 * tf) + h
        vDxfD.point.X = x + (b / 2) - (tw / 2) - (b / 2) - r
        vDxfD.point1.Y = y - (h / 2) + tf - (2 * tf) + h
        vDxfD.point1.X = x + (tw / 2) - (tw / 2) - (b / 2)
        vDXF.AddLine(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        ' Fillet centres are offset r from both the web edge and the flange face. The pairs
        ' 180-270, 270-0, 0-90 and 90-180 each turn counterclockwise through one quarter, from the
        ' web edge into the flange face.
        vDxfD.point.Y = y - (h / 2) + tf + r
        vDxfD.point.X = x + (tw / 2) + r
        vDxfD.startAngle = 180
        vDxfD.endAngle = 270
        vDxfD.radius = r
        vDXF.AddArc(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y - (h / 2) + tf + r
        vDxfD.point.X = x - (tw / 2) - r
        vDxfD.startAngle = 270
        vDxfD.endAngle = 0
        vDxfD.radius = r
        vDXF.AddArc(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y + (h / 2) - tf - r
        vDxfD.point.X = x - (tw / 2) - r
        vDxfD.startAngle = 0
        vDxfD.endAngle = 90
        vDxfD.radius = r
        vDXF.AddArc(vDxfD)

        vDxfD.Clear()
        vDxfD.color = 2
        vDxfD.point.Y = y + (h / 2) - tf - r
        vDxfD.point.X = x + (tw / 2) + r
        vDxfD.startAngle = 90
        vDxfD.endAngle = 180
        vDxfD.radius = r
        vDXF.AddArc(vDxfD)

        Dim vPt As Object = New DXF.DXFPoint

        ' The first hatch fills the top flange, from y + h/2 - tf to y + h/2; the next fills the
        ' bottom flange.
        vDxfD.Clear()
        vDxfD.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vDxfD.count = 1
        vDxfD.points = New ArrayList

        vDxfD.points.Add(New ArrayList)
        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2) + h - tf
        vPt.X = x - (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2) + h - tf
        vPt.X = x + (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2) + tf + h - tf
        vPt.X = x + (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2) + tf + h - tf
        vPt.X = x - (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vDxfD.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vDxfD)

        vDxfD.Clear()
        vDxfD.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vDxfD.count = 1
        vDxfD.points = New ArrayList

        vDxfD.points.Add(New ArrayList)
        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2)
        vPt.X = x - (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2)
        vPt.X = x + (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2) + tf
        vPt.X = x + (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2) + tf
        vPt.X = x - (b / 2)
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vDxfD.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vDxfD)


        vDxfD.color = DXF.DXFExport.ColorToDXF(Color.Yellow)
        vDxfD.count = 1
        vDxfD.points = New ArrayList

        vDxfD.points.Add(New ArrayList)
        vPt = New DXF.DXFPoint
        ' The +r and -r terms cancel, so the web hatch corners are x ± tw/2 and y ± (h/2 - tf),
        ' running from flange face to flange face without covering the fillets.
        vPt.Y = y + (h / 2) - tf - r + r
        vPt.X = x + (tw / 2) + r - r
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2) + tf + r - r
        vPt.X = x + (tw / 2) + r - r
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y - (h / 2) + tf + r - r
        vPt.X = x - (tw / 2) - r + r
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vPt = New DXF.DXFPoint
        vPt.Y = y + (h / 2) - tf - r + r
        vPt.X = x - (tw / 2) - r + r
        CType(vDxfD.points(0), ArrayList).Add(vPt)

        vDxfD.style = 5
        vDXF.fOffset = 80
        vDXF.AddHatch(vDxfD)

    End Sub
#End Region

End Class
