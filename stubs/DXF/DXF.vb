' Stand-in for the third-party DXF export component the drawing code calls (namespace DXF:
' DXFExport, DXFData, DXFPoint, DXFColors). It is a small ASCII DXF writer (R12 style: HEADER,
' TABLES, BLOCKS and ENTITIES sections) that a CAD reader opens. Entities are collected in memory
' and written by SaveToFile.
Imports System.Collections
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace DXF

    ''' <summary>AutoCAD Colour Index (ACI) numbers of the standard colours.</summary>
    Public Enum DXFColors
        ByBlock = 0
        Red = 1
        Yellow = 2
        Green = 3
        Cyan = 4
        Blue = 5
        Magenta = 6
        White = 7
        Gray = 8
        LightGray = 9
        ByLayer = 256
    End Enum

    ''' <summary>A 2D point of the drawing (Z stays 0).</summary>
    Public Class DXFPoint
        Public X As Double
        Public Y As Double
        Public Z As Double
    End Class

    ''' <summary>
    ''' The values of one entity: point (start, centre, corner or insertion point), point1 (end or
    ''' opposite corner), radius, startAngle/endAngle (degrees, counter-clockwise), text and height,
    ''' color (ACI), and for a hatch: points (an ArrayList of boundaries, each an ArrayList of
    ''' DXFPoint), count (number of boundaries) and style (Hatch_Style).
    ''' </summary>
    Public Class DXFData
        Public Enum Hatch_Style
            SolidHatchStyle = 0
            HorizontalHatchStyle = 1
            VerticalHatchStyle = 2
            ForwardDiagonalHatchStyle = 3
            BackwardDiagonalHatchStyle = 4
            CrossHatchStyle = 5
        End Enum

        Public point As New DXFPoint
        Public point1 As New DXFPoint
        Public color As Integer = DXFColors.ByLayer
        Public count As Integer
        Public style As Integer
        Public radius As Double
        Public startAngle As Double
        Public endAngle As Double
        Public height As Double
        Public text As String = ""
        Public points As ArrayList

        ''' <summary>Resets every value, so the next entity starts from nothing.</summary>
        Public Sub Clear()
            point = New DXFPoint
            point1 = New DXFPoint
            color = DXFColors.ByLayer
            count = 0
            style = 0
            radius = 0
            startAngle = 0
            endAngle = 0
            height = 0
            text = ""
            points = Nothing
        End Sub
    End Class

    ''' <summary>
    ''' Collects entities and writes them as an ASCII DXF file. Entities added between BeginBlock and
    ''' EndBlock go into a block definition, which is inserted once at the origin.
    ''' </summary>
    Public Class DXFExport
        ''' <summary>
        ''' Spacing of the lines of a patterned hatch (style other than SolidHatchStyle), in tenths of
        ''' a drawing unit: 80 draws a line every 8 units.
        ''' </summary>
        Public fOffset As Single = 50

        Private entities As New StringBuilder
        Private blocks As New StringBuilder
        Private currentBlock As StringBuilder
        Private blockCount As Integer

        Private ReadOnly Property Target() As StringBuilder
            Get
                If currentBlock Is Nothing Then Return entities
                Return currentBlock
            End Get
        End Property

        ''' <summary>The ACI number nearest to a colour.</summary>
        Public Shared Function ColorToDXF(ByVal c As System.Drawing.Color) As Integer
            Dim best As Integer = 7
            Dim bestDist As Double = Double.MaxValue
            For i As Integer = 1 To 255
                Dim p As System.Drawing.Color = AciColor(i)
                Dim d As Double = (CInt(p.R) - c.R) ^ 2 + (CInt(p.G) - c.G) ^ 2 + (CInt(p.B) - c.B) ^ 2
                If d < bestDist Then
                    bestDist = d
                    best = i
                End If
            Next
            Return best
        End Function

        ''' <summary>The RGB value of an ACI number (1-9 standard, 10-249 hue rings, 250-255 greys).</summary>
        Public Shared Function AciColor(ByVal index As Integer) As System.Drawing.Color
            Select Case index
                Case 1 : Return System.Drawing.Color.FromArgb(255, 0, 0)
                Case 2 : Return System.Drawing.Color.FromArgb(255, 255, 0)
                Case 3 : Return System.Drawing.Color.FromArgb(0, 255, 0)
                Case 4 : Return System.Drawing.Color.FromArgb(0, 255, 255)
                Case 5 : Return System.Drawing.Color.FromArgb(0, 0, 255)
                Case 6 : Return System.Drawing.Color.FromArgb(255, 0, 255)
                Case 7 : Return System.Drawing.Color.FromArgb(255, 255, 255)
                Case 8 : Return System.Drawing.Color.FromArgb(128, 128, 128)
                Case 9 : Return System.Drawing.Color.FromArgb(192, 192, 192)
                Case 10 To 249
                    Dim hue As Double = ((index - 10) \ 10) * 15.0
                    Dim shade As Integer = (index - 10) Mod 10
                    Dim value As Double = New Double() {1.0, 0.8, 0.6, 0.5, 0.3}(shade \ 2)
                    Dim sat As Double = If(shade Mod 2 = 0, 1.0, 0.5)
                    Return FromHsv(hue, sat, value)
                Case 250 To 255
                    Dim g As Integer = CInt(51 + (index - 250) * 40.8)
                    Return System.Drawing.Color.FromArgb(g, g, g)
            End Select
            Return System.Drawing.Color.Black
        End Function

        Private Shared Function FromHsv(ByVal h As Double, ByVal s As Double, ByVal v As Double) As System.Drawing.Color
            Dim c As Double = v * s
            Dim x As Double = c * (1 - Math.Abs((h / 60) Mod 2 - 1))
            Dim m As Double = v - c
            Dim r, g, b As Double
            Select Case CInt(Math.Floor(h / 60)) Mod 6
                Case 0 : r = c : g = x
                Case 1 : r = x : g = c
                Case 2 : g = c : b = x
                Case 3 : g = x : b = c
                Case 4 : r = x : b = c
                Case Else : r = c : b = x
            End Select
            Return System.Drawing.Color.FromArgb(CInt((r + m) * 255), CInt((g + m) * 255), CInt((b + m) * 255))
        End Function

        Private Shared Sub Pair(ByVal sb As StringBuilder, ByVal code As Integer, ByVal value As Object)
            Dim s As String
            If TypeOf value Is Double OrElse TypeOf value Is Single Then
                s = CDbl(value).ToString("0.0#####", CultureInfo.InvariantCulture)
            Else
                s = Convert.ToString(value, CultureInfo.InvariantCulture)
                ' The file is plain ASCII; other characters (Greek text) are written as \U+XXXX.
                Dim t As New StringBuilder
                For Each ch As Char In s
                    If AscW(ch) < 128 Then t.Append(ch) Else t.Append("\U+" & AscW(ch).ToString("X4"))
                Next
                s = t.ToString()
            End If
            sb.Append(code.ToString().PadLeft(3)).Append(vbCrLf).Append(s).Append(vbCrLf)
        End Sub

        Private Sub Head(ByVal kind As String, ByVal data As DXFData)
            Pair(Target, 0, kind)
            Pair(Target, 8, "0")
            Pair(Target, 62, data.color)
        End Sub

        Private Sub XY(ByVal x As Double, ByVal y As Double, Optional ByVal offset As Integer = 0)
            Pair(Target, 10 + offset, x)
            Pair(Target, 20 + offset, y)
            Pair(Target, 30 + offset, 0.0)
        End Sub

        Public Sub AddLine(ByVal data As DXFData)
            Head("LINE", data)
            XY(data.point.X, data.point.Y)
            XY(data.point1.X, data.point1.Y, 1)
        End Sub

        Public Sub AddCircle(ByVal data As DXFData)
            Head("CIRCLE", data)
            XY(data.point.X, data.point.Y)
            Pair(Target, 40, data.radius)
        End Sub

        Public Sub AddArc(ByVal data As DXFData)
            Head("ARC", data)
            XY(data.point.X, data.point.Y)
            Pair(Target, 40, data.radius)
            Pair(Target, 50, data.startAngle)
            Pair(Target, 51, data.endAngle)
        End Sub

        Public Sub AddText(ByVal data As DXFData)
            Head("TEXT", data)
            XY(data.point.X, data.point.Y)
            Pair(Target, 40, data.height)
            Pair(Target, 1, data.text)
        End Sub

        ''' <summary>A closed polyline through the corners point and point1.</summary>
        Public Sub AddRectangle(ByVal data As DXFData)
            Dim corners As New ArrayList
            For Each c As Double() In New Double()() {New Double() {data.point.X, data.point.Y}, New Double() {data.point1.X, data.point.Y}, New Double() {data.point1.X, data.point1.Y}, New Double() {data.point.X, data.point1.Y}}
                Dim p As New DXFPoint
                p.X = c(0)
                p.Y = c(1)
                corners.Add(p)
            Next
            Polyline(corners, data.color)
        End Sub

        Private Sub Polyline(ByVal pts As ArrayList, ByVal color As Integer)
            Pair(Target, 0, "POLYLINE")
            Pair(Target, 8, "0")
            Pair(Target, 62, color)
            Pair(Target, 66, 1)
            XY(0, 0)
            Pair(Target, 70, 1)
            For Each p As DXFPoint In pts
                Pair(Target, 0, "VERTEX")
                Pair(Target, 8, "0")
                XY(p.X, p.Y)
            Next
            Pair(Target, 0, "SEQEND")
            Pair(Target, 8, "0")
        End Sub

        ''' <summary>
        ''' A filled area. Each boundary is drawn as a closed polyline; a solid hatch fills it with
        ''' SOLID triangles (fanned from the first point), any other style with parallel lines spaced
        ''' fOffset / 10 apart (45 degrees, plus -45 degrees for CrossHatchStyle).
        ''' </summary>
        Public Sub AddHatch(ByVal data As DXFData)
            If data.points Is Nothing Then Exit Sub
            Dim n As Integer = data.points.Count
            If data.count > 0 AndAlso data.count < n Then n = data.count
            For b As Integer = 0 To n - 1
                Dim pts As ArrayList = CType(data.points(b), ArrayList)
                If pts Is Nothing OrElse pts.Count < 3 Then Continue For
                Polyline(pts, data.color)
                If data.style = DXFData.Hatch_Style.SolidHatchStyle Then
                    Dim p0 As DXFPoint = CType(pts(0), DXFPoint)
                    For i As Integer = 1 To pts.Count - 2
                        Dim p1 As DXFPoint = CType(pts(i), DXFPoint)
                        Dim p2 As DXFPoint = CType(pts(i + 1), DXFPoint)
                        Head("SOLID", data)
                        XY(p0.X, p0.Y)
                        XY(p1.X, p1.Y, 1)
                        XY(p2.X, p2.Y, 2)
                        XY(p2.X, p2.Y, 3)
                    Next
                Else
                    Dim spacing As Double = If(fOffset > 0, fOffset / 10.0, 5.0)
                    Select Case data.style
                        Case DXFData.Hatch_Style.HorizontalHatchStyle : PatternLines(pts, 0, spacing, data)
                        Case DXFData.Hatch_Style.VerticalHatchStyle : PatternLines(pts, 90, spacing, data)
                        Case DXFData.Hatch_Style.BackwardDiagonalHatchStyle : PatternLines(pts, -45, spacing, data)
                        Case DXFData.Hatch_Style.CrossHatchStyle
                            PatternLines(pts, 45, spacing, data)
                            PatternLines(pts, -45, spacing, data)
                        Case Else : PatternLines(pts, 45, spacing, data)
                    End Select
                End If
            Next
        End Sub

        ''' <summary>Lines at the given angle, spacing apart, clipped to the polygon (even-odd rule).</summary>
        Private Sub PatternLines(ByVal pts As ArrayList, ByVal angle As Double, ByVal spacing As Double, ByVal data As DXFData)
            Dim a As Double = angle * Math.PI / 180
            Dim ux As Double = Math.Cos(a), uy As Double = Math.Sin(a)
            ' (u, v): u along the hatch lines, v across them.
            Dim m As Integer = pts.Count
            Dim us(m - 1), vs(m - 1) As Double
            Dim vmin As Double = Double.MaxValue, vmax As Double = Double.MinValue
            For i As Integer = 0 To m - 1
                Dim p As DXFPoint = CType(pts(i), DXFPoint)
                us(i) = p.X * ux + p.Y * uy
                vs(i) = -p.X * uy + p.Y * ux
                vmin = Math.Min(vmin, vs(i))
                vmax = Math.Max(vmax, vs(i))
            Next
            Dim v As Double = Math.Ceiling(vmin / spacing) * spacing
            If v = vmin Then v += spacing
            Do While v < vmax
                Dim cuts As New ArrayList
                For i As Integer = 0 To m - 1
                    Dim j As Integer = (i + 1) Mod m
                    If (vs(i) <= v) <> (vs(j) <= v) Then
                        cuts.Add(us(i) + (v - vs(i)) * (us(j) - us(i)) / (vs(j) - vs(i)))
                    End If
                Next
                cuts.Sort()
                For k As Integer = 0 To cuts.Count - 2 Step 2
                    Dim u0 As Double = CDbl(cuts(k)), u1 As Double = CDbl(cuts(k + 1))
                    Head("LINE", data)
                    XY(u0 * ux - v * uy, u0 * uy + v * ux)
                    XY(u1 * ux - v * uy, u1 * uy + v * ux, 1)
                Next
                v += spacing
            Loop
        End Sub

        ''' <summary>Starts a block; an empty name gets a generated one.</summary>
        Public Sub BeginBlock(ByVal name As String)
            blockCount += 1
            If name Is Nothing OrElse name = "" Then name = "BLOCK" & blockCount
            currentBlock = New StringBuilder
            Pair(blocks, 0, "BLOCK")
            Pair(blocks, 8, "0")
            Pair(blocks, 2, name)
            Pair(blocks, 70, 0)
            Pair(blocks, 10, 0.0)
            Pair(blocks, 20, 0.0)
            Pair(blocks, 30, 0.0)
            Pair(blocks, 3, name)
            ' The insert goes where the block was begun, so the drawing keeps its order.
            Pair(entities, 0, "INSERT")
            Pair(entities, 8, "0")
            Pair(entities, 2, name)
            Pair(entities, 10, 0.0)
            Pair(entities, 20, 0.0)
            Pair(entities, 30, 0.0)
        End Sub

        Public Sub EndBlock()
            If currentBlock Is Nothing Then Exit Sub
            blocks.Append(currentBlock.ToString())
            Pair(blocks, 0, "ENDBLK")
            Pair(blocks, 8, "0")
            currentBlock = Nothing
        End Sub

        ''' <summary>Writes the drawing as an ASCII DXF file.</summary>
        Public Sub SaveToFile(ByVal fileName As String)
            If currentBlock IsNot Nothing Then EndBlock()
            Dim sb As New StringBuilder
            Pair(sb, 0, "SECTION")
            Pair(sb, 2, "HEADER")
            Pair(sb, 9, "$ACADVER")
            Pair(sb, 1, "AC1009")
            Pair(sb, 0, "ENDSEC")
            Pair(sb, 0, "SECTION")
            Pair(sb, 2, "TABLES")
            Pair(sb, 0, "TABLE")
            Pair(sb, 2, "LAYER")
            Pair(sb, 70, 1)
            Pair(sb, 0, "LAYER")
            Pair(sb, 2, "0")
            Pair(sb, 70, 0)
            Pair(sb, 62, 7)
            Pair(sb, 6, "CONTINUOUS")
            Pair(sb, 0, "ENDTAB")
            Pair(sb, 0, "ENDSEC")
            Pair(sb, 0, "SECTION")
            Pair(sb, 2, "BLOCKS")
            sb.Append(blocks.ToString())
            Pair(sb, 0, "ENDSEC")
            Pair(sb, 0, "SECTION")
            Pair(sb, 2, "ENTITIES")
            sb.Append(entities.ToString())
            Pair(sb, 0, "ENDSEC")
            Pair(sb, 0, "EOF")
            File.WriteAllText(fileName, sb.ToString(), Encoding.ASCII)
        End Sub
    End Class

End Namespace
