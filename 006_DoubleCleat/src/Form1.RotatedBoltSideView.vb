' Draws the side view of one bolt assembly into a DXF export, all in red. Above, it draws a washer
' and nut with a stepped thread tip above them; below, a washer and bolt head; and two shank lines
' join the two groups. Every point is built in local coordinates, from x, y for the upper group
' and x1, y1 for the lower group. Each point then goes through Transform_x and Transform_y with
' the same xc, yc before it is stored. A single DXFData is reused for every shape: it is cleared,
' coloured, filled with points or arc data, then handed to AddRectangle, AddArc or AddLine on the
' caller's vDXF. Size-dependent radii and thread offsets come from a Select on
' Connection.Data.Bolts.Type, which must run before any shape that reads them.
Imports DoubleCleat.Connection.Functions
Imports UILibrary.Functions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Overall Dimensioning of Bolts "

    ''' <summary>
    ''' Heights stack upward from y: the upper washer spans y to y + tw_bolt and the nut sits on it
    ''' up to y + tw_bolt + tn_bolt, with the thread tip drawn above that face. The lower group
    ''' hangs down from y1: washer to y1 − tw_bolt, head to y1 − tw_bolt − th_bolt. dw_bolt sets
    ''' washer width, dn_bolt the nut and head outline, and d_bolt the shank and tip width. Nothing
    ''' is returned; every entity is appended to vDXF in the order drawn.
    ''' </summary>
    Private Sub Bolt3(ByRef vDXF As DXF.DXFExport, _
                        ByVal dw_bolt As Double, _
                        ByVal dn_bolt As Double, _
                        ByVal d_bolt As Double, _
                        ByVal tw_bolt As Double, _
                        ByVal tn_bolt As Double, _
                        ByVal th_bolt As Double, _
                        ByVal x As Double, _
                        ByVal y As Double, _
                        ByVal x1 As Double, _
                        ByVal y1 As Double, _
                        ByVal xc As Double, _
                        ByVal yc As Double)


        ' Thread-tip offsets filled by the first Select. The left tip edge steps by l, aj, av, ax,
        ' d, f across and a, w, at, au, aw, b, c, e, g up. The right edge steps by j, m, p, r, u,
        ' z across and i, k, n, o, q, s, t, v, aa up. The remaining letters place the slanted
        ' strokes. As Double locals they start at zero, so a type string matching no case leaves
        ' every offset at zero and the tip collapses onto points.
        Dim a As Double
        Dim b As Double
        Dim c As Double
        Dim d As Double
        Dim e As Double
        Dim f As Double
        Dim g As Double
        Dim h As Double
        Dim i As Double
        Dim j As Double
        Dim k As Double
        Dim l As Double
        Dim m As Double
        Dim n As Double
        Dim o As Double
        Dim p As Double
        Dim q As Double
        Dim r As Double
        Dim s As Double
        Dim t As Double
        Dim u As Double
        Dim v As Double
        Dim w As Double
        Dim z As Double
        Dim aa As Double
        Dim ab As Double
        Dim ac As Double
        Dim ad As Double
        Dim ae As Double
        Dim af As Double
        Dim ag As Double
        Dim ah As Double
        Dim ai As Double
        Dim aj As Double
        Dim ak As Double
        Dim al As Double
        Dim am As Double
        Dim an As Double
        Dim ao As Double
        Dim ap As Double
        Dim aq As Double
        Dim ar As Double
        Dim [as] As Double
        Dim at As Double
        Dim au As Double
        Dim av As Double
        Dim aw As Double
        Dim ax As Double

        ' ring_r3 is set equal to ring_r1 in every case of both Selects (and both stay zero on no
        ' match), so the two outer arcs of the nut and head always have the same radius; ring_r2
        ' is used only by the arc centred on x.
        Dim ring_r1 As Double ' arc radius of stacked rings
        Dim ring_r2 As Double ' arc radius of stacked rings
        Dim ring_r3 As Double ' arc radius of stacked rings

        ' One shape buffer for the whole method; each block below clears it, sets colour and
        ' geometry, then passes it to vDXF.
        Dim DXFdata As New DXF.DXFData
        'bolts are drawn as follows:
        'First draw the rectangles for DWbolt
        'Then draw the stacked rings: 2 lines, 2 semicircles
        'of radius ring_r2, 2 rectangles, 2 semicircle or radius ring_r1
        'for the head of DWbolt: 3 lines, 2 rectangles, 1 set of semicircles

        'draw rectangles
        DXFdata.Clear()
        ' Colour is set again in every block, right after each Clear.
        DXFdata.color = DXF.DXFColors.Red
        ' Upper washer corners are (x − dw_bolt/2, y + tw_bolt) and (x + dw_bolt/2, y): dw_bolt
        ' wide, centred on x, tw_bolt tall. Its top edge also serves as the nut's lower face,
        ' since no separate line is drawn at y + tw_bolt.
        DXFdata.point.X = Transform_x(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        DXFdata.point.Y = Transform_y(x - dw_bolt / 2, y + tw_bolt, xc, yc)
        DXFdata.point1.X = Transform_x(x + dw_bolt / 2, y, xc, yc)
        DXFdata.point1.Y = Transform_y(x + dw_bolt / 2, y, xc, yc)
        vDXF.AddRectangle(DXFdata)

        ' Read once and reused by both Selects below, so both always see the same size.
        Dim key As String
        key = Connection.Data.Bolts.Type

        ' Each case sets both ring radii and every tip offset for one size, with larger sizes
        ' scaling the same shape up. Matching is an exact string comparison against the eight
        ' listed sizes.
        Select Case key
            ' M12 trace: on the left, l − aj + av − ax = 0.9 − 0.9 + 0.9 − 0.9 = 0, then d + f =
            ' 1.6 inward, and the y steps sum to 6.9. On the right, the x steps net −1.6 and the y
            ' steps also sum to 6.9. So both tip edges end 6.9 above the nut face and 1.6 in from
            ' x ∓ d_bolt/2.
            Case "M12"
                ring_r1 = 3.8
                ring_r2 = 13.8
                ring_r3 = ring_r1 : a = 0.4 : l = 0.9 : w = 0.7 : aj = 0.9 : at = 1.1 : au = 0.5 : av = 0.9 : aw = 0.7 : ax = 0.9 : b = 1.1 : c = 0.5 : d = 0.9 : e = 0.7 : f = 0.7 : g = 1.2 : h = 8.7 : i = 0.2 : j = 0.9 : k = 1.1 : m = 0.9 : n = 0.7 : o = 0.5 : p = 0.9 : q = 1.1 : r = 0.9 : s = 0.7 : t = 0.5 : u = 1 : v = 1.1 : z = 0.6 : aa = 1 : ab = 4.2 : ac = 2.6 : ad = 0.5 : ae = 7.7 : af = 1.6 : ag = 0.5 : ah = 7.7 : ai = 1.6 : ak = 0.5 : al = 1.9 : am = 4.2 : an = 1.8 : ao = 0.5 : ap = 2.3 : aq = 2.8 : ar = 4.5 : [as] = 5
            Case "M16"
                ring_r1 = 5.1
                ring_r2 = 18.3
                ring_r3 = ring_r1 : a = 0.5 : l = 1.3 : w = 1 : aj = 1.3 : at = 1.4 : au = 0.6 : av = 1.3 : aw = 1 : ax = 1.3 : b = 1.4 : c = 0.6 : d = 1.3 : e = 1 : f = 0.9 : g = 1.6 : h = 11.7 : i = 0.2 : j = 1.3 : k = 1.4 : m = 1.3 : n = 1 : o = 0.6 : p = 1.3 : q = 1.4 : r = 1.3 : s = 1 : t = 0.6 : u = 1.3 : v = 1.5 : z = 0.8 : aa = 1.3 : ab = 5.6 : ac = 3.4 : ad = 0.6 : ae = 10.3 : af = 2.1 : ag = 0.6 : ah = 10.3 : ai = 2.1 : ak = 0.6 : al = 2.6 : am = 5.6 : an = 2.3 : ao = 0.6 : ap = 3 : aq = 3.7 : ar = 6.1 : [as] = 6.7
            Case "M20"
                ring_r1 = 6.4
                ring_r2 = 23.2
                ring_r3 = ring_r1 : a = 0.6 : l = 1.6 : w = 1.2 : aj = 1.6 : at = 1.8 : au = 0.8 : av = 1.6 : aw = 1.2 : ax = 1.6 : b = 1.8 : c = 0.8 : d = 1.6 : e = 1.2 : f = 1.1 : g = 2 : h = 14.6 : i = 0.3 : j = 1.6 : k = 1.8 : m = 1.6 : n = 1.2 : o = 0.8 : p = 1.6 : q = 1.8 : r = 1.6 : s = 1.2 : t = 0.8 : u = 1.7 : v = 1.9 : z = 1 : aa = 1.7 : ab = 7 : ac = 4.3 : ad = 0.8 : ae = 12.8 : af = 2.6 : ag = 0.8 : ah = 12.8 : ai = 2.6 : ak = 0.8 : al = 3.2 : am = 7 : an = 2.9 : ao = 0.8 : ap = 3.8 : aq = 4.6 : ar = 7.6 : [as] = 8.4
            Case "M22"
                ring_r1 = 8.8
                ring_r2 = 32.2
                ring_r3 = ring_r1 : a = 0.7 : l = 1.7 : w = 1.3 : aj = 1.7 : at = 2 : au = 0.9 : av = 1.7 : aw = 1.3 : ax = 1.7 : b = 2 : c = 0.9 : d = 1.7 : e = 1.3 : f = 1.2 : g = 2.2 : h = 16.1 : i = 0.3 : j = 1.7 : k = 2 : m = 1.7 : n = 1.3 : o = 0.9 : p = 1.7 : q = 2 : r = 1.7 : s = 1.3 : t = 0.9 : u = 1.8 : v = 2.1 : z = 1.1 : aa = 1.9 : ab = 7.7 : ac = 4.7 : ad = 0.9 : ae = 14.1 : af = 2.8 : ag = 0.9 : ah = 14.1 : ai = 2.8 : ak = 0.9 : al = 3.6 : am = 7.7 : an = 3.2 : ao = 0.9 : ap = 4.2 : aq = 5.1 : ar = 8.3 : [as] = 9.2
            Case "M24"
                ring_r1 = 8.8
                ring_r2 = 32.1
                ring_r3 = ring_r1 : a = 0.7 : l = 1.9 : w = 1.4 : aj = 1.9 : at = 2.1 : au = 1 : av = 1.9 : aw = 1.4 : ax = 1.9 : b = 2.1 : c = 1 : d = 1.9 : e = 1.4 : f = 1.4 : g = 2.4 : h = 17.5 : i = 0.3 : j = 1.9 : k = 2.1 : m = 1.9 : n = 1.4 : o = 1 : p = 1.9 : q = 2.1 : r = 1.9 : s = 1.4 : t = 1 : u = 2 : v = 2.3 : z = 1.2 : aa = 2 : ab = 8.3 : ac = 3.9 : ad = 1 : ae = 14.1 : af = 3.1 : ag = 1 : ah = 14.1 : ai = 3.1 : ak = 1 : al = 3.9 : am = 8.3 : an = 3.5 : ao = 1 : ap = 4.5 : aq = 5.5 : ar = 9.1 : [as] = 10
            Case "M27"
                ring_r1 = 10
                ring_r2 = 36.6
                ring_r3 = ring_r1 : a = 0.8 : l = 2.1 : w = 1.6 : aj = 2.1 : at = 2.4 : au = 1.1 : av = 2.1 : aw = 1.6 : ax = 2.1 : b = 2.4 : c = 1.1 : d = 2.1 : e = 1.6 : f = 1.5 : g = 2.7 : h = 19.7 : i = 0.4 : j = 2.1 : k = 2.4 : m = 2.1 : n = 1.6 : o = 1.1 : p = 2.1 : q = 2.4 : r = 2.1 : s = 1.6 : t = 1.1 : u = 2.2 : v = 2.5 : z = 1.4 : aa = 2.3 : ab = 9.4 : ac = 5.8 : ad = 1.1 : ae = 17.3 : af = 3.5 : ag = 1.1 : ah = 17.3 : ai = 3.5 : ak = 1.1 : al = 4.4 : am = 9.4 : an = 3.9 : ao = 1.1 : ap = 5.1 : aq = 6.2 : ar = 10.2 : [as] = 11.3
            Case "M30"
                ring_r1 = 10.8
                ring_r2 = 39.8
                ring_r3 = ring_r1 : a = 0.9 : l = 2.4 : w = 1.8 : aj = 2.4 : at = 2.7 : au = 1.2 : av = 2.4 : aw = 1.8 : ax = 2.4 : b = 2.7 : c = 1.2 : d = 2.4 : e = 1.8 : f = 1.7 : g = 3.1 : h = 21.9 : i = 0.4 : j = 2.4 : k = 2.7 : m = 2.4 : n = 1.8 : o = 1.2 : p = 2.4 : q = 2.7 : r = 2.4 : s = 1.8 : t = 1.2 : u = 2.5 : v = 2.8 : z = 1.6 : aa = 2.5 : ab = 10.4 : ac = 6.4 : ad = 1.2 : ae = 19.2 : af = 3.9 : ag = 1.2 : ah = 19.2 : ai = 3.9 : ak = 1.2 : al = 4.8 : am = 10.4 : an = 4.4 : ao = 1.2 : ap = 5.7 : aq = 6.9 : ar = 11.4 : [as] = 12.6
            ' The M36 offsets are identical to the M30 ones; only ring_r1 and ring_r2 differ
            ' between the two sizes.
            Case "M36"
                ring_r1 = 14.2
                ring_r2 = 52.9
                ring_r3 = ring_r1 : a = 0.9 : l = 2.4 : w = 1.8 : aj = 2.4 : at = 2.7 : au = 1.2 : av = 2.4 : aw = 1.8 : ax = 2.4 : b = 2.7 : c = 1.2 : d = 2.4 : e = 1.8 : f = 1.7 : g = 3.1 : h = 21.9 : i = 0.4 : j = 2.4 : k = 2.7 : m = 2.4 : n = 1.8 : o = 1.2 : p = 2.4 : q = 2.7 : r = 2.4 : s = 1.8 : t = 1.2 : u = 2.5 : v = 2.8 : z = 1.6 : aa = 2.5 : ab = 10.4 : ac = 6.4 : ad = 1.2 : ae = 19.2 : af = 3.9 : ag = 1.2 : ah = 19.2 : ai = 3.9 : ak = 1.2 : al = 4.8 : am = 10.4 : an = 4.4 : ao = 1.2 : ap = 5.7 : aq = 6.9 : ar = 11.4 : [as] = 12.6
        End Select
        'Draw Bolt ring top 1
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The centre x is x − dn_bolt·(1/(2√3) + 1/(4√3)) = x − dn_bolt·√3/4, midway between the
        ' edge lines drawn below at dn_bolt/(2√3) and dn_bolt/√3. For dn_bolt = 24 these are 6.93
        ' and 13.86, with the centre at 10.39. The centre sits ring_r1 below the nut's top face.
        DXFdata.point.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - ring_r1, xc, yc)
        DXFdata.point.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - ring_r1, xc, yc)
        DXFdata.radius = ring_r1
        ' 137° to 223° is an 86° sweep symmetric about 180°, so in local coordinates the arc
        ' bulges toward −x; the 86 reappears in the edge-line inset formula below.
        DXFdata.startAngle = 137
        DXFdata.endAngle = 223
        vDXF.AddArc(DXFdata)

        'Draw Bolt ring top 2
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The middle arc is centred on x with the larger radius ring_r2, placed ring_r2 below the
        ' top face.
        DXFdata.point.X = Transform_x(x, y + tw_bolt + tn_bolt - ring_r2, xc, yc)
        DXFdata.point.Y = Transform_y(x, y + tw_bolt + tn_bolt - ring_r2, xc, yc)
        ' 158° to 202° is a 44° sweep about 180°, narrower than the outer arcs because the radius
        ' is larger.
        DXFdata.startAngle = 158
        DXFdata.endAngle = 202
        DXFdata.radius = ring_r2
        vDXF.AddArc(DXFdata)

        'Draw Bolt ring top 3
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' This is the +x counterpart of the first top arc, at the same distance from x. It keeps
        ' the same 137°–223° angles, so all three top arcs bulge the same way instead of
        ' mirroring.
        DXFdata.point.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - ring_r3, xc, yc)
        DXFdata.point.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - ring_r3, xc, yc)
        DXFdata.startAngle = 137
        DXFdata.endAngle = 223
        DXFdata.radius = ring_r3
        vDXF.AddArc(DXFdata)


        'Draw Bolt ring bottom 1
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The lower-face arcs are centred one ring radius above y + tw_bolt. 317° to 403° is the
        ' same 86° sweep, now centred on 0°, written with the end past 360 so that the end angle
        ' stays larger than the start.
        DXFdata.point.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + ring_r1, xc, yc)
        DXFdata.point.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + ring_r1, xc, yc)
        DXFdata.startAngle = 317
        DXFdata.endAngle = 403
        DXFdata.radius = ring_r1
        vDXF.AddArc(DXFdata)

        'Draw Bolt ring bottom 2
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' 338° to 382° is a 44° sweep centred on 0° for the middle lower-face arc.
        DXFdata.point.X = Transform_x(x, y + tw_bolt + ring_r2, xc, yc)
        DXFdata.point.Y = Transform_y(x, y + tw_bolt + ring_r2, xc, yc)
        DXFdata.startAngle = 338
        DXFdata.endAngle = 382
        DXFdata.radius = ring_r2
        vDXF.AddArc(DXFdata)


        'Draw Bolt ring bottom 3
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' This is the +x counterpart of the first lower-face arc; it uses ring_r3, which equals
        ' ring_r1.
        DXFdata.point.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + ring_r3, xc, yc)
        DXFdata.point.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + ring_r3, xc, yc)
        DXFdata.startAngle = 317
        DXFdata.endAngle = 403
        DXFdata.radius = ring_r3
        vDXF.AddArc(DXFdata)


        'Draw leveling bolts upper part
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The nut's top-face line runs only between the two outer arc centres at ±dn_bolt·√3/4,
        ' not out to the outer edges at ±dn_bolt/√3.
        DXFdata.point.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point1.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point1.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(DXFdata)


        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' ring_r1·sin 86° / (√2·√(1 − cos 86°)) simplifies to ring_r1·cos 43° ≈ 0.7314·ring_r1. So
        ' this outer edge at x − dn_bolt/√3 starts about 0.2686·ring_r1 below the top face and
        ' ends the same distance above the lower face; for M12 (ring_r1 = 3.8) the inset is about
        ' 1.02. All four edge lines use ring_r1 for this inset, including the two beside the
        ' ring_r2 arc.
        DXFdata.point.X = Transform_x(x - dn_bolt / Math.Sqrt(3), y + tw_bolt + tn_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point.Y = Transform_y(x - dn_bolt / Math.Sqrt(3), y + tw_bolt + tn_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.X = Transform_x(x - dn_bolt / Math.Sqrt(3), y + tw_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.Y = Transform_y(x - dn_bolt / Math.Sqrt(3), y + tw_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        vDXF.AddLine(DXFdata)


        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' This inner edge at x − dn_bolt/(2√3), together with the outer edge above, brackets the
        ' first ring_r1 arcs, whose centres lie midway between them.
        DXFdata.point.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.X = Transform_x(x - dn_bolt / (2 * Math.Sqrt(3)), y + tw_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.Y = Transform_y(x - dn_bolt / (2 * Math.Sqrt(3)), y + tw_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        vDXF.AddLine(DXFdata)

        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Inner edge on the +x side, at the same inset from both nut faces.
        DXFdata.point.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)), y + tw_bolt + tn_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.X = Transform_x(x + dn_bolt / (2 * Math.Sqrt(3)), y + tw_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.Y = Transform_y(x + dn_bolt / (2 * Math.Sqrt(3)), y + tw_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        vDXF.AddLine(DXFdata)

        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Outer edge on the +x side, at x + dn_bolt/√3.
        DXFdata.point.X = Transform_x(x + dn_bolt / Math.Sqrt(3), y + tw_bolt + tn_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point.Y = Transform_y(x + dn_bolt / Math.Sqrt(3), y + tw_bolt + tn_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.X = Transform_x(x + dn_bolt / Math.Sqrt(3), y + tw_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.Y = Transform_y(x + dn_bolt / Math.Sqrt(3), y + tw_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        vDXF.AddLine(DXFdata)

        'Draw threaded part of Bolt
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The left edge of the thread tip is a staircase starting on the nut's top face at x −
        ' d_bolt/2. Each segment begins where the previous one ended, so every coordinate is the
        ' running sum of all offsets so far. Changing one step means updating every later
        ' expression that repeats that sum, including the closing line and the strokes further
        ' down.
        DXFdata.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
        ' The first tooth goes inward by l and up by w. The next segment steps back out by aj, and
        ' since l equals aj in every listed size, the edge returns to x − d_bolt/2.
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
        ' Vertical run of au at the returned x, before the second tooth.
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
        ' The second tooth goes inward by av and up by aw, then the next segment steps back out by
        ' ax, which equals av in every listed size.
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
        ' Vertical run of c, after which the edge turns inward for good with d and then f.
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        ' Last left segment; its end point is also the left end of the closing line drawn further
        ' down.
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + f, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e + g, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + f, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e + g, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The right edge starts at x + d_bolt/2 on the nut face, beginning with a short rise of i,
        ' and builds its own staircase from its own offsets. j equals m and p equals r in every
        ' listed size, so the edge returns to x + d_bolt/2 after each of its two teeth.
        DXFdata.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
        ' Vertical run of o between the two right teeth, matching the role of au on the left.
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
        ' Vertical run of t, after which the right edge turns inward for good with u and then z.
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r - u, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r - u, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r - u, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r - u, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v, xc, yc)
        ' Last right segment; its end point is the right end of the closing line below.
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r - u - z, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v + aa, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r - u - z, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v + aa, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The closing line joins the ends of the two staircases by repeating both full sums, so
        ' any change to a tip step must be made here too. It is level for M12, as traced at the
        ' Select. For sizes whose sums differ it slopes slightly; M16 gives 9.1 on the left and
        ' 9.0 on the right.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + f, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e + g, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + f, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e + g, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m - p + r - u - z, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v + aa, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p + r - u - z, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t + v + aa, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' From here to the end of the tip, slanted strokes join staircase corners to the nut face
        ' or across the tip. This stroke runs from the first left corner (height a) down to the
        ' nut face, al in from the left edge.
        DXFdata.point.X = Transform_x(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2, y + tw_bolt + tn_bolt + a, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + al, y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + al, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Runs from the end of the first left tooth down to the nut face at al + am from the left
        ' edge, which is 6.1 for M12.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l, y + tw_bolt + tn_bolt + a + w, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + al + am, y + tw_bolt + tn_bolt, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + al + am, y + tw_bolt + tn_bolt, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' This stroke starts at the top of the au run and goes right by ah and down by ai.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at + au, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + ah, y + tw_bolt + tn_bolt + a + w + at + au - ai, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + ah, y + tw_bolt + tn_bolt + a + w + at + au - ai, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' This stroke starts at the bottom of the au run and ends ak lower than the previous one.
        ' Since au equals ak in every listed size, both strokes drop ai and stay parallel.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj, y + tw_bolt + tn_bolt + a + w + at, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + ah, y + tw_bolt + tn_bolt + a + w + at + au - ai - ak, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + ah, y + tw_bolt + tn_bolt + a + w + at + au - ai - ak, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Joins the left edge after the second tooth's inward step to the tip of the first right
        ' tooth, at x + d_bolt/2 − j and height i + k.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av, y + tw_bolt + tn_bolt + a + w + at + au + aw, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j, y + tw_bolt + tn_bolt + i + k, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The same parallel-pair construction is repeated at the c run: right by ae, down by af.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + ae, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c - af, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + ae, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c - af, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The second stroke of the pair ends ag lower. ag equals c in every listed size, so it
        ' also drops af and runs parallel to the first.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax, y + tw_bolt + tn_bolt + a + w + at + au + aw + b, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + ae, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c - af - ag, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + ae, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c - af - ag, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Joins the left corner reached after d and e to the right edge after its p step.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - j + m - p, y + tw_bolt + tn_bolt + i + k + n + o + q, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' A short level stroke of length ac, starting ab to the right of the same left corner and
        ' at its height.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + ab, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + ab, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + ab + ac, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + ab + ac, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Shares the start of the previous stroke but drops ad at its far end, forming a thin
        ' wedge with it.
        DXFdata.point.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + ab, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + ab, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2 + l - aj + av - ax + d + ab + ac, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e - ad, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2 + l - aj + av - ax + d + ab + ac, y + tw_bolt + tn_bolt + a + w + at + au + aw + b + c + e - ad, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The right-side strokes all end on the vertical x + d_bolt/2 − an, at heights above the
        ' nut face of ao, ap, aq, ar and [as]; for M12 these are 0.5, 2.3, 2.8, 4.5 and 5. This
        ' one starts at the right edge's first corner, at height i.
        DXFdata.point.X = Transform_x(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2, y + tw_bolt + tn_bolt + i, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ao, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ao, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Starts at the right corner reached after the j and m steps.
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ap, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ap, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Starts at the top of the o run.
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m, y + tw_bolt + tn_bolt + i + k + n + o, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + aq, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + aq, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Starts at the right corner reached after the p and r steps.
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ar, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + ar, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Starts at the top of the t run, giving the highest stroke on the right.
        DXFdata.point.X = Transform_x(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2 - j + m - p + r, y + tw_bolt + tn_bolt + i + k + n + o + q + s + t, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + [as], xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2 - an, y + tw_bolt + tn_bolt + [as], xc, yc)
        vDXF.AddLine(DXFdata)

        'Draw bottom rectangle
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The lower washer hangs below y1, with corners (x1 − dw_bolt/2, y1) and (x1 + dw_bolt/2,
        ' y1 − tw_bolt), mirroring the upper washer about its contact line. Its bottom edge serves
        ' as the head's upper face.
        DXFdata.point.X = Transform_x(x1 - dw_bolt / 2, y1, xc, yc)
        DXFdata.point.Y = Transform_y(x1 - dw_bolt / 2, y1, xc, yc)
        DXFdata.point1.X = Transform_x(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        DXFdata.point1.Y = Transform_y(x1 + dw_bolt / 2, y1 - tw_bolt, xc, yc)
        vDXF.AddRectangle(DXFdata)
        ' Reassigns the same radii the first Select already set for this key and leaves the tip
        ' offsets untouched. Any radius change has to be made in both Selects, or the head and nut
        ' outlines will differ.
        Select Case key
            Case "M12"
                ring_r1 = 3.8
                ring_r2 = 13.8
                ring_r3 = ring_r1
            Case "M16"
                ring_r1 = 5.1
                ring_r2 = 18.3
                ring_r3 = ring_r1
            Case "M20"
                ring_r1 = 6.4
                ring_r2 = 23.2
                ring_r3 = ring_r1
            Case "M22"
                ring_r1 = 8.8
                ring_r2 = 32.2
                ring_r3 = ring_r1
            Case "M24"
                ring_r1 = 8.8
                ring_r2 = 32.1
                ring_r3 = ring_r1
            Case "M27"
                ring_r1 = 10
                ring_r2 = 36.6
                ring_r3 = ring_r1
            Case "M30"
                ring_r1 = 10.8
                ring_r2 = 39.8
                ring_r3 = ring_r1
            Case "M36"
                ring_r1 = 14.2
                ring_r2 = 52.9
                ring_r3 = ring_r1
        End Select

        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The head's upper-face arcs are centred one ring radius below y1 − tw_bolt, with the same
        ' angles and horizontal offsets as the nut's top-face arcs, measured from x1.
        DXFdata.point.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - ring_r1, xc, yc)
        DXFdata.point.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - ring_r1, xc, yc)
        DXFdata.radius = ring_r1
        DXFdata.startAngle = 137
        DXFdata.endAngle = 223
        vDXF.AddArc(DXFdata)

        ' draw Bolt ring bottom 2
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Middle head arc on x1, using ring_r2 and the same 44° sweep as the nut's top middle arc.
        DXFdata.point.X = Transform_x(x1, y1 - tw_bolt - ring_r2, xc, yc)
        DXFdata.point.Y = Transform_y(x1, y1 - tw_bolt - ring_r2, xc, yc)
        DXFdata.startAngle = 158
        DXFdata.endAngle = 202
        DXFdata.radius = ring_r2
        vDXF.AddArc(DXFdata)

        'Draw upper side of Bolt ring bottom
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - ring_r3, xc, yc)
        DXFdata.point.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - ring_r3, xc, yc)
        DXFdata.startAngle = 137
        DXFdata.endAngle = 223
        DXFdata.radius = ring_r3
        vDXF.AddArc(DXFdata)

        'Draw lower side of Bolt ring bottom part1
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The head's lower-face arcs are centred one ring radius above y1 − tw_bolt − th_bolt.
        ' Here th_bolt plays the role that tn_bolt plays for the nut.
        DXFdata.point.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + ring_r1, xc, yc)
        DXFdata.point.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + ring_r1, xc, yc)
        DXFdata.startAngle = 317
        DXFdata.endAngle = 403
        DXFdata.radius = ring_r1
        vDXF.AddArc(DXFdata)

        'draw bolt ring bottom part2
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' 338° to 382° sweep about 0°, matching the nut's lower middle arc.
        DXFdata.point.X = Transform_x(x1, y1 - tw_bolt - th_bolt + ring_r2, xc, yc)
        DXFdata.point.Y = Transform_y(x1, y1 - tw_bolt - th_bolt + ring_r2, xc, yc)
        DXFdata.startAngle = 338
        DXFdata.endAngle = 382
        DXFdata.radius = ring_r2
        vDXF.AddArc(DXFdata)

        'Draw lower side of Bolt ring bottom
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        DXFdata.point.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + ring_r3, xc, yc)
        DXFdata.point.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + ring_r3, xc, yc)
        DXFdata.startAngle = 317
        DXFdata.endAngle = 403
        DXFdata.radius = ring_r3
        vDXF.AddArc(DXFdata)

        'Draw bolt head lower part
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The head's lower face spans only between the outer arc centres, like the nut's top-face
        ' line; no separate line is drawn for its upper face.
        DXFdata.point.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXFdata.point.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)) - dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXFdata.point1.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        DXFdata.point1.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)) + dn_bolt / (4 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt, xc, yc)
        vDXF.AddLine(DXFdata)

        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Applies the same cos 43° inset as the nut edges, measured from the head faces. Here
        ' point is the lower end and point1 the upper end, the reverse of the nut edges.
        DXFdata.point.X = Transform_x(x1 - dn_bolt / Math.Sqrt(3), y1 - tw_bolt - th_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point.Y = Transform_y(x1 - dn_bolt / Math.Sqrt(3), y1 - tw_bolt - th_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.X = Transform_x(x1 - dn_bolt / Math.Sqrt(3), y1 - tw_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.Y = Transform_y(x1 - dn_bolt / Math.Sqrt(3), y1 - tw_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        vDXF.AddLine(DXFdata)


        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Inner head edge at x1 − dn_bolt/(2√3).
        DXFdata.point.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.X = Transform_x(x1 - dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.Y = Transform_y(x1 - dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        vDXF.AddLine(DXFdata)

        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Inner head edge on the +x side.
        DXFdata.point.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - th_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.X = Transform_x(x1 + dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.Y = Transform_y(x1 + dn_bolt / (2 * Math.Sqrt(3)), y1 - tw_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        vDXF.AddLine(DXFdata)

        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Outer head edge at x1 + dn_bolt/√3.
        DXFdata.point.X = Transform_x(x1 + dn_bolt / Math.Sqrt(3), y1 - tw_bolt - th_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point.Y = Transform_y(x1 + dn_bolt / Math.Sqrt(3), y1 - tw_bolt - th_bolt + ring_r1 - ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.X = Transform_x(x1 + dn_bolt / Math.Sqrt(3), y1 - tw_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        DXFdata.point1.Y = Transform_y(x1 + dn_bolt / Math.Sqrt(3), y1 - tw_bolt - ring_r1 + ring_r1 * Math.Sin(Math.PI / 180 * 86) / (Math.Sqrt(2) * Math.Sqrt(1 - Math.Cos(Math.PI / 180 * 86))), xc, yc)
        vDXF.AddLine(DXFdata)

        'draw threaded part of Bolt
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' The shank sides run from y (bottom of the upper washer) to y1 (top of the lower washer)
        ' at x ± d_bolt/2. They use x, not x1, so they line up with the upper group and the thread
        ' tip.
        DXFdata.point.X = Transform_x(x - d_bolt / 2, y, xc, yc)
        DXFdata.point.Y = Transform_y(x - d_bolt / 2, y, xc, yc)
        DXFdata.point1.X = Transform_x(x - d_bolt / 2, y1, xc, yc)
        DXFdata.point1.Y = Transform_y(x - d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(DXFdata)
        DXFdata.Clear()
        DXFdata.color = DXF.DXFColors.Red
        ' Right shank side; together with the thread tip it makes d_bolt the single width that
        ' governs the bolt body.
        DXFdata.point.X = Transform_x(x + d_bolt / 2, y, xc, yc)
        DXFdata.point.Y = Transform_y(x + d_bolt / 2, y, xc, yc)
        DXFdata.point1.X = Transform_x(x + d_bolt / 2, y1, xc, yc)
        DXFdata.point1.Y = Transform_y(x + d_bolt / 2, y1, xc, yc)
        vDXF.AddLine(DXFdata)

    End Sub


#End Region

End Class
