' Draws one bolt assembly for DXF export as rectangles, lines and arcs. Every point is worked out
' in a local frame around two anchors and then passed through Transform_x and Transform_y with xc
' and yc. Form1's Bolt3 builds an upper stack on (x, y): a rectangle tw_bolt high, then a nut
' tn_bolt high outlined by six arcs, a top line and four edge lines, then a zigzag profile with
' slanted and short strokes above that nut. It builds a matching lower stack under (x1, y1) with a
' nut th_bolt high, and joins the two stacks with shank lines from y to y1. Arc radii and all
' profile and stroke sizes come from an If chain on Connection.Data.Bolts.Type, while every other
' size arrives as a parameter. One DXFData object is cleared, filled and handed to vDXF once per
' entity, so entities are added in the order the blocks appear.
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds every entity to vDXF and returns nothing. x and y anchor the upper stack, which grows
    ''' upward from y, and x1 and y1 anchor the lower stack, which grows downward from y1, so the
    ''' drawing only reads as one bolt when y1 lies below y. d_bolt is the distance between the two
    ''' shank lines, dn_bolt sets the nut's horizontal offsets, dw_bolt and tw_bolt size both
    ''' rectangles, tn_bolt is the upper nut height and th_bolt the lower one. xc and yc are never
    ''' used directly; they only travel into each Transform_x and Transform_y call.
    ''' </summary>
    Private Sub Bolt3(ByRef vDXF As DXF.DXFExport, ByVal dw_bolt As Double, ByVal dn_bolt As Double, ByVal d_bolt As Double, ByVal tw_bolt As Double, ByVal tn_bolt As Double, ByVal th_bolt As Double, ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal xc As Double, ByVal yc As Double)
        'bolt
        Dim L_DY1 As Double
        Dim L_DY6 As Double
        Dim L_DY7 As Double
        Dim L_DX8 As Double
        Dim L_DY8 As Double
        Dim L_DX9 As Double
        Dim L_DY9 As Double
        Dim WELD_LENGTH As Double
        Dim R_DY1 As Double
        Dim R_DX2 As Double
        Dim R_DY2 As Double
        Dim L_DX2 As Double
        Dim R_DX3 As Double
        Dim R_DY3 As Double
        Dim R_DY4 As Double
        Dim R_DX5 As Double
        Dim R_DY5 As Double
        Dim R_DX6 As Double
        Dim R_DY6 As Double
        Dim R_DY7 As Double
        Dim R_DX8 As Double
        Dim R_DY8 As Double
        Dim L_DY2 As Double
        Dim R_DX9 As Double
        Dim R_DY9 As Double
        ' T_DX1, T_DX2 and T_DY place a small open wedge of two lines that starts T_DX1 to the
        ' right of the eighth left vertex.
        Dim T_DX1 As Double
        Dim T_DX2 As Double
        Dim T_DY As Double
        ' H1_DX to H6_DY size the slanted strokes drawn from left-edge vertices toward the right.
        ' The H3/H4 and H5/H6 values each build a pair of parallel strokes.
        Dim H5_DX As Double
        Dim H5_DY As Double
        Dim H6_DY As Double
        Dim H3_DX As Double
        Dim H3_DY As Double
        Dim L_DX3 As Double
        Dim H4_DY As Double
        Dim H1_DX As Double
        Dim H2_DX As Double
        ' RH_DX is the common inward length of the short strokes drawn from right-edge vertices.
        ' RH_Y1 to RH_Y5 are their end heights measured from the nut top itself, not running sums,
        ' so changing an R_DY moves a stroke's start without moving its end.
        Dim RH_DX As Double
        Dim RH_Y1 As Double
        Dim RH_Y2 As Double
        Dim RH_Y3 As Double
        Dim RH_Y4 As Double
        Dim RH_Y5 As Double
        Dim L_DY3 As Double
        Dim L_DY4 As Double
        Dim L_DX5 As Double
        Dim L_DY5 As Double
        Dim L_DX6 As Double
        ' Holds Connection.Data.Bolts.Type. It is compared with eight literal strings, and only a
        ' value equal to one of them picks a size.
        Dim boltType As String
        ' One DXFData object serves every entity. Each block below calls Clear, sets color 1 and
        ' the fields its entity needs, then passes the object to vDXF.
        Dim DXFData As New DXF.DXFData

        'lower nut hex
        DXFData.Clear()
        DXFData.color = 1
        ' The corners are (x − dw_bolt/2, y + tw_bolt) and (x + dw_bolt/2, y), so the rectangle
        ' fills the band from y up to y + tw_bolt, centred on x. The upper nut stacks on its top
        ' edge.
        DXFData.point.X = Transform_x(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        DXFData.point.Y = Transform_y(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        DXFData.point1.X = Transform_x(x + dw_bolt / 2, y, xc, yc)
        DXFData.point1.Y = Transform_y(x + dw_bolt / 2, y, xc, yc)
        vDXF.AddRectangle(DXFData)

        ' boltType is read once and used by both If chains. Neither chain has an Else, so a type
        ' matching none of the literals leaves every size local at VB's default of 0. The arcs
        ' then get radius 0, the profile folds onto the nut top between x − d_bolt/2 and x +
        ' d_bolt/2, and the strokes shrink to points or lie along that line.
        boltType = Connection.Data.Bolts.Type
        Dim leftArcR As Double
        Dim midArcR As Double
        Dim rightArcR As Double
        ' In every branch rightArcR copies leftArcR, so both outer arc sets share one radius,
        ' and midArcR sizes the middle arc. L_DX2, L_DX3, L_DX5, L_DX6 and L_DX8 are equal within
        ' each branch, and so are the matching R_ steps. This lets the profile zigzag return to
        ' the shank edge after each inward step.
        If boltType = "M12" Then
            ' For M12 the left vertices sit 0.4, 1.1, 2.2, 2.7, 3.4, 4.5, 5.0, 5.7 and 6.9 above
            ' the nut top. They lie 0, 0.9, 0, 0, 0.9, 0, 0, 0.9 and 1.6 inward from x − d_bolt/2.
            leftArcR = 3.8
            midArcR = 13.8
            rightArcR = leftArcR
            L_DY1 = 0.4
            L_DX2 = 0.9
            L_DY2 = 0.7
            L_DX3 = 0.9
            L_DY3 = 1.1
            L_DY4 = 0.5
            L_DX5 = 0.9
            L_DY5 = 0.7
            L_DX6 = 0.9
            L_DY6 = 1.1
            L_DY7 = 0.5
            L_DX8 = 0.9
            L_DY8 = 0.7
            L_DX9 = 0.7
            L_DY9 = 1.2
            WELD_LENGTH = 8.7
            ' For M12 the right vertices sit 0.2, 1.3, 2.0, 2.5, 3.6, 4.3, 4.8, 5.9 and 6.9 above
            ' the nut top, at 0, 0.9, 0, 0, 0.9, 0, 0, 1.0 and 1.6 inward from x + d_bolt/2. Both
            ' sides therefore end at the same height and inset, and the closing line is level for
            ' this size.
            R_DY1 = 0.2
            R_DX2 = 0.9
            R_DY2 = 1.1
            R_DX3 = 0.9
            R_DY3 = 0.7
            R_DY4 = 0.5
            R_DX5 = 0.9
            R_DY5 = 1.1
            R_DX6 = 0.9
            R_DY6 = 0.7
            R_DY7 = 0.5
            R_DX8 = 1.0
            R_DY8 = 1.1
            R_DX9 = 0.6
            R_DY9 = 1.0
            ' For M12 the wedge's level line runs from 5.1 to 7.7 right of x − d_bolt/2, at 5.7
            ' above the nut top. Its sloped line ends 0.5 lower at the same 7.7.
            T_DX1 = 4.2
            T_DX2 = 2.6
            T_DY = 0.5
            ' In every branch H5_DX and H5_DY equal H3_DX and H3_DY, H4_DY equals L_DY4, H6_DY
            ' equals L_DY7, and L_DY4 equals L_DY7. So each stroke pair is two parallel lines
            ' offset vertically by that DY, and the upper pair is the lower pair moved straight up
            ' by L_DY5 + L_DY6 + L_DY7, which is 2.3 for M12.
            H5_DX = 7.7
            H5_DY = 1.6
            H6_DY = 0.5
            H3_DX = 7.7
            H3_DY = 1.6
            H4_DY = 0.5
            ' For M12 the first slanted stroke lands on the nut top 1.9 right of x − d_bolt/2. The
            ' second lands at 1.9 + 4.2 = 6.1.
            H1_DX = 1.9
            H2_DX = 4.2
            ' For M12 each short right stroke reaches 1.8 toward x and ends at 0.5, 2.3, 2.8, 4.5
            ' and 5.0 above the nut top. That is 0.3, 0.3, 0.3, 0.2 and 0.2 above where each one
            ' starts.
            RH_DX = 1.8
            RH_Y1 = 0.5
            RH_Y2 = 2.3
            RH_Y3 = 2.8
            RH_Y4 = 4.5
            RH_Y5 = 5.0
        ElseIf boltType = "M16" Then
            ' For M16 the left heights sum to 9.1 and the right to 9.0, so the closing line is not
            ' quite level. Each larger size also differs by 0.1 between the two sides.
            leftArcR = 5.1
            midArcR = 18.3
            rightArcR = leftArcR
            L_DY1 = 0.5
            L_DX2 = 1.3
            L_DY2 = 1.0
            L_DX3 = 1.3
            L_DY3 = 1.4
            L_DY4 = 0.6
            L_DX5 = 1.3
            L_DY5 = 1.0
            L_DX6 = 1.3
            L_DY6 = 1.4
            L_DY7 = 0.6
            L_DX8 = 1.3
            L_DY8 = 1.0
            L_DX9 = 0.9
            L_DY9 = 1.6
            WELD_LENGTH = 11.7
            R_DY1 = 0.2
            R_DX2 = 1.3
            R_DY2 = 1.4
            R_DX3 = 1.3
            R_DY3 = 1.0
            R_DY4 = 0.6
            R_DX5 = 1.3
            R_DY5 = 1.4
            R_DX6 = 1.3
            R_DY6 = 1.0
            R_DY7 = 0.6
            R_DX8 = 1.3
            R_DY8 = 1.5
            R_DX9 = 0.8
            R_DY9 = 1.3
            T_DX1 = 5.6
            T_DX2 = 3.4
            T_DY = 0.6
            H5_DX = 10.3
            H5_DY = 2.1
            H6_DY = 0.6
            H3_DX = 10.3
            H3_DY = 2.1
            H4_DY = 0.6
            H1_DX = 2.6
            H2_DX = 5.6
            RH_DX = 2.3
            RH_Y1 = 0.6
            RH_Y2 = 3.0
            RH_Y3 = 3.7
            RH_Y4 = 6.1
            RH_Y5 = 6.7
        ElseIf boltType = "M20" Then
            ' As in every branch, L_DY6 = R_DY5, L_DY7 = R_DY4 and L_DY8 = R_DY3, and the inward
            ' and outward DX steps cancel. The stroke from the eighth left vertex to the fifth
            ' right vertex is therefore the stroke from the fifth left vertex to the second right
            ' vertex moved straight up.
            leftArcR = 6.4
            midArcR = 23.2
            rightArcR = leftArcR
            L_DY1 = 0.6
            L_DX2 = 1.6
            L_DY2 = 1.2
            L_DX3 = 1.6
            L_DY3 = 1.8
            L_DY4 = 0.8
            L_DX5 = 1.6
            L_DY5 = 1.2
            L_DX6 = 1.6
            L_DY6 = 1.8
            L_DY7 = 0.8
            L_DX8 = 1.6
            L_DY8 = 1.2
            L_DX9 = 1.1
            L_DY9 = 2.0
            WELD_LENGTH = 14.6
            R_DY1 = 0.3
            R_DX2 = 1.6
            R_DY2 = 1.8
            R_DX3 = 1.6
            R_DY3 = 1.2
            R_DY4 = 0.8
            R_DX5 = 1.6
            R_DY5 = 1.8
            R_DX6 = 1.6
            R_DY6 = 1.2
            R_DY7 = 0.8
            R_DX8 = 1.7
            R_DY8 = 1.9
            R_DX9 = 1.0
            R_DY9 = 1.7
            T_DX1 = 7.0
            T_DX2 = 4.3
            T_DY = 0.8
            H5_DX = 12.8
            H5_DY = 2.6
            H6_DY = 0.8
            H3_DX = 12.8
            H3_DY = 2.6
            H4_DY = 0.8
            H1_DX = 3.2
            H2_DX = 7.0
            RH_DX = 2.9
            RH_Y1 = 0.8
            RH_Y2 = 3.8
            RH_Y3 = 4.6
            RH_Y4 = 7.6
            RH_Y5 = 8.4
        ElseIf boltType = "M22" Then
            ' M22 and M24 share leftArcR 8.8 and differ by only 0.1 in midArcR, so their nut arcs
            ' look alike even though their profile steps differ.
            leftArcR = 8.8
            midArcR = 32.2
            rightArcR = leftArcR
            L_DY1 = 0.7
            L_DX2 = 1.7
            L_DY2 = 1.3
            L_DX3 = 1.7
            L_DY3 = 2.0
            L_DY4 = 0.9
            L_DX5 = 1.7
            L_DY5 = 1.3
            L_DX6 = 1.7
            L_DY6 = 2.0
            L_DY7 = 0.9
            L_DX8 = 1.7
            L_DY8 = 1.3
            L_DX9 = 1.2
            L_DY9 = 2.2
            WELD_LENGTH = 16.1
            R_DY1 = 0.3
            R_DX2 = 1.7
            R_DY2 = 2.0
            R_DX3 = 1.7
            R_DY3 = 1.3
            R_DY4 = 0.9
            R_DX5 = 1.7
            R_DY5 = 2.0
            R_DX6 = 1.7
            R_DY6 = 1.3
            R_DY7 = 0.9
            R_DX8 = 1.8
            R_DY8 = 2.1
            R_DX9 = 1.1
            R_DY9 = 1.9
            T_DX1 = 7.7
            T_DX2 = 4.7
            T_DY = 0.9
            H5_DX = 14.1
            H5_DY = 2.8
            H6_DY = 0.9
            H3_DX = 14.1
            H3_DY = 2.8
            H4_DY = 0.9
            H1_DX = 3.6
            H2_DX = 7.7
            RH_DX = 3.2
            RH_Y1 = 0.9
            RH_Y2 = 4.2
            RH_Y3 = 5.1
            RH_Y4 = 8.3
            RH_Y5 = 9.2
        ElseIf boltType = "M24" Then
            leftArcR = 8.8
            midArcR = 32.1
            rightArcR = leftArcR
            L_DY1 = 0.7
            L_DX2 = 1.9
            L_DY2 = 1.4
            L_DX3 = 1.9
            L_DY3 = 2.1
            L_DY4 = 1.0
            L_DX5 = 1.9
            L_DY5 = 1.4
            L_DX6 = 1.9
            L_DY6 = 2.1
            L_DY7 = 1.0
            L_DX8 = 1.9
            L_DY8 = 1.4
            L_DX9 = 1.4
            L_DY9 = 2.4
            WELD_LENGTH = 17.5
            R_DY1 = 0.3
            R_DX2 = 1.9
            R_DY2 = 2.1
            R_DX3 = 1.9
            R_DY3 = 1.4
            R_DY4 = 1.0
            R_DX5 = 1.9
            R_DY5 = 2.1
            R_DX6 = 1.9
            R_DY6 = 1.4
            R_DY7 = 1.0
            R_DX8 = 2.0
            R_DY8 = 2.3
            R_DX9 = 1.2
            R_DY9 = 2.0
            T_DX1 = 8.3
            T_DX2 = 3.9
            T_DY = 1.0
            H5_DX = 14.1
            H5_DY = 3.1
            H6_DY = 1.0
            H3_DX = 14.1
            H3_DY = 3.1
            H4_DY = 1.0
            H1_DX = 3.9
            H2_DX = 8.3
            RH_DX = 3.5
            RH_Y1 = 1.0
            RH_Y2 = 4.5
            RH_Y3 = 5.5
            RH_Y4 = 9.1
            RH_Y5 = 10.0
        ElseIf boltType = "M27" Then
            leftArcR = 10.0
            midArcR = 36.6
            rightArcR = leftArcR
            L_DY1 = 0.8
            L_DX2 = 2.1
            L_DY2 = 1.6
            L_DX3 = 2.1
            L_DY3 = 2.4
            L_DY4 = 1.1
            L_DX5 = 2.1
            L_DY5 = 1.6
            L_DX6 = 2.1
            L_DY6 = 2.4
            L_DY7 = 1.1
            L_DX8 = 2.1
            L_DY8 = 1.6
            L_DX9 = 1.5
            L_DY9 = 2.7
            WELD_LENGTH = 19.7
            R_DY1 = 0.4
            R_DX2 = 2.1
            R_DY2 = 2.4
            R_DX3 = 2.1
            R_DY3 = 1.6
            R_DY4 = 1.1
            R_DX5 = 2.1
            R_DY5 = 2.4
            R_DX6 = 2.1
            R_DY6 = 1.6
            R_DY7 = 1.1
            R_DX8 = 2.2
            R_DY8 = 2.5
            R_DX9 = 1.4
            R_DY9 = 2.3
            T_DX1 = 9.4
            T_DX2 = 5.8
            T_DY = 1.1
            H5_DX = 17.3
            H5_DY = 3.5
            H6_DY = 1.1
            H3_DX = 17.3
            H3_DY = 3.5
            H4_DY = 1.1
            H1_DX = 4.4
            H2_DX = 9.4
            RH_DX = 3.9
            RH_Y1 = 1.1
            RH_Y2 = 5.1
            RH_Y3 = 6.2
            RH_Y4 = 10.2
            RH_Y5 = 11.3
        ElseIf boltType = "M30" Then
            leftArcR = 10.8
            midArcR = 39.8
            rightArcR = leftArcR
            L_DY1 = 0.9
            L_DX2 = 2.4
            L_DY2 = 1.8
            L_DX3 = 2.4
            L_DY3 = 2.7
            L_DY4 = 1.2
            L_DX5 = 2.4
            L_DY5 = 1.8
            L_DX6 = 2.4
            L_DY6 = 2.7
            L_DY7 = 1.2
            L_DX8 = 2.4
            L_DY8 = 1.8
            L_DX9 = 1.7
            L_DY9 = 3.1
            WELD_LENGTH = 21.9
            R_DY1 = 0.4
            R_DX2 = 2.4
            R_DY2 = 2.7
            R_DX3 = 2.4
            R_DY3 = 1.8
            R_DY4 = 1.2
            R_DX5 = 2.4
            R_DY5 = 2.7
            R_DX6 = 2.4
            R_DY6 = 1.8
            R_DY7 = 1.2
            R_DX8 = 2.5
            R_DY8 = 2.8
            R_DX9 = 1.6
            R_DY9 = 2.5
            T_DX1 = 10.4
            T_DX2 = 6.4
            T_DY = 1.2
            H5_DX = 19.2
            H5_DY = 3.9
            H6_DY = 1.2
            H3_DX = 19.2
            H3_DY = 3.9
            H4_DY = 1.2
            H1_DX = 4.8
            H2_DX = 10.4
            RH_DX = 4.4
            RH_Y1 = 1.2
            RH_Y2 = 5.7
            RH_Y3 = 6.9
            RH_Y4 = 11.4
            RH_Y5 = 12.6
        ElseIf boltType = "M36" Then
            ' M36 repeats every M30 value except leftArcR and midArcR, so its profile and strokes
            ' are drawn at M30 size around larger nut arcs.
            leftArcR = 14.2
            midArcR = 52.9
            rightArcR = leftArcR
            L_DY1 = 0.9
            L_DX2 = 2.4
            L_DY2 = 1.8
            L_DX3 = 2.4
            L_DY3 = 2.7
            L_DY4 = 1.2
            L_DX5 = 2.4
            L_DY5 = 1.8
            L_DX6 = 2.4
            L_DY6 = 2.7
            L_DY7 = 1.2
            L_DX8 = 2.4
            L_DY8 = 1.8
            L_DX9 = 1.7
            L_DY9 = 3.1
            WELD_LENGTH = 21.9
            R_DY1 = 0.4
            R_DX2 = 2.4
            R_DY2 = 2.7
            R_DX3 = 2.4
            R_DY3 = 1.8
            R_DY4 = 1.2
            R_DX5 = 2.4
            R_DY5 = 2.7
            R_DX6 = 2.4
            R_DY6 = 1.8
            R_DY7 = 1.2
            R_DX8 = 2.5
            R_DY8 = 2.8
            R_DX9 = 1.6
            R_DY9 = 2.5
            T_DX1 = 10.4
            T_DX2 = 6.4
            T_DY = 1.2
            H5_DX = 19.2
            H5_DY = 3.9
            H6_DY = 1.2
            H3_DX = 19.2
            H3_DY = 3.9
            H4_DY = 1.2
            H1_DX = 4.8
            H2_DX = 10.4
            RH_DX = 4.4
            RH_Y1 = 1.2
            RH_Y2 = 5.7
            RH_Y3 = 6.9
            RH_Y4 = 11.4
            RH_Y5 = 12.6
        End If

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' The outer arcs are centred at x ∓ (dn/(2√3) + dn/(4√3)) = x ∓ 3·dn/(4√3). That is
        ' halfway between the edge lines drawn below at dn/(2√3) and dn/√3. For dn_bolt = 30 the
        ' edges are at 8.66 and 17.32 and the centre at 12.99. This centre sits leftArcR below
        ' the nut top.
        DXFData.point.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR, xc, yc)
        DXFData.point.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - leftArcR, xc, yc)
        ' With the centre leftArcR below the nut top, the full circle through this arc would just
        ' touch the top face.
        DXFData.radius = leftArcR
        ' 137 to 223 is an 86° span centred on 180°. The edge-line formulas below use the same 86°
        ' through sin 86° and cos 86°.
        DXFData.startAngle = 137
        DXFData.endAngle = 223
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' The middle arc is centred on x, midArcR below the nut top. 158..202 is a 44° span about
        ' 180°.
        DXFData.point.X = Transform_x(x, y + tw_bolt + tn_bolt - midArcR, xc, yc)
        DXFData.point.Y = Transform_y(x, y + tw_bolt + tn_bolt - midArcR, xc, yc)
        DXFData.startAngle = 158
        DXFData.endAngle = 202
        DXFData.radius = midArcR
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' Right outer arc: its centre is at x + 3·dn/(4√3) and rightArcR below the nut top, and it
        ' keeps the same 137..223 span as the left one.
        DXFData.point.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - rightArcR, xc, yc)
        DXFData.point.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - rightArcR, xc, yc)
        DXFData.startAngle = 137
        DXFData.endAngle = 223
        DXFData.radius = rightArcR
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' The lower arc set of the top nut is centred leftArcR above the nut base y + tw_bolt and
        ' mirrors the upper set.
        DXFData.point.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + leftArcR, xc, yc)
        DXFData.point.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + leftArcR, xc, yc)
        ' 317 to 403 is again 86°, now centred on 360°. Writing 403 for 43 keeps the end angle
        ' numerically above the start.
        DXFData.startAngle = 317
        DXFData.endAngle = 403
        DXFData.radius = leftArcR
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' Middle arc of the lower set, centred on x and midArcR above the nut base. Its 338..382
        ' span is 44° about 0°.
        DXFData.point.X = Transform_x(x, y + tw_bolt + midArcR, xc, yc)
        DXFData.point.Y = Transform_y(x, y + tw_bolt + midArcR, xc, yc)
        DXFData.startAngle = 338
        DXFData.endAngle = 382
        DXFData.radius = midArcR
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' Right arc of the lower set, at x + 3·dn/(4√3) and rightArcR above the nut base.
        DXFData.point.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + rightArcR, xc, yc)
        DXFData.point.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + rightArcR, xc, yc)
        DXFData.startAngle = 317
        DXFData.endAngle = 403
        DXFData.radius = rightArcR
        vDXF.AddArc(DXFData)

        'nut width
        DXFData.Clear()
        DXFData.color = 1
        ' The nut top line runs between the two outer arc centres, ±3·dn/(4√3) from x. It is
        ' therefore (√3/2)·dn_bolt long, 25.98 for dn_bolt = 30, and stops short of the outer edge
        ' lines at ±dn/√3. The nut base y + tw_bolt gets no line here; only the rectangle's top
        ' edge lies at that height.
        DXFData.point.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        DXFData.point.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        DXFData.point1.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        DXFData.point1.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(DXFData)

        'washer width
        DXFData.Clear()
        ' x ± dn/√3 and x ± dn/(2√3) are where a regular hexagon with flat-to-flat width dn_bolt
        ' shows its corner edges when seen across its corners. The four edge lines below sit at
        ' those outer and inner positions.
        DXFData.color = 1
        ' leftArcR·sin86°/(√2·√(1−cos86°)) reduces to leftArcR·cos43°, since √(2(1−cos θ)) =
        ' 2·sin(θ/2) and sin θ = 2·sin(θ/2)·cos(θ/2). For M12 that is 3.8 × 0.731 ≈ 2.78. The line
        ' reaches that far past each arc centre toward the nearer nut face, ending 3.8 − 2.78 ≈
        ' 1.02 inside it. VB's / always returns Double, so 86 / 180 is 0.478 and not 0.
        DXFData.point.X = Transform_x(x - dn_bolt / Math.Sqrt(3), (y + tw_bolt + tn_bolt) - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point.Y = Transform_y(x - dn_bolt / Math.Sqrt(3), (y + tw_bolt + tn_bolt) - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        ' point1 is the lower end, at the nut base plus leftArcR − leftArcR·cos43°. With tn_bolt =
        ' 10, an M12 line runs from 1.02 to 8.98 above y + tw_bolt.
        DXFData.point1.X = Transform_x(x - dn_bolt / Math.Sqrt(3), (y + tw_bolt + leftArcR) - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.Y = Transform_y(x - dn_bolt / Math.Sqrt(3), (y + tw_bolt + leftArcR) - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        vDXF.AddLine(DXFData)

        'washer width
        DXFData.Clear()
        DXFData.color = 1
        ' Inner left edge at x − dn/(2√3), covering the same height range as the outer one. It
        ' lies 5.77 left of x when dn_bolt = 20.
        DXFData.point.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)), (y + tw_bolt + tn_bolt) - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)), (y + tw_bolt + tn_bolt) - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)), (y + tw_bolt + leftArcR) - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)), (y + tw_bolt + leftArcR) - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        vDXF.AddLine(DXFData)

        'washer width
        DXFData.Clear()
        DXFData.color = 1
        ' Inner right edge at x + dn/(2√3). The two inner edges are dn/√3 apart, 11.55 for dn_bolt
        ' = 20.
        DXFData.point.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)), (y + tw_bolt + tn_bolt) - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)), (y + tw_bolt + tn_bolt) - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)), (y + tw_bolt + leftArcR) - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)), (y + tw_bolt + leftArcR) - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        vDXF.AddLine(DXFData)

        'washer width
        DXFData.Clear()
        DXFData.color = 1
        ' Outer right edge at x + dn/√3. Like the other three it uses leftArcR for both ends, not
        ' rightArcR.
        DXFData.point.X = Transform_x(x + dn_bolt / Math.Sqrt(3), (y + tw_bolt + tn_bolt) - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point.Y = Transform_y(x + dn_bolt / Math.Sqrt(3), (y + tw_bolt + tn_bolt) - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.X = Transform_x(x + dn_bolt / Math.Sqrt(3), (y + tw_bolt + leftArcR) - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.Y = Transform_y(x + dn_bolt / Math.Sqrt(3), (y + tw_bolt + leftArcR) - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        ' The left edge of the profile starts on the upper nut's top face T = y + tw_bolt +
        ' tn_bolt at x − d_bolt/2. Each following block begins where the previous one ended, so
        ' the nine lines form one connected path. The lower nut gets no profile.
        DXFData.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        ' First straight rise, L_DY1 along x − d_bolt/2. The first slanted stroke also starts from
        ' this end point.
        DXFData.point1.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + L_DY1, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + L_DY1, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + L_DY1, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + L_DY1, xc, yc)
        ' First inward step: L_DX2 toward x while rising L_DY2, which is 0.9 across and 0.7 up for
        ' M12.
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2, xc, yc)
        ' Back out by L_DX3, which equals L_DX2, so this vertex is on x − d_bolt/2 again after
        ' rising L_DY3.
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3, xc, yc)
        ' Straight rise L_DY4. The lower parallel stroke pair starts from the two ends of this
        ' segment.
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4, xc, yc)
        ' Second inward step by L_DX5. The first crossing stroke starts from its end.
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5, xc, yc)
        ' Back out by L_DX6 to the shank line.
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6, xc, yc)
        ' Straight rise L_DY7. The upper parallel stroke pair starts from the two ends of this
        ' segment.
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7, xc, yc)
        ' Third inward step by L_DX8. The second crossing stroke and the wedge both start from its
        ' end.
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        ' The last step keeps moving inward by L_DX9 instead of returning, so the path ends L_DX8
        ' + L_DX9 inside the shank line, 1.6 for M12. The closing line starts from that end.
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + L_DX9, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8 + L_DY9, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + L_DX9, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8 + L_DY9, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        ' The right edge starts on the same nut top at x + d_bolt/2 and follows the R_ steps with
        ' the signs reversed: R_DX2, R_DX5 and R_DX8 move toward x, and R_DX3 and R_DX6 move back
        ' out. Its first rise R_DY1 is shorter than L_DY1 in every branch.
        DXFData.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + R_DY1, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + R_DY1, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + R_DY1, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + R_DY1, xc, yc)
        ' First inward step on the right: R_DX2 toward x while rising R_DY2, which is larger than
        ' L_DY2 in every branch.
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2, y + tw_bolt + tn_bolt + R_DY1 + R_DY2, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2, y + tw_bolt + tn_bolt + R_DY1 + R_DY2, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2, y + tw_bolt + tn_bolt + R_DY1 + R_DY2, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2, y + tw_bolt + tn_bolt + R_DY1 + R_DY2, xc, yc)
        ' Back out by R_DX3, equal to R_DX2, to x + d_bolt/2.
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3, xc, yc)
        ' Straight rise R_DY4.
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4, xc, yc)
        ' Second inward step by R_DX5. The second crossing stroke ends at this vertex.
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5, xc, yc)
        ' Back out by R_DX6 to the shank line.
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6, xc, yc)
        ' Straight rise R_DY7.
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7, xc, yc)
        ' Third inward step by R_DX8, which is 0.1 larger than R_DX5 for every size except M16,
        ' where they are equal.
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6 - R_DX8, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7 + R_DY8, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6 - R_DX8, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7 + R_DY8, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6 - R_DX8, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7 + R_DY8, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6 - R_DX8, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7 + R_DY8, xc, yc)
        ' The last step keeps moving inward by R_DX9, leaving the right end R_DX8 + R_DX9 inside x
        ' + d_bolt/2.
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6 - R_DX8 - R_DX9, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7 + R_DY8 + R_DY9, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6 - R_DX8 - R_DX9, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7 + R_DY8 + R_DY9, xc, yc)
        vDXF.AddLine(DXFData)

        'group of bolts weld
        DXFData.Clear()
        DXFData.color = 1
        ' The closing line joins the last left vertex to the last right vertex. For M12 with
        ' d_bolt = 12 it runs from x − 4.4 to x + 4.4 at 6.9 above the nut top.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + L_DX9, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8 + L_DY9, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + L_DX9, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8 + L_DY9, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6 - R_DX8 - R_DX9, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7 + R_DY8 + R_DY9, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6 - R_DX8 - R_DX9, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7 + R_DY8 + R_DY9, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' The first slanted stroke runs from the first left vertex, L_DY1 up the shank line, down
        ' to the nut top H1_DX to the right. For M12 it spans 0.4 up to 1.9 across.
        DXFData.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + L_DY1, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + L_DY1, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + H1_DX, y + tw_bolt + tn_bolt, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + H1_DX, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' The second stroke starts at the second vertex, the first inward point, and lands on the
        ' nut top at H1_DX + H2_DX from the shank line.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + H1_DX + H2_DX, y + tw_bolt + tn_bolt, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + H1_DX + H2_DX, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Starts at the fourth left vertex, the top of the first straight rise, and drops H3_DY
        ' over H3_DX. For M12 it falls from 2.7 to 1.1 above the nut top over 7.7 across.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + H3_DX, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 - H3_DY, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + H3_DX, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 - H3_DY, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Starts at the third vertex, L_DY4 below the previous start, and ends H4_DY below the
        ' previous end. Since H4_DY equals L_DY4 the two strokes are parallel; for M12 this one
        ' falls from 2.2 to 0.6.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + H3_DX, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 - H3_DY - H4_DY, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + H3_DX, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 - H3_DY - H4_DY, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Crosses the shank from the fifth left vertex to the second right vertex. For M12 it
        ' falls from 3.4 to 1.3 above the nut top, each end 0.9 in from its shank line.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2, y + tw_bolt + tn_bolt + R_DY1 + R_DY2, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2, y + tw_bolt + tn_bolt + R_DY1 + R_DY2, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' The upper parallel pair starts from the seventh and sixth left vertices, using H5_DX,
        ' H5_DY and H6_DY. For M12 this stroke falls from 5.0 to 3.4.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + H5_DX, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 - H5_DY, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + H5_DX, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 - H5_DY, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Parallel partner of the previous stroke, ending H6_DY lower. For M12 it falls from 4.5
        ' to 2.9.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + H5_DX, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 - H5_DY - H6_DY, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + H5_DX, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 - H5_DY - H6_DY, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Second crossing stroke, from the eighth left vertex to the fifth right vertex. For M12
        ' it falls from 5.7 to 3.6, exactly 2.3 above the first crossing stroke at both ends.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' A level line at the eighth left vertex's height, from T_DX1 to T_DX1 + T_DX2 beyond that
        ' vertex. It shares its start with the next line, and the two form an open wedge.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + T_DX1, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + T_DX1, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + T_DX1 + T_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + T_DX1 + T_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        vDXF.AddLine(DXFData)

        'Above Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' The wedge's sloped line drops T_DY over the same run, 0.5 over 2.6 for M12.
        DXFData.point.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + T_DX1, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + T_DX1, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + T_DX1 + T_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8 - T_DY, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2 + L_DX2 - L_DX3 + L_DX5 - L_DX6 + L_DX8 + T_DX1 + T_DX2, y + tw_bolt + tn_bolt + L_DY1 + L_DY2 + L_DY3 + L_DY4 + L_DY5 + L_DY6 + L_DY7 + L_DY8 - T_DY, xc, yc)
        vDXF.AddLine(DXFData)

        'Below Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Each short right stroke runs RH_DX toward x, from a right vertex to a fixed height RH_Yn
        ' above the nut top. This one starts at the first vertex, R_DY1 up.
        DXFData.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + R_DY1, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + R_DY1, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y1, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y1, xc, yc)
        vDXF.AddLine(DXFData)

        'Below Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Starts from the third right vertex, back on the shank line after the first inward step.
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y2, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y2, xc, yc)
        vDXF.AddLine(DXFData)

        'Below Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Starts from the fourth right vertex, the top of the first straight rise.
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y3, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y3, xc, yc)
        vDXF.AddLine(DXFData)

        'Below Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Starts from the sixth right vertex, back on the shank line after the second inward step.
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y4, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y4, xc, yc)
        vDXF.AddLine(DXFData)

        'Under Toe:
        DXFData.Clear()
        DXFData.color = 1
        ' Starts from the seventh right vertex, the top of the second straight rise, and is built
        ' like the four strokes before it.
        DXFData.point.X = Transform_x(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2 - R_DX2 + R_DX3 - R_DX5 + R_DX6, y + tw_bolt + tn_bolt + R_DY1 + R_DY2 + R_DY3 + R_DY4 + R_DY5 + R_DY6 + R_DY7, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y5, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2 - RH_DX, y + tw_bolt + tn_bolt + RH_Y5, xc, yc)
        vDXF.AddLine(DXFData)

        'BOTTOM BOLT AND NUT
        'lower nut hex
        DXFData.Clear()
        DXFData.color = 1
        ' The lower rectangle uses the same corner order as the upper one, upper-left then
        ' lower-right. It fills the band from y1 − tw_bolt to y1, and the lower nut stacks below
        ' it.
        DXFData.point.X = Transform_x(x1 - dw_bolt / 2, y1, xc, yc)
        DXFData.point.Y = Transform_y(x1 - dw_bolt / 2, y1, xc, yc)
        DXFData.point1.X = Transform_x(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        DXFData.point1.Y = Transform_y(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        vDXF.AddRectangle(DXFData)

        ' These radii repeat the values the first chain set for each type, and for an unmatched
        ' type they stay 0. Both tables must change together, or the two nuts get different arcs.
        If boltType = "M12" Then
            leftArcR = 3.8
            midArcR = 13.8
            rightArcR = leftArcR
        ElseIf boltType = "M16" Then
            leftArcR = 5.1
            midArcR = 18.3
            rightArcR = leftArcR
        ElseIf boltType = "M20" Then
            leftArcR = 6.4
            midArcR = 23.2
            rightArcR = leftArcR
        ElseIf boltType = "M22" Then
            leftArcR = 8.8
            midArcR = 32.2
            rightArcR = leftArcR
        ElseIf boltType = "M24" Then
            leftArcR = 8.8
            midArcR = 32.1
            rightArcR = leftArcR
        ElseIf boltType = "M27" Then
            leftArcR = 10.0
            midArcR = 36.6
            rightArcR = leftArcR
        ElseIf boltType = "M30" Then
            leftArcR = 10.8
            midArcR = 39.8
            rightArcR = leftArcR
        ElseIf boltType = "M36" Then
            leftArcR = 14.2
            midArcR = 52.9
            rightArcR = leftArcR
        End If
        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' The upper arcs of the bottom nut are centred leftArcR, midArcR and rightArcR below
        ' the washer underside y1 − tw_bolt, with the same angles as the top nut.
        DXFData.point.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - leftArcR, xc, yc)
        DXFData.point.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - leftArcR, xc, yc)
        DXFData.radius = leftArcR
        DXFData.startAngle = 137
        DXFData.endAngle = 223
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' For M12 this centre is 13.8 below y1 − tw_bolt. The drawn 158..202 span stays within
        ' 13.8·sin22° ≈ 5.17 of that height.
        DXFData.point.X = Transform_x(x1, y1 - tw_bolt - midArcR, xc, yc)
        DXFData.point.Y = Transform_y(x1, y1 - tw_bolt - midArcR, xc, yc)
        DXFData.startAngle = 158
        DXFData.endAngle = 202
        DXFData.radius = midArcR
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - rightArcR, xc, yc)
        DXFData.point.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - rightArcR, xc, yc)
        DXFData.startAngle = 137
        DXFData.endAngle = 223
        DXFData.radius = rightArcR
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        ' The lower arc set of the bottom nut is centred leftArcR, midArcR and rightArcR above its
        ' bottom face y1 − tw_bolt − th_bolt. So th_bolt, not tn_bolt, sets this nut's height, and
        ' the spans 317..403 and 338..382 match the upper nut's lower set.
        DXFData.point.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + leftArcR, xc, yc)
        DXFData.point.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + leftArcR, xc, yc)
        DXFData.startAngle = 317
        DXFData.endAngle = 403
        DXFData.radius = leftArcR
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x1, y1 - tw_bolt - th_bolt + midArcR, xc, yc)
        DXFData.point.Y = Transform_y(x1, y1 - tw_bolt - th_bolt + midArcR, xc, yc)
        DXFData.startAngle = 338
        DXFData.endAngle = 382
        DXFData.radius = midArcR
        vDXF.AddArc(DXFData)

        'nut hexagon
        DXFData.Clear()
        DXFData.color = 1
        DXFData.point.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + rightArcR, xc, yc)
        DXFData.point.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + rightArcR, xc, yc)
        DXFData.startAngle = 317
        DXFData.endAngle = 403
        DXFData.radius = rightArcR
        vDXF.AddArc(DXFData)

        'nut width
        DXFData.Clear()
        DXFData.color = 1
        ' Bottom face line of the lower nut, at y1 − tw_bolt − th_bolt, with the same ±3·dn/(4√3)
        ' reach as the upper nut's top line. The face touching the rectangle again gets no line.
        DXFData.point.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXFData.point.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXFData.point1.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXFData.point1.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        vDXF.AddLine(DXFData)

        'washer width
        DXFData.Clear()
        DXFData.color = 1
        ' Like the top edge lines, these run from leftArcR·cos43° below the lower arc centre to
        ' the same distance above the upper arc centre. All four use leftArcR, including the
        ' inner edges.
        DXFData.point.X = Transform_x(x1 - dn_bolt / Math.Sqrt(3), (y1 - tw_bolt - th_bolt) + leftArcR - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point.Y = Transform_y(x1 - dn_bolt / Math.Sqrt(3), (y1 - tw_bolt - th_bolt) + leftArcR - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.X = Transform_x(x1 - dn_bolt / Math.Sqrt(3), y1 - tw_bolt - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.Y = Transform_y(x1 - dn_bolt / Math.Sqrt(3), y1 - tw_bolt - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        vDXF.AddLine(DXFData)

        'washer width
        DXFData.Clear()
        DXFData.color = 1
        ' Inner left edge of the lower nut at x1 − dn/(2√3). As in the upper nut, point is the end
        ' toward the outer nut face and point1 the end toward the rectangle.
        DXFData.point.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)), (y1 - tw_bolt - th_bolt) + leftArcR - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)), (y1 - tw_bolt - th_bolt) + leftArcR - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        vDXF.AddLine(DXFData)

        'washer width
        DXFData.Clear()
        DXFData.color = 1
        ' Inner right edge of the lower nut at x1 + dn/(2√3), with the same height range.
        DXFData.point.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)), (y1 - tw_bolt - th_bolt) + leftArcR - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)), (y1 - tw_bolt - th_bolt) + leftArcR - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        vDXF.AddLine(DXFData)

        'outoff bolts
        DXFData.Clear()
        DXFData.color = 1
        ' Fourth edge line of the lower nut, at x1 + dn/√3, with the same ends as the other three.
        DXFData.point.X = Transform_x(x1 + dn_bolt / Math.Sqrt(3), (y1 - tw_bolt - th_bolt) + leftArcR - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point.Y = Transform_y(x1 + dn_bolt / Math.Sqrt(3), (y1 - tw_bolt - th_bolt) + leftArcR - (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.X = Transform_x(x1 + dn_bolt / Math.Sqrt(3), y1 - tw_bolt - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        DXFData.point1.Y = Transform_y(x1 + dn_bolt / Math.Sqrt(3), y1 - tw_bolt - leftArcR + (leftArcR * (Math.Sin(86 / 180 * Math.PI))) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(86 / 180 * Math.PI))), xc, yc)
        vDXF.AddLine(DXFData)

        'bolt end
        DXFData.Clear()
        DXFData.color = 1
        ' The two shank lines run from y, the bottom of the upper rectangle, to y1, the top of the
        ' lower one. Both ends use x ± d_bolt/2 and x1 plays no part, so they line up with the
        ' lower nut only when x1 equals x.
        DXFData.point.X = Transform_x(x - d_bolt / 2, y, xc, yc)
        DXFData.point.Y = Transform_y(x - d_bolt / 2, y, xc, yc)
        DXFData.point1.X = Transform_x(x - d_bolt / 2, y1, xc, yc)
        DXFData.point1.Y = Transform_y(x - d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(DXFData)

        'bolt end
        DXFData.Clear()
        DXFData.color = 1
        ' Right shank line at x + d_bolt/2. Together with the left one it frames the width the
        ' profile's inward steps are measured from.
        DXFData.point.X = Transform_x(x + d_bolt / 2, y, xc, yc)
        DXFData.point.Y = Transform_y(x + d_bolt / 2, y, xc, yc)
        DXFData.point1.X = Transform_x(x + d_bolt / 2, y1, xc, yc)
        DXFData.point1.Y = Transform_y(x + d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(DXFData)

    End Sub
End Class
